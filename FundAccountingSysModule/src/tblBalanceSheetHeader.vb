' Defines a numbered balance sheet header with native and foreign names, audit fields and a
' collection of tblBalanceSheetMain rows. OnSaving numbers a new header and, on every save, sets
' the last-update user and time from the current security user and the local clock. SerialNo
' passes through a four-digit format when read.
Imports System
Imports System.ComponentModel
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports Microsoft.VisualBasic
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Data.Filtering
Imports FundAccountingSys.Module.Enums.enumPropFiles
Imports FundAccountingSys
Imports FundAccountingSys.Module.Enums

<DefaultClassOptions()> _
Public Class tblBalanceSheetHeader
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' This numbers a new header as 1 + MAX over all stored headers; a stored header keeps
        ' its number. For example, a stored maximum of 12 gives 13.
        If Session.IsNewObject(Me) Then
            SerialNo = CLng(1 + Session.Evaluate(GetType(tblBalanceSheetHeader), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        End If
        ' The last-update pair is written to the fields directly on every save of this object, so
        ' no change notification is raised for them.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
    ''' <summary>
    ''' Backs SerialNo; unless set by hand, a new header's value is 0 until its first save assigns
    ''' the next number.
    ''' </summary>
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            ' Format pads to four digits and CLng parses the text back, so the result equals the
            ' stored number: 13 becomes 0013 and then 13 again. Values above 9999 pass through
            ' without padding.
            Return CLng(Format(_serialNo, "0000"))
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _NativeName As String
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", _NativeName, value)
        End Set
    End Property
    Private _ForigenName As String
    Public Property ForigenName() As String
        Get
            Return _ForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ForigenName", _ForigenName, value)
        End Set
    End Property

    Private _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRUser As SecuritySystemUser

    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    Private _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As SecuritySystemUser

    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' The assigned value is ignored and the current user is stored instead. While loading,
            ' the stored user is taken as read.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Pairs with the tblBalanceSheetHeader reference on tblBalanceSheetMain, and the GetCollection
    ''' string must equal this property's name.
    ''' </summary>
    <Association("tblBalanceSheetMain-tblBalanceSheetHeader")> _
            Public ReadOnly Property tblBalanceSheetMain() As XPCollection(Of tblBalanceSheetMain)
        Get
            Return GetCollection(Of tblBalanceSheetMain)("tblBalanceSheetMain")
        End Get
    End Property

End Class
