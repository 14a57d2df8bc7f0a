' Keeps a persistent customer balance distribution header that numbers and stamps itself when
' created, owns RMISCustomerBalanceDistributionD lines, and links to chosen RMISDBDetail entries.
' Candidate entries come from AvailableDetails, which needs both Customer and Revenue to offer
' anything. The Customer and Revenue setters each empty RMISDBDetails when their value changes, so
' picks made under an earlier pair are dropped. The lines read this header's Revenue to narrow
' their agreement lookup. OnSaving refreshes the last-update stamp and sets SaveVal.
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
Public Class RMISCustomerBalanceDistributionH
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false.
    End Sub
    ''' <summary>
    ''' Runs for new headers only. Both user stamps start as the current user, and ReceiptDate
    ''' starts at the creation time.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

        _receiptDate = DateTime.Now
        ' The serial is the largest stored SerialNo for this type plus one, evaluated across all
        ' headers with an empty filter. A stored maximum of 7 gives 8.
        SerialNo = Session.Evaluate(GetType(RMISCustomerBalanceDistributionH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
    End Sub
    ''' <summary>
    ''' The backing fields are assigned directly. SaveVal becomes 1 on every save, so only a header
    ''' that has not yet passed through OnSaving keeps the default 0.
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
            ' The previous customer is kept so that assigning the same customer again, or Nothing
            ' over Nothing, clears nothing.
            Dim oldCustomer As tblRMISCustomer = _customer
            SetPropertyValue("Customer", _customer, value)
            If Not IsSaving And Not IsLoading Then

                ' Changing or clearing the customer removes all picked entries.
                If Not Object.Equals(oldCustomer, Customer) Then
                    ' Count is fixed when the loop starts and index 0 is removed each pass.
                    ' Removing by index i would skip entries as the list shrinks.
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
    Public Property Remarks As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Remarks", _Remarks, value)
        End Set
    End Property
    Dim _Remarks As String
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
    <ImmediatePostData()>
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
    <Association("RMISCustomerBalanceDistributionDs-RMISCustomerBalanceDistributionH")>
    Public ReadOnly Property RMISCustomerBalanceDistributionDs As XPCollection(Of RMISCustomerBalanceDistributionD)
        Get
            Return GetCollection(Of RMISCustomerBalanceDistributionD)("RMISCustomerBalanceDistributionDs")
        End Get
    End Property
    ''' <summary>
    ''' Entries picked for RMISDBDetails in the UI are limited to what AvailableDetails offers.
    ''' </summary>
    <ImmediatePostData()>
    <Association("RMISDBDetails-RMISCustomerBalanceDistributionH")>
    <DataSourceProperty("AvailableDetails")>
    Public ReadOnly Property RMISDBDetails As XPCollection(Of RMISDBDetail)
        Get
            Return GetCollection(Of RMISDBDetail)("RMISDBDetails")
        End Get
    End Property
    <ImmediatePostData()>
    <Browsable(False)>
    Public ReadOnly Property AvailableDetails As XPCollection(Of RMISDBDetail)
        Get
            ' The collection is cached per object, and its criteria are reset on every read so the
            ' list follows Customer and Revenue.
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

        ' Both values must be set. Because neither side of the And dereferences anything, a
        ' missing value simply selects the empty filter.
        If Customer IsNot Nothing And Not IsNothing(Revenue) Then
            ' InvoiceStatus 1 or 2 is accepted here, where the cancellation note accepts only 1.
            ' RevenueName must equal the revenue's Oid as text, and customerNo must equal the
            ' customer's SerialNo as text.
            fAvailableDetails.Criteria = CriteriaOperator.Parse("[customerNo] = ? And (InvoiceStatus = 1 Or InvoiceStatus = 2) And TransactionType = 'D' and TranferStatus = 2 and (DocumentName = 'Openning voucher' or DocumentName = 'Revenue Invoice') and RevenueName = ? ", Customer.SerialNo.ToString, Revenue.Oid.ToString())
        Else
            ' 1=2 never holds, so no entries are offered until both Customer and Revenue are set.
            fAvailableDetails.Criteria = CriteriaOperator.Parse("1=2")
        End If

    End Sub
    <ImmediatePostData()>
    Public Property Revenue As tblRMISRevenue
        Get
            Return _Revenue
        End Get
        Set(ByVal value As tblRMISRevenue)
            ' The old revenue is kept before SetPropertyValue overwrites _Revenue, so the change
            ' test below can compare the two.
            Dim oldRevenue As tblRMISRevenue = _Revenue
            SetPropertyValue("Revenue", _Revenue, value)
            If Not IsSaving And Not IsLoading Then

                ' Picks are cleared on every revenue change, whether or not a customer is set,
                ' so no entry chosen under the previous revenue stays in RMISDBDetails.
                If Not Object.Equals(oldRevenue, Revenue) Then
                    ' This uses the same removal pattern as Customer: Count is read once and index
                    ' 0 is removed on each pass until the collection is empty.
                    For i As Integer = 0 To RMISDBDetails.Count - 1
                        RMISDBDetails.Remove(RMISDBDetails(0))
                    Next
                End If
            End If
        End Set
    End Property
    Dim _Revenue As tblRMISRevenue
End Class
