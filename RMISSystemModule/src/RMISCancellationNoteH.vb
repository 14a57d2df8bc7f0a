' Keeps a persistent cancellation-note header that stamps its creator, numbers itself and picks a
' default status when first created, and links to RMISCancellationNoteD lines and to chosen
' RMISDBDetail entries. AvailableDetails is the lookup source for RMISDBDetails and filters
' candidates by the current Customer. The Customer setter empties RMISDBDetails whenever the
' customer changes, so picks filtered for an earlier customer are dropped. OnSaving refreshes the
' last-update stamp and sets SaveVal on each save.
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()>
Public Class RMISCancellationNoteH
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false.
    End Sub
    ''' <summary>
    ''' XPO runs this for newly created objects only, not for ones loaded from storage, so the
    ''' stamps, serial and default status below are set once per new note. Both user stamps start as
    ''' the current user.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

        _receiptDate = DateTime.Now
        ' The next serial is one more than the largest SerialNo stored for this type, evaluated
        ' through the session with an empty filter. A stored maximum of 41 gives the new note 42.
        SerialNo = Session.Evaluate(GetType(RMISCancellationNoteH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
        ' The default status is the first tblConfRMISCancellationNoteStatus whose SerialNo equals
        ' "0". If none matches, FindObject returns Nothing and the note starts with no status.
        _tblConfRMISCancellationNoteStatus = Session.FindObject(Of tblConfRMISCancellationNoteStatus)(New BinaryOperator("SerialNo", "0"))
    End Sub
    ''' <summary>
    ''' The backing fields are written directly, so the property setters are bypassed. SaveVal
    ''' becomes 1 on every save, so only a note that has never passed through OnSaving keeps the
    ''' default 0.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

        SaveVal = 1
    End Sub
    <ImmediatePostData()>
    Public Property SerialNo As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Dim _serialNo As Long
    <ImmediatePostData()>
    Public Property Customer As tblRMISCustomer
        Get
            Return _customer
        End Get
        Set(ByVal value As tblRMISCustomer)
            ' The old value is kept before SetPropertyValue overwrites _customer, so the test
            ' below can tell a real change. Object.Equals treats two Nothing values as equal, so
            ' clearing an already empty customer removes nothing.
            Dim oldCustomer As tblRMISCustomer = _customer
            SetPropertyValue("Customer", _customer, value)
            ' Skipped while XPO loads or saves the object, when the setter runs as part of
            ' persistence and the stored picks must stay.
            If Not IsSaving And Not IsLoading Then

                ' Changing or clearing the customer drops every picked entry, since those
                ' entries were chosen for the previous customer.
                If Not Object.Equals(oldCustomer, Customer) Then
                    ' Count is read once when the loop starts, and index 0 is removed on each pass
                    ' because the list shrinks. With three entries, i runs 0, 1, 2 and the
                    ' collection ends empty.
                    For i As Integer = 0 To RMISDBDetails.Count - 1
                        RMISDBDetails.Remove(RMISDBDetails(0))
                    Next
                End If
            End If
        End Set
    End Property
    Dim _customer As tblRMISCustomer
    <ImmediatePostData()>
    Public Property ReceiptDate As DateTime
        Get
            Return _receiptDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("ReceiptDate", _receiptDate, value)
        End Set
    End Property
    Dim _receiptDate As DateTime
    <ImmediatePostData()>
    Public Property CancelationReason As String
        Get
            Return _CancelationReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CancelationReason", _CancelationReason, value)
        End Set
    End Property
    Private _CancelationReason As String
    <ImmediatePostData()>
    Public Property CRDate As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("CRDate", _cRDate, value)
        End Set
    End Property
    Dim _cRDate As DateTime
    <ImmediatePostData()>
    Public Property CRUser As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Dim _cRUser As SecuritySystemUser
    <ImmediatePostData()>
    Public Property LUDate As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("LUDate", _lUDate, value)
        End Set
    End Property
    Dim _lUDate As DateTime
    Public Property LUUser As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property
    Dim _lUUser As SecuritySystemUser
    <ImmediatePostData()>
    Public Property SaveVal As Long
        Get
            Return _SaveVal
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SaveVal", _SaveVal, value)
        End Set
    End Property
    Dim _SaveVal As Long
    <ImmediatePostData()>
    Public Property tblConfRMISCancellationNoteStatus As tblConfRMISCancellationNoteStatus
        Get
            Return _tblConfRMISCancellationNoteStatus
        End Get
        Set(ByVal value As tblConfRMISCancellationNoteStatus)
            SetPropertyValue(Of tblConfRMISCancellationNoteStatus)("tblConfRMISCancellationNoteStatus", _tblConfRMISCancellationNoteStatus, value)
        End Set
    End Property
    Dim _tblConfRMISCancellationNoteStatus As tblConfRMISCancellationNoteStatus
    <ImmediatePostData()>
    <Association("RMISCancellationNoteDs-RMISCancellationNoteH")>
    Public ReadOnly Property RMISCancellationNoteDs As XPCollection(Of RMISCancellationNoteD)
        Get
            Return GetCollection(Of RMISCancellationNoteD)("RMISCancellationNoteDs")
        End Get
    End Property
    ''' <summary>
    ''' The XAF lookup for adding entries draws from AvailableDetails, so only entries passing its
    ''' filter can be picked.
    ''' </summary>
    <ImmediatePostData()>
    <Association("RMISDBDetails-RMISCancellationNoteH")>
    <DataSourceProperty("AvailableDetails")>
    Public ReadOnly Property RMISDBDetails As XPCollection(Of RMISDBDetail)
        Get
            Return GetCollection(Of RMISDBDetail)("RMISDBDetails")
        End Get
    End Property

    <Browsable(False)>
    Public ReadOnly Property AvailableDetails As XPCollection(Of RMISDBDetail)
        Get
            ' The collection is created once and cached, but its criteria are rebuilt on every
            ' read so the list follows the current Customer.
            If fAvailableDetails Is Nothing Then
                fAvailableDetails = New XPCollection(Of RMISDBDetail)(Session)
            End If
            RefreshAvailableDetails()
            Return fAvailableDetails
        End Get
    End Property


    Private fAvailableDetails As XPCollection(Of RMISDBDetail)

    Private Sub RefreshAvailableDetails()
        If fAvailableDetails Is Nothing Then
            Exit Sub
        End If

        If Customer IsNot Nothing Then
            ' customerNo is matched against the customer's SerialNo as text, so a customer with
            ' SerialNo 15 passes "15". Entries must also have InvoiceStatus 1, TransactionType
            ' 'D', TranferStatus 2 and one of the two listed document names.
            fAvailableDetails.Criteria = CriteriaOperator.Parse("[customerNo] = ? And InvoiceStatus = 1 And TransactionType = 'D' and TranferStatus = 2 and (DocumentName = 'Openning voucher' or DocumentName = 'Revenue Invoice') ", Customer.SerialNo.ToString)
        Else
            ' With no customer no RMISDBDetail is offered.
            fAvailableDetails.Criteria = CriteriaOperator.Parse("1 = 0")
        End If

    End Sub

End Class
