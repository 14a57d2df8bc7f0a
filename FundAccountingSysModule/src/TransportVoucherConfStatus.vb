' Defines a numbered status record for transport vouchers. It belongs to one
' TransportVoucherDocStatus, lists the TransportVoucherH headers that point to it, and stores
' native and foreign names plus three boolean flags that no code here reads. A new record takes 1
' + the highest stored SerialNo when constructed and recomputes that number on its first save, so
' the maximum stored at save time wins. Creation and last-update user and time come from the
' current security user and the local clock, and each save refreshes the last-update pair.
Imports System
Imports System.ComponentModel
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports Microsoft.VisualBasic
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.XtraReports.UI
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Data.Filtering

<DefaultClassOptions()> _
Public Class TransportVoucherConfStatus

    Inherits BaseObject
    Private _transportVoucherDocStatus As TransportVoucherDocStatus

    ''' <summary>
    ''' Pairs with the TransportVoucherConfStatuses collection on TransportVoucherDocStatus; both
    ''' ends must carry the same association name.
    ''' </summary>
    <Association("TransportVoucherConfStatuses-TransportVoucherDocStatus")> _
    Public Property TransportVoucherDocStatus() As TransportVoucherDocStatus
        Get
            Return _transportVoucherDocStatus
        End Get
        Set(ByVal value As TransportVoucherDocStatus)
            SetPropertyValue("TransportVoucherDocStatus", _transportVoucherDocStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' The other end is the TransportVoucherConfStatus reference on TransportVoucherH.
    ''' </summary>
    <Association("TransportVoucherHs-TransportVoucherConfStatus")> _
    Public ReadOnly Property TransportVoucherHs() As XPCollection(Of TransportVoucherH)
        Get
            Return GetCollection(Of TransportVoucherH)("TransportVoucherHs")
        End Get
    End Property
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only records not yet in the database are numbered, so stored ones keep their SerialNo
        ' across edits.
        If Session.IsNewObject(Me) = True Then
            ' With no rows stored, this guard fails and the number from AfterConstruction stays.
            ' Otherwise the number is recalculated: a maximum that rose from 7 to 8 since
            ' construction gives 9 rather than 8.
            If Session.Evaluate(GetType(TransportVoucherConfStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = CLng(1 + Session.Evaluate(GetType(TransportVoucherConfStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
            End If

        End If
        ' These are written to the fields directly, so no change notification is raised; this runs
        ' on every save, new or not.
        _lUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)( _
            SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' AfterConstruction runs only for objects created in code, so loaded records keep their
        ' stored number. With a stored maximum of 7, the new record starts at 8.
        _serialNo = CLng(1 + Session.Evaluate(GetType(TransportVoucherConfStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        _cRUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)( _
    SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)( _
            SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub


    Private _cRDate As Date

    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _statusNativeName As String

    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusNativeName", _statusNativeName, value)
        End Set
    End Property
    Private _statusForigenName As String

    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusForigenName", _statusForigenName, value)
        End Set
    End Property
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRUser As Security.Strategy.SecuritySystemUser

    Public Property CRUser() As Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As Security.Strategy.SecuritySystemUser)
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
    Private _lUUser As Security.Strategy.SecuritySystemUser

    Public Property LUUser() As Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As Security.Strategy.SecuritySystemUser)
            If Not IsLoading Then
                ' The assigned value is ignored and the current user is stored instead. While loading,
                ' the stored user is taken as read.
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    Dim _makePositive As Boolean
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("MakePositive", _makePositive, value)
        End Set
    End Property
    Dim _Inverte As Boolean
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Inverte", _Inverte, value)
        End Set
    End Property
    Dim _Cancel As Boolean
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Cancel", _Cancel, value)
        End Set
    End Property
    ''' <summary>
    ''' Backs SerialNo. AfterConstruction writes it directly, while OnSaving goes through the
    ''' property.
    ''' </summary>
    Private _serialNo As Long

End Class
