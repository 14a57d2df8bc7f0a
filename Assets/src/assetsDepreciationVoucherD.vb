' Represents one numbered line of an asset depreciation voucher. It belongs to an
' assetsDepreciationVoucherH through a two-way association and owns a collection of
' assetsDepreciationVoucherItem. Line numbers are kept contiguous by using the header's DMaxNumber
' as a shared counter. Loading a line raises the counter to that line's number, starting an edit
' on an unnumbered line takes the next value, and deleting a line shifts every later line down by
' one. The depreciation figures are stored as assigned, and nothing here computes them.
Option Strict On
Option Explicit On

Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports System.ComponentModel
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()> _
Public Class assetsDepreciationVoucherD
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        'This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it in the OnLoaded method.
    End Sub

    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        Dim myUser As XPBaseObject = CType(SecuritySystem.CurrentUser, XPBaseObject)

        ' When the deleted line holds the highest number, no line sits above it, so only the
        ' counter is lowered.
        If Not SerialNo = assetsDepreciationVoucherH.DMaxNumber Then
            For Each line As assetsDepreciationVoucherD In assetsDepreciationVoucherH.assetsDepreciationVoucherDs
                If line.SerialNo > SerialNo Then
                    line.SerialNo -= 1
                    ' Each shifted line is saved individually so its new number is written along
                    ' with the deletion.
                    line.Save()
                End If
            Next
        End If
        ' The counter drops by one in both branches because exactly one line is being removed.
        assetsDepreciationVoucherH.DMaxNumber -= 1


    End Sub

    ''' <summary>
    ''' Numbering happens when editing begins, not when the object is constructed. For example, with
    ''' DMaxNumber 4 an unnumbered line becomes 5 and the counter becomes 5.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        ' SerialNo 0 marks a line that was never numbered. A line with no header yet is skipped
        ' and stays 0 until an edit begins after it has been attached.
        If Me.SerialNo = 0 AndAlso assetsDepreciationVoucherH IsNot Nothing Then
            assetsDepreciationVoucherH.DMaxNumber += 1
            SerialNo = assetsDepreciationVoucherH.DMaxNumber
        End If

    End Sub

    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        If assetsDepreciationVoucherH.DMaxNumber < Me.SerialNo Then assetsDepreciationVoucherH.DMaxNumber = Me.SerialNo
    End Sub

    Dim _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property



    Dim _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Unlike the status history records, this class does not stamp its creation and last-update
    ''' user and date fields. They hold whatever the caller assigns.
    ''' </summary>
    Dim _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    Dim _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Dim _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property

    Dim _oldCumulativeDepreciation As Double
    Public Property OldCumulativeDepreciation() As Double
        Get
            Return _oldCumulativeDepreciation
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("OldCumulativeDepreciation", _oldCumulativeDepreciation, value)
        End Set
    End Property


    Dim _depreciationRate As Double
    Public Property DepreciationRate() As Double
        Get
            Return _depreciationRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("DepreciationRate", _depreciationRate, value)
        End Set
    End Property

    Dim _asset As assetsAsset
    Public Property Asset() As assetsAsset
        Get
            Return _asset
        End Get
        Set(ByVal value As assetsAsset)
            SetPropertyValue("Asset", _asset, value)
        End Set
    End Property

    Dim _totalDepreciationOfPeriod As Double
    Public Property TotalDepreciationOfPeriod() As Double
        Get
            Return _totalDepreciationOfPeriod
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("TotalDepreciationOfPeriod", _totalDepreciationOfPeriod, value)
        End Set
    End Property

    Dim _newCumulativeDepreciation As Double
    Public Property NewCumulativeDepreciation() As Double
        Get
            Return _newCumulativeDepreciation
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("NewCumulativeDepreciation", _newCumulativeDepreciation, value)
        End Set
    End Property

    Dim _bookAssetValue As Double
    Public Property BookAssetValue() As Double
        Get
            Return _bookAssetValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("BookAssetValue", _bookAssetValue, value)
        End Set
    End Property

    Dim _netAssetValue As Double
    Public Property NetAssetValue() As Double
        Get
            Return _netAssetValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("NetAssetValue", _netAssetValue, value)
        End Set
    End Property

    Dim _assetsDepreciationVoucherH As assetsDepreciationVoucherH
    ''' <summary>
    ''' The association name must be identical to the one on the header's
    ''' assetsDepreciationVoucherDs collection, because XPO pairs the two ends by that string.
    ''' </summary>
    <Association("assetsDepreciationVoucherDs-assetsDepreciationVoucherH")> _
    Public Property assetsDepreciationVoucherH() As assetsDepreciationVoucherH
        Get
            Return _assetsDepreciationVoucherH
        End Get
        Set(ByVal value As assetsDepreciationVoucherH)
            SetPropertyValue("assetsDepreciationVoucherH", _assetsDepreciationVoucherH, value)
        End Set
    End Property

    <Association("assetsDepreciationVoucherItems-assetsDepreciationVoucherD")> _
    Public ReadOnly Property assetsDepreciationVoucherItems() As XPCollection(Of assetsDepreciationVoucherItem)
        Get
            ' GetCollection returns the XPO-managed collection of items whose back reference
            ' points to this line.
            Return GetCollection(Of assetsDepreciationVoucherItem)("assetsDepreciationVoucherItems")
        End Get
    End Property

End Class
