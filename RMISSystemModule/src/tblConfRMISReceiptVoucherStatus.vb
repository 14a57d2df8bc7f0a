' Defines a persistent status record that receipt-voucher headers refer to. It has a serial
' number, two status name strings, a MakePositive string and creation and last-change stamps.
' Beyond a plain MAX lookup, AfterConstruction asks MaxPendingSerialNo for the highest number on
' receipt-voucher status rows still queued in the session, so several records created before one
' commit get distinct numbers. OnSaving then refreshes LUUser and LUDate on each save. Linked
' RMISReceiptVoucherH headers are exposed as a read-only collection.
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
Public Class tblConfRMISReceiptVoucherStatus
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Runs before every commit and overwrites the LU pair with the saving user and time. The CR
    ''' pair set at construction is left alone.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        Me._LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._LUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The next serial is the highest stored or not yet committed receipt-voucher status
        ' number plus one, so 5 gives 6. _SerialNo names the _serialNo field because Visual
        ' Basic identifiers are case-insensitive.
        _SerialNo = 1 + Session.Evaluate(GetType(tblConfRMISReceiptVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' Covers rows created earlier in this session but not yet saved, which the stored maximum
        ' may miss.
        Dim pendingMax As Long = MaxPendingSerialNo()
        ' Only raises the number, never lowers it. A stored max of 5 gives 6, but a pending row
        ' already holding 6 makes pendingMax 6, so this row takes 7.
        If pendingMax >= _SerialNo Then _SerialNo = pendingMax + 1
        Me._CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._CRDate = DateTime.Now
        Me._LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._LUDate = DateTime.Now
    End Sub
    ''' <summary>
    ''' Scans this session's save list for other receipt-voucher status rows and returns their
    ''' largest SerialNo, or 0 when there are none.
    ''' </summary>
    Private Function MaxPendingSerialNo() As Long
        Dim result As Long = 0
        For Each obj As Object In Session.GetObjectsToSave()
            Dim row As tblConfRMISReceiptVoucherStatus = TryCast(obj, tblConfRMISReceiptVoucherStatus)
            ' TryCast skips objects of other types. Me is excluded because its SerialNo was just
            ' set to the stored max plus one; if it were counted, pendingMax would equal that
            ' value and push this row up by one more.
            If row IsNot Nothing AndAlso row IsNot Me AndAlso row.SerialNo > result Then result = row.SerialNo
        Next
        Return result
    End Function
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
    ''' XPO links this to the RMISReceiptVoucherH property that declares the same association name.
    ''' The GetCollection argument has to match this property's name.
    ''' </summary>
    <Association("RMISReceiptVoucherHs-tblConfRMISReceiptVoucherStatus"), ImmediatePostData()> _
    Public ReadOnly Property RMISReceiptVoucherHs() As XPCollection(Of RMISReceiptVoucherH)
        Get
            Return GetCollection(Of RMISReceiptVoucherH)("RMISReceiptVoucherHs")
        End Get
    End Property
End Class
