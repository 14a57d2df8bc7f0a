' Holds one employee loan: amount, installment amount and dates, currency, approval state, stop
' flags and the payment rows in EmployeeLoanDs. The sum of row amounts is cached in fLoanTotal.
' UpdateLoanTotal recomputes it and raises a TotalPayments change, which OnChanged copies into the
' stored TotalLoansPayments and uses to mark the loan paid once it reaches LoanAmount. Payment
' rows call UpdateLoanTotal whenever their amount or header changes, keeping the stored total in
' step with edits in the session. Construction fills in the serial, dates, audit users, a default
' currency, the current user's employee record and a waiting status. The Appearance rules lock
' fields and actions once the loan is paid, decided, or not yet approved.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.Validation

''' <summary>
''' LoanStatusList values are Watting 0, Approved 1 and Rejected 2, so 'Status = 1 or Status = 2'
''' means approved or rejected: such a loan cannot be deleted and its header fields are locked.
''' 'Paid = 1' disables every view item and also blocks Delete. 'Approved = 0' keeps the Paid and
''' stop flags and the two stop actions disabled until approval.
''' </summary>
<DefaultClassOptions> _
<Appearance("LoanIsPaid", AppearanceItemType:="ViewItem", TargetItems:="*", _
    Enabled:=False, Criteria:="Paid = 1", Context:="Any", Priority:=0, _
visibility:=ViewItemVisibility.ShowEmptySpace)> _
<Appearance("LoanIsNotApproved", AppearanceItemType:="ViewItem", TargetItems:="Paid, TemporaryStopped, PermanentStopped", _
    Enabled:=False, Criteria:="Approved = 0", Context:="Any", Priority:=0, _
visibility:=ViewItemVisibility.Show)> _
<Appearance("StopDelete", AppearanceItemType:="Action", TargetItems:="Delete", _
    Enabled:=False, Criteria:="Status = 1 or Status = 2 or Paid = 1", Context:="Any", Priority:=0, _
visibility:=ViewItemVisibility.Show)> _
<Appearance("HideStop", AppearanceItemType:="Action", TargetItems:="StopLoanPermanent,StopLoanTemporary", _
    Enabled:=False, Criteria:="Approved = 0", Context:="Any", Priority:=0, _
visibility:=ViewItemVisibility.Show)> _
<Appearance("DisappledFileds", AppearanceItemType:="ViewItem", TargetItems:="Status,SubmissionDate,Supervisor,Approved,TotalLoansPayments,Currency,ForigenName,NativeName,LoanType,HrEmployee,LoanDate", _
    Enabled:=False, Criteria:="Status = 1 or Status = 2", Context:="Any", Priority:=0, _
    visibility:=ViewItemVisibility.ShowEmptySpace)> _
    <ImageName("BO_Invoice")> _
Public Class EmployeeLoanH
    Inherits BaseObject
    ' Fields...
    Private _loanAmount As Double
    Private _installmentAmount As Double
    Private _status As LoanStatusList
    Private _submissionDate As Date
    Private _supervisor As HrEmployee
    Private _approved As Boolean
    ''' <summary>
    ''' Stored copy of the payment total. It is written from the TotalPayments branch of OnChanged
    ''' and read by EmployeeLoanD when capping a payment.
    ''' </summary>
    Private _totalLoansPayments As Double
    Private _paid As Boolean
    Private _currency As FundAccountingSys.Module.tblCurrency
    Private _lUUser As SecuritySystemUser
    Private _cRUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRDate As DateTime
    Private _serialNo As Long
    Private _ForigenName As String
    Private _NativeName As String
    Private _loanType As LoanType
    Private _hrEmployee As HrEmployee
    Private _note As String
    Private _permanentStopped As Boolean
    Private _temporaryStopped As Boolean
    Private _loanInstallmentDate As DateTime
    Private _loanDate As DateTime
    ''' <summary>
    ''' Not a persisted property. Nothing means the total has not been computed for this instance
    ''' yet, which the TotalPayments getter uses to compute it on first read.
    ''' </summary>
    Private fLoanTotal As Nullable(Of Double) = Nothing

#Region "Child Collection (Loan Details)"

    ''' <summary>
    ''' Pairs with EmployeeLoanD.EmployeeLoanH through the same association name, so assigning a
    ''' row's header adds the row to this collection and adding a row here sets its header.
    ''' </summary>
    <Association("EmployeeLoanDs-EmployeeLoanH")> _
    Public ReadOnly Property EmployeeLoanDs() As XPCollection(Of EmployeeLoanD)
        Get
            Return GetCollection(Of EmployeeLoanD)("EmployeeLoanDs")
        End Get
    End Property

#End Region

#Region "Audit Trial Fields"
    ''' <summary>
    ''' Stamps the last-update user and time straight into the fields on every save, bypassing the
    ''' LUUser setter.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
#End Region

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Runs only for newly created loans, so loaded records keep their stored values. Example: a
    ''' highest stored SerialNo of 41 gives the new loan 42.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        '--- Set Serial --------------
        Me.SerialNo = 1 + Session.Evaluate(GetType(EmployeeLoanH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        '--- Audit Trial Fields ------
        Me.LoanDate = Date.Now
        ' Creator and last updater both start as the current user, so a new, unsaved loan shows
        ' both.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
        ' New loans start waiting, unapproved and unpaid. Status is set through its property,
        ' which reaches the Status branch of OnChanged but does not set Approved for Watting.
        Me.Approved = False
        Me.Status = LoanStatusList.Watting
        Me.Paid = False
        ' Picks a currency whose HrDefaultCurrency equals 1. If none exists, FindObject returns
        ' Nothing and the Currency save rule then blocks saving until one is chosen.
        Me.Currency = Session.FindObject(Of FundAccountingSys.Module.tblCurrency)(CriteriaOperator.Parse("HrDefaultCurrency = ?", 1))

        If SecuritySystem.CurrentUser IsNot Nothing Then
            ' Any error in the lookup below is skipped, leaving HrEmployee unassigned.
            On Error Resume Next

            '---- For System User connect HrEmployee to SecuritySystemUser---
            Dim lFUser As HrEmployee = Session.GetObjectByKey(Of HrEmployee)(Session.GetKeyValue(SecuritySystem.CurrentUser))
            Me.HrEmployee = lFUser
        End If
    End Sub

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Exceptions from any case are swallowed. For example, an employee without a
        ' sub-department, or no employee, clears Supervisor.
        Try
            Select Case propertyName
                Case "TotalPayments"
                    ' Example: rows of 400 and 600 against a LoanAmount of 1000 give a total of
                    ' 1000, so TotalLoansPayments becomes 1000 and Paid is set. This branch only
                    ' ever sets Paid; it never clears it.
                    TotalLoansPayments = TotalPayments
                    ' Guards the zero case: with a LoanAmount of 0 and no payments, 0 >= 0 would
                    ' otherwise mark an empty loan as paid.
                    If TotalPayments <> 0 Or TotalLoansPayments <> 0 Then
                        If TotalLoansPayments >= LoanAmount Then
                            Paid = True
                        End If
                    End If
                Case "HrEmployee"
                    ' Runs on every employee change, so choosing another employee replaces any
                    ' Supervisor picked by hand.
                    If HrEmployee IsNot Nothing AndAlso HrEmployee.SubDepartment IsNot Nothing Then
                        Supervisor = HrEmployee.SubDepartment.Supervisor
                    Else
                        Supervisor = Nothing
                    End If
                Case "Status"
                    ' Only Approved sets the flag; moving to Rejected or back to Watting leaves
                    ' Approved as it was.
                    If Status = LoanStatusList.Approved Then
                        Approved = True
                    End If

            End Select
        Catch ex As Exception

        End Try
      
    End Sub
    '--- LoanDetails Total ------
    Public ReadOnly Property TotalPayments() As Nullable(Of Double)
        Get
            ' Computes lazily on first read outside loading and saving. During loading or saving
            ' it returns the cached value, which is Nothing if never computed. Because the change
            ' event is forced, the first read also copies the sum into TotalLoansPayments.
            If Not IsLoading AndAlso Not IsSaving AndAlso fLoanTotal Is Nothing Then
                UpdateLoanTotal(True)
            End If
            Return fLoanTotal
        End Get
    End Property

    ''' <summary>
    ''' Sums PayAmount over every row in EmployeeLoanDs; no rows gives 0. With forceChangeEvents
    ''' False, the cache is updated silently and TotalLoansPayments is not refreshed.
    ''' </summary>
    Public Sub UpdateLoanTotal(forceChangeEvents As Boolean)
        ' The old value is kept so the change event reports the transition, for example from 600
        ' to 1000.
        Dim oldAmount As Nullable(Of Double) = fLoanTotal
        Dim newLoanTotal As Double = 0
        Dim jobRow As EmployeeLoanD
        For Each jobRow In EmployeeLoanDs
            newLoanTotal += jobRow.PayAmount
        Next
        fLoanTotal = newLoanTotal
        If forceChangeEvents Then
            ' Calling OnChanged directly raises a change for the read-only TotalPayments, which
            ' the OnChanged branch above turns into TotalLoansPayments and Paid.
            OnChanged("TotalPayments", oldAmount, fLoanTotal)
        End If
    End Sub

    ''' <summary>
    ''' Required-field rules are checked in the Save context, so an object can exist unsaved without
    ''' these values.
    ''' </summary>
    <RuleRequiredField("LoanDateRequired", DefaultContexts.Save, "Loan Date is Required")> _
    Public Property LoanDate() As DateTime
        Get
            Return _loanDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LoanDate", _loanDate, value)
        End Set
    End Property
    <RuleRequiredField("LoanAmountRequired", DefaultContexts.Save, "Loan Amount is Required")> _
    Public Property LoanAmount() As Double
        Get
            Return _loanAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("LoanAmount", _loanAmount, value)
        End Set
    End Property
    <RuleRequiredField("InstallmentAmountRequired", DefaultContexts.Save, "Installment Amount is Required")> _
    Public Property InstallmentAmount() As Double
        Get
            Return _installmentAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("InstallmentAmount", _installmentAmount, value)
        End Set
    End Property
    <RuleRequiredField("LoanInstallmentDateRequired", DefaultContexts.Save, "Loan Installment Date is Required")> _
    Public Property LoanInstallmentDate() As DateTime
        Get
            Return _loanInstallmentDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LoanInstallmentDate", _loanInstallmentDate, value)
        End Set
    End Property
    Public Property TemporaryStopped() As Boolean
        Get
            Return _temporaryStopped
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("TemporaryStopped", _temporaryStopped, value)
        End Set
    End Property
    Public Property PermanentStopped() As Boolean
        Get
            Return _permanentStopped
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("PermanentStopped", _permanentStopped, value)
        End Set
    End Property
    Public Property Note() As String
        Get
            Return _note
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Note", _note, value)
        End Set
    End Property


    <Association("EmployeeLoanHs-HrEmployee"), RuleRequiredField("HrEmployeeForLoanHRequired", DefaultContexts.Save, "Employee is Required")> _
    Public Property HrEmployee() As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue(Of HrEmployee)("HrEmployee", _hrEmployee, value)
        End Set
    End Property
    <Association("EmployeeLoanHs-LoanType"), RuleRequiredField("LoanTypeForLoanHRequired", DefaultContexts.Save, "Loan Type is Required")> _
    Public Property LoanType() As LoanType
        Get
            Return _loanType
        End Get
        Set(ByVal value As LoanType)
            SetPropertyValue(Of LoanType)("LoanType", _loanType, value)
        End Set
    End Property

    Public Property SerialNo() As Long
        Get
            Return Format(_serialNo, "0000")
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Enum LoanTypeList
        Loan
        Rent
        SchoolInstallment
    End Enum

    ''' <summary>
    ''' Stored as 0, 1 and 2 in declared order. The Appearance criteria on the class compare Status
    ''' against these numbers, so the order must not change.
    ''' </summary>
    Enum LoanStatusList
        Watting
        Approved
        Rejected
    End Enum

    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NativeName", _NativeName, value)
        End Set
    End Property

    Public Property ForigenName() As String
        Get
            Return _ForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ForigenName", _ForigenName, value)
        End Set
    End Property

    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property


    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
 
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
 
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' While loading, the stored value is kept. At any other time the passed value is
            ' ignored, the current user is stored instead, and any exception is swallowed.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            Try
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Catch ex As Exception
            End Try
        End Set
    End Property
    <RuleRequiredField("CurrencyForLoanHRequired", DefaultContexts.Save, "Currency is Required")> _
    Public Property Currency() As FundAccountingSys.Module.tblCurrency
        Get
            Return _currency
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblCurrency)
            SetPropertyValue(Of FundAccountingSys.Module.tblCurrency)("Currency", _currency, value)
        End Set
    End Property
 
    ''' <summary>
    ''' Assigns the field directly instead of through SetPropertyValue, so setting Paid raises no
    ''' OnChanged call and no change notification.
    ''' </summary>
    Public Property Paid() As Boolean
        Get
            Return _paid
        End Get
        Set(ByVal value As Boolean)
            _paid = value
        End Set
    End Property
 
    Public Property TotalLoansPayments() As Double
        Get
            Return _totalLoansPayments
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("TotalLoansPayments", _totalLoansPayments, value)
        End Set
    End Property
    Public Property Approved() As Boolean
        Get
            Return _approved
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Approved", _approved, value)
        End Set
    End Property
    Public Property Supervisor() As HrEmployee
        Get
            Return _supervisor
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue(Of HrEmployee)("Supervisor", _supervisor, value)
        End Set
    End Property
    Public Property SubmissionDate() As Date
        Get
            Return _submissionDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("SubmissionDate", _submissionDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Setting Status to Approved through this property is what turns on the Approved flag in
    ''' OnChanged.
    ''' </summary>
    Public Property Status() As LoanStatusList
        Get
            Return _status
        End Get
        Set(ByVal value As LoanStatusList)
            SetPropertyValue(Of LoanStatusList)("Status", _status, value)
        End Set
    End Property
#Region "Confirm Stop"
    ''' <summary>
    ''' The stop and reactivation fields are hidden from detail, list and lookup views, so users
    ''' cannot edit them on screen.
    ''' </summary>
    Private _stopDate As DateTime
    Private _stopBy As SecuritySystemUser
    Private _reactivateBy As SecuritySystemUser
    Private _reactivateDate As DateTime

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property StopDate() As DateTime
        Get
            Return _stopDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("StopDate", _stopDate, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property StopBy() As SecuritySystemUser
        Get
            Return _stopBy
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("StopBy", _stopBy, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property ReactivateBy() As SecuritySystemUser
        Get
            Return _reactivateBy
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("ReactivateBy", _reactivateBy, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property ReactivateDate() As DateTime
        Get
            Return _reactivateDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("ReactivateDate", _reactivateDate, value)
        End Set
    End Property

#End Region

End Class
