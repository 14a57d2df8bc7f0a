' Persistent cancellation note for a customer agreement, with cascading customer, revenue and
' agreement choices and a computed total. Picking a customer clears revenue and agreement. Picking
' a revenue re-filters the agreement lookup through RefreshAvailableAgreements, and clearing it
' clears the agreement. Picking an agreement sums its debit amounts from RMISDBDetail into
' TotalAmount. These reactions are skipped while XPO loads or saves the object. The serial number
' is the stored maximum plus one, taken at creation and again when a new note is first saved.
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Xpo
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()> _
Public Class RMISAgreementCancellationNote
    Inherits BaseObject
    Private _serialNo As Long
    Private _customer As tblRMISCustomer
    Private _AgreementNo As RMIS_AGREEMENTS
    ''' <summary>
    ''' Backing collection for the agreement lookup; AvailableAgreements creates it lazily, and it
    ''' stays Nothing until that getter runs.
    ''' </summary>
    Private fAvailableAgreements As XPCollection(Of RMIS_AGREEMENTS)
    Private _cRDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _SaveVal As Long
    Private _Remarks As String
    ''' <summary>
    ''' Decimal total, which this class sets only from the AgreementNo setter.
    ''' </summary>
    Private _TotalAmount As Decimal
    Private _Revenue As tblRMISRevenue
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = System.DateTime.Now
        ' Provisional number for display, by the same max-plus-one rule: a highest stored 41 gives
        ' 42.
        SerialNo = CLng(Session.Evaluate(GetType(RMISAgreementCancellationNote), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1)
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only new notes are renumbered, so an edited note keeps its serial. The second lookup
        ' picks up notes saved since this one was created: if 42 was shown but another note was
        ' saved as 42 first, this one is saved as 43.
        If Session.IsNewObject(Me) Then
            SerialNo = CLng(Session.Evaluate(GetType(RMISAgreementCancellationNote), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1)
        End If
        SaveVal = 1
    End Sub
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property Customer() As tblRMISCustomer
        Get
            Return _customer
        End Get
        Set(ByVal value As tblRMISCustomer)
            SetPropertyValue("Customer", _customer, value)
            ' The guard keeps values read from the database, or written during a save, from wiping
            ' the dependent fields.
            If Not IsLoading And Not IsSaving Then
                ' Clearing AgreementNo runs its setter, which sets TotalAmount to zero.
                Me.AgreementNo = Nothing
                Me.Revenue = Nothing

            End If
        End Set
    End Property
    <ImmediatePostData()> _
    <DataSourceProperty("AvailableAgreements")> _
    Public Property AgreementNo() As RMIS_AGREEMENTS
        Get
            Return _AgreementNo
        End Get
        Set(ByVal value As RMIS_AGREEMENTS)
            SetPropertyValue("AgreementNo", _AgreementNo, value)
            If Not IsLoading And Not IsSaving Then
                If Not IsNothing(AgreementNo) Then
                    ' Each query sums debit rows (TransactionType 'D', TranferStatus other than 4)
                    ' for this agreement, this customer and the agreement's own REVENUE, one
                    ' document kind at a time. Customer must be set here because its Oid is read.
                    ' For example, invoices of 1000, opening 200 and debit notes 50 give a
                    ' TotalAmount of 1250.
                    Dim tt1 As Decimal = CDec(Session.ExecuteQuery("Select Sum(TotalAmount) from RMISDBDetail where DocumentName =" & "'Revenue Invoice'" & " and TransactionType =" & "'D'" & " and AgreementNo =" & "'" & AgreementNo.Oid.ToString() & "'" & " and CustomerName =" & "'" & Customer.Oid.ToString() & "'" & " and RevenueName =" & "'" & AgreementNo.REVENUE.Oid.ToString() & "'" & " and TranferStatus <> 4").ResultSet(0).Rows(0).Values(0))
                    Dim tt2 As Decimal = CDec(Session.ExecuteQuery("Select Sum(TotalAmount) from RMISDBDetail where DocumentName =" & "'Openning Voucher'" & " and TransactionType =" & "'D'" & " and AgreementNo =" & "'" & AgreementNo.Oid.ToString() & "'" & " and CustomerName =" & "'" & Customer.Oid.ToString() & "'" & " and RevenueName =" & "'" & AgreementNo.REVENUE.Oid.ToString() & "'" & " and TranferStatus <> 4").ResultSet(0).Rows(0).Values(0))
                    Dim tt3 As Decimal = CDec(Session.ExecuteQuery("Select Sum(TotalAmount) from RMISDBDetail where DocumentName =" & "'Debit Note'" & " and TransactionType =" & "'D'" & " and AgreementNo =" & "'" & AgreementNo.Oid.ToString() & "'" & " and CustomerName =" & "'" & Customer.Oid.ToString() & "'" & " and RevenueName =" & "'" & AgreementNo.REVENUE.Oid.ToString() & "'" & " and TranferStatus <> 4").ResultSet(0).Rows(0).Values(0))
                    TotalAmount = tt1 + tt2 + tt3
                Else
                    TotalAmount = Decimal.Zero
                End If

            End If
        End Set
    End Property
    ''' <summary>
    ''' Hidden from the UI; the AgreementNo lookup takes its items from here.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property AvailableAgreements() As XPCollection(Of RMIS_AGREEMENTS)
        Get
            If fAvailableAgreements Is Nothing Then
                fAvailableAgreements = New XPCollection(Of RMIS_AGREEMENTS)(Session)
            End If
            ' Refreshed on every read so the filter always follows the current Customer and
            ' Revenue.
            RefreshAvailableAgreements()
            Return fAvailableAgreements
        End Get
    End Property
    ''' <summary>
    ''' Does nothing until AvailableAgreements has created the collection.
    ''' </summary>
    Public Sub RefreshAvailableAgreements()
        If fAvailableAgreements Is Nothing Then
            Return
        End If
        ' Only active agreements (AGREEMENT_STATUS = 1) of the chosen customer and revenue. If
        ' either is missing, the collection is filtered to match nothing, so the lookup stays
        ' empty until both are chosen.
        If Not IsNothing(Customer) And Not IsNothing(Revenue) Then
            fAvailableAgreements.CriteriaString = ("RMIS_CUSTOMER = '" & Me.Customer.Oid.ToString() & "'" & " AND AGREEMENT_STATUS = 1" & " and REVENUE =" & "'" & Me.Revenue.Oid.ToString() & "'")
        Else
            fAvailableAgreements.CriteriaString = "1 = 0"
        End If

    End Sub
    <ImmediatePostData()> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property SaveVal() As Long
        Get
            Return _SaveVal
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SaveVal", _SaveVal, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Remarks", _Remarks, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property TotalAmount() As Decimal
        Get
            Return _TotalAmount
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("TotalAmount", _TotalAmount, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property Revenue() As tblRMISRevenue
        Get
            Return _Revenue
        End Get
        Set(ByVal value As tblRMISRevenue)
            SetPropertyValue("Revenue", _Revenue, value)
            ' A non-null revenue only re-filters the lookup and leaves AgreementNo as it is. A
            ' null one clears AgreementNo, which in turn zeroes TotalAmount.
            If Not IsLoading And Not IsSaving Then
                If Not IsNothing(Revenue) Then
                    RefreshAvailableAgreements()

                Else
                    AgreementNo = Nothing
                End If
            End If
        End Set
    End Property
End Class
