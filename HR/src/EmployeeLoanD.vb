' Records one payment made against a loan header: its amount, pay date, pay type and optional
' month, plus the employee, which is copied from the header. Changing PayAmount, or moving the row
' to another header, makes each affected header rerun UpdateLoanTotal. OnChanged caps the amount
' at the header's remaining balance. A new row takes the next serial number, the current time as
' PayDate, and the current user as both creator and last updater. OnSaving restamps the
' last-update user and time on each save.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.BaseImpl

<DefaultClassOptions> _
<ImageName("BO_Invoice")> _
Public Class EmployeeLoanD
    Inherits BaseObject
    ' Fields...
    Private _payAmount As Double
    ''' <summary>
    ''' New rows start flagged as calculated; nothing in this class changes the flag.
    ''' </summary>
    Private _calculated As Boolean = True
    Private _lUUser As SecuritySystemUser
    Private _cRUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRDate As DateTime
    Private _serialNo As Long
    Private _ForigenName As String
    Private _NativeName As String
    Private _hrEmployee As HrEmployee
    Private _employeeLoanH As EmployeeLoanH
    Private _note As String
    Private _executeMonth As Long
    Private _type As PayTypeList
    Private _payDate As DateTime

    ''' <summary>
    ''' Members take the implicit values 0, 1 and 2 in declared order, which is what gets stored.
    ''' </summary>
    Enum PayTypeList
        Cash
        Exemption
        FromSalary
    End Enum

#Region "Audit Trial Fields"
    ''' <summary>
    ''' Writes the backing fields directly, bypassing the LUUser setter and raising no change
    ''' notifications while the save is under way.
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
    ''' Runs only for newly created rows, so loaded rows keep their stored serial and audit values.
    ''' Example: a highest stored SerialNo of 41 gives the new row 42.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        '--- Set Serial --------------
        Me.SerialNo = 1 + Session.Evaluate(GetType(EmployeeLoanD), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        '--- Audit Trial Fields ------
        Me.PayDate = DateTime.Now

        ' Creator and last updater both start as the current user, so an unsaved row already shows
        ' both.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
  
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)

        Select Case propertyName
            Case "EmployeeLoanH"
                onEmployeeLoanHChange()
            Case "PayAmount"
                ' oldValue is the amount before this change, so the cap can add back what this row
                ' already contributed to the header's total.
                onEmployeePayAmount(CDbl(oldValue))
        End Select
    End Sub

    ''' <summary>
    ''' Caps a payment at the loan's outstanding balance. For example, LoanAmount 1000 with
    ''' TotalLoansPayments 600 turns a new entry of 500 into 400. The balance uses the header total as
    ''' it was last computed, less this row's previous amount.
    ''' </summary>
    Sub onEmployeePayAmount()
        ' Treats the row as contributing nothing yet, so the whole current amount must fit within
        ' LoanAmount minus TotalLoansPayments.
        onEmployeePayAmount(0)
    End Sub
    Private Sub onEmployeePayAmount(ByVal oldPayAmount As Double)
        If EmployeeLoanH Is Nothing Then Return
        ' Example: LoanAmount is 1000 and TotalLoansPayments is 600, of which this row held 200.
        ' Changing the row to 700 gives a limit of 1000 - 600 + 200 = 600, so it becomes 600.
        ' Setting PayAmount here re-enters the setter and OnChanged, where the value now fits.
        If Me.PayAmount > (EmployeeLoanH.LoanAmount - EmployeeLoanH.TotalLoansPayments + oldPayAmount) Then
            Me.PayAmount = EmployeeLoanH.LoanAmount - EmployeeLoanH.TotalLoansPayments + oldPayAmount
        End If
    End Sub
    Sub onEmployeeLoanHChange()
        If Me.EmployeeLoanH Is Nothing Then Return
        ' Clearing the header returns early, so the row keeps its previous employee.
        HrEmployee = Me.EmployeeLoanH.HrEmployee
    End Sub

    Public Property Type() As PayTypeList
        Get
            Return _type
        End Get
        Set(ByVal value As PayTypeList)
            SetPropertyValue(Of PayTypeList)("Type", _type, value)
        End Set
    End Property

    Public Property PayDate() As DateTime
        Get
            Return _payDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("PayDate", _payDate, value)
        End Set
    End Property

    Public Property PayAmount() As Double
        Get
            Return _payAmount
        End Get
        Set(ByVal value As Double)
            ' SetPropertyValue runs OnChanged first, so the amount is already capped before the
            ' header recomputes its total below.
            SetPropertyValue(Of Double)("PayAmount", _payAmount, value)
            ' Skipped while loading or saving, so reading rows from the database or saving them
            ' does not trigger a recount of the header.
            If Not IsLoading AndAlso Not IsSaving AndAlso EmployeeLoanH IsNot Nothing Then
                EmployeeLoanH.UpdateLoanTotal(True)
            End If
        End Set
    End Property

    Public Property ExecuteMonth() As Long
        Get
            Return _executeMonth
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("ExecuteMonth", _executeMonth, value)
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

    <Association("EmployeeLoanDs-EmployeeLoanH")> _
    Public Property EmployeeLoanH() As EmployeeLoanH
        Get
            Return _employeeLoanH
        End Get
        Set(ByVal value As EmployeeLoanH)
            ' Captured before SetPropertyValue overwrites the field, so the header the row is
            ' leaving can still be recomputed.
            Dim fOldEmployeeLoanH As EmployeeLoanH = _employeeLoanH
            SetPropertyValue(Of EmployeeLoanH)("EmployeeLoanH", _employeeLoanH, value)
            ' Update the Totals if needed.  Need to do this so Cascade Deletes are picked up, etc.
            If Not IsLoading AndAlso Not IsSaving AndAlso fOldEmployeeLoanH IsNot EmployeeLoanH Then
                ' The header it left is recomputed, so that header's total drops this row's
                ' amount, and the new header is recomputed so its total picks the amount up.
                If fOldEmployeeLoanH IsNot Nothing Then fOldEmployeeLoanH.UpdateLoanTotal(True)
                If EmployeeLoanH IsNot Nothing Then EmployeeLoanH.UpdateLoanTotal(True)
            End If
        End Set
    End Property

    <Association("EmployeeLoanDs-HrEmployee")> _
    Public Property HrEmployee() As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue(Of HrEmployee)("HrEmployee", _hrEmployee, value)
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
            ' While loading, the stored value is kept as is. At any other time the passed value is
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

    Public Property Calculated As Boolean
        Get
            Return _calculated
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Calculated", _calculated, value)
        End Set
    End Property

End Class
