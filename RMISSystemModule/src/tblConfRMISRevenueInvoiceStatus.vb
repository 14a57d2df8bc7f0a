' Defines a persistent status record that revenue-invoice headers refer to. It has a serial
' number, two status name strings, a MakePositive string and creation and last-change stamps.
' AfterConstruction computes the next serial from both the stored maximum and rows still queued in
' the session, then stamps creator and last-change values. OnSaving restamps only LUUser and
' LUDate on each save. The tblRMISRevenueInvoiceHs collection returns the linked headers
' read-only.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports System.ComponentModel

<DefaultClassOptions> _
Public Class tblConfRMISRevenueInvoiceStatus
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Runs ahead of each commit so the LU pair always reflects the latest save. The user is loaded
    ''' in this Session so XPO can persist the reference.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        Me._LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._LUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The next serial is one above the highest revenue-invoice status number, stored or
        ' still unsaved in this session. If
        ' the highest is 2, the new row gets 3. _SerialNo resolves to _serialNo because Visual
        ' Basic names ignore case.
        Dim storedMax As Object = Session.Evaluate(GetType(tblConfRMISRevenueInvoiceStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' MAX over a table with no rows gives Nothing, which is mapped here to 0 so the very first
        ' status gets 1. Convert.ToInt64 accepts whichever numeric type Evaluate returns.
        Dim highest As Long = If(storedMax Is Nothing, 0L, Convert.ToInt64(storedMax))
        ' Unsaved rows of this class in the session are scanned too, so two statuses created
        ' before one commit do not share a number.
        For Each pending As Object In Session.GetObjectsToSave()
            Dim status As tblConfRMISRevenueInvoiceStatus = TryCast(pending, tblConfRMISRevenueInvoiceStatus)
            ' Me is skipped; its own SerialNo is still 0 here because the field is assigned only
            ' after the loop. Example: a stored max of 2 plus a pending row numbered 4 gives
            ' highest 4.
            If status IsNot Nothing AndAlso status IsNot Me AndAlso status.SerialNo > highest Then highest = status.SerialNo
        Next
        ' The field is written directly, so no change notice is raised for the initial number.
        ' With highest 4, the row becomes 5.
        _SerialNo = 1 + highest
        ' AfterConstruction runs only for objects created in code, so CRUser and CRDate are
        ' stamped once here and later saves leave them as they are.
        Me._CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._CRDate = DateTime.Now
        Me._LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._LUDate = DateTime.Now
    End Sub
    Private _statusNativeName As String
    Private _serialNo As Long
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusNativeName", _statusNativeName, value)
        End Set
    End Property
    Private _statusForigenName As String
    <ImmediatePostData()> _
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusForigenName", _statusForigenName, value)
        End Set
    End Property
    Private _cRDate As DateTime
    <ImmediatePostData()> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()> _
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As DateTime
    <ImmediatePostData()> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()> _
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property
    Private _makePositive As String
    <ImmediatePostData()> _
    Public Property MakePositive() As String
        Get
            Return _makePositive
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("MakePositive", _makePositive, value)
        End Set
    End Property
    ''' <summary>
    ''' XPO joins this to the tblRMISRevenueInvoiceH property carrying the same association name,
    ''' and renaming either side breaks the link.
    ''' </summary>
    <Association("tblRMISRevenueInvoiceHs-tblConfRMISRevenueInvoiceStatus"), ImmediatePostData()> _
    Public ReadOnly Property tblRMISRevenueInvoiceHs() As XPCollection(Of tblRMISRevenueInvoiceH)
        Get
            Return GetCollection(Of tblRMISRevenueInvoiceH)("tblRMISRevenueInvoiceHs")
        End Get
    End Property
    Private _newProperty As String
End Class
