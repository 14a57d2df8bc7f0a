' Collects the cheque report's filter choices and turns them into a criteria string over cheque
' date, status, bank and currency. GetCriteria first reads AvailableBankAccount and
' AvailableStatus, whose collections are created lazily on the report object space's session and
' refiltered on each read, and turns their Oids into quoted in-lists. Those lists take the place
' of an unset Status or BankAccount, so leaving one empty means every listed status or every bank
' that has an account. The constructor has to run first, because it supplies the session the
' collections load through.
Imports System
Imports System.ComponentModel
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Reports
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Xpo
Imports System.Linq
Imports DevExpress.Data.Filtering
''' <summary>
''' Parameter screen for the cheques report. GetCriteria filters cheques by date range, status, bank
''' account and currency.
''' </summary>
<DomainComponent()> _
Public Class ChequesReportParameters
    Inherits ReportParametersObjectBase

#Region "Variables"
    ''' <summary>
    ''' The default range runs from today at 00:00:00 to 23:59:59, covering the whole current day.
    ''' </summary>
    Private _FromDate As DateTime = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 0, 0, 0)
    Private _ToDate As DateTime = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 23, 59, 59)
    Private _Status As tblConfChequeStatus
    Private _currency As tblCurrency
    Private _BankAccount As tblBankAccount
    ''' <summary>
    ''' Created on the first read of AvailableBankAccount and kept afterwards; GetCriteria loops
    ''' over this field directly once that read has happened.
    ''' </summary>
    Private fAvailableBankAccount As XPCollection(Of tblBankAccount)
    ''' <summary>
    ''' Session of the XPObjectSpace given to the constructor; both lookup collections load their
    ''' objects through it.
    ''' </summary>
    Private newSession As DevExpress.Xpo.Session
    ''' <summary>
    ''' Same lazy pattern as fAvailableBankAccount, filled through AvailableStatus.
    ''' </summary>
    Private fAvailableStatus As XPCollection(Of tblConfChequeStatus)
#End Region

#Region "Properties"
    Public Sub New(ByVal objectSpace As IObjectSpace, ByVal reportDataType As Type)
        MyBase.New(objectSpace, reportDataType)
        ' DirectCast throws InvalidCastException if the object space is not an XPObjectSpace, so
        ' this class works only with XPO object spaces.
        Me.newSession = DirectCast(ObjectSpace, XPObjectSpace).Session
    End Sub

    Public Overrides Function GetCriteria() As DevExpress.Data.Filtering.CriteriaOperator
        Dim myCrit As DevExpress.Data.Filtering.CriteriaOperator
        ' Reading AvailableBankAccount.Count goes through the lazy getter, so
        ' fAvailableBankAccount exists and is filtered before the loop. The status count below
        ' works the same way.
        Dim i As Integer = Me.AvailableBankAccount.Count()
        ' Oids are quoted and spliced into the criteria text, giving a literal list such as
        ' ('a','b','c') for the In operator.
        Dim BankAccountProceduce As String = "("
        ' i is reset and reused as a running position: a comma follows every item whose position
        ' differs from the count, so none trails the last one.
        i = 0
        For Each bankTable As tblBankAccount In Me.fAvailableBankAccount
            ' Collects the bank of each account, not the account itself. A bank shared by several
            ' accounts appears more than once, which the In filter tolerates.
            BankAccountProceduce = BankAccountProceduce & "'" & bankTable.tblBank.Oid.ToString & "'"
            i = i + 1
            If Not i = Me.fAvailableBankAccount.Count() Then
                BankAccountProceduce = BankAccountProceduce & ","
            End If
        Next
        ' With no accounts in the collection the list is just ().
        BankAccountProceduce = BankAccountProceduce & ")"

        Dim i2 As Integer = Me.AvailableStatus.Count()      'To make statuses loop
        Dim StatusProceduce As String = "("     'To make statuses loop
        ' Same construction as the bank list, but over the status Oids themselves.
        i2 = 0
        For Each StatusItem As tblConfChequeStatus In Me.fAvailableStatus
            StatusProceduce = StatusProceduce & "'" & StatusItem.Oid.ToString & "'"
            i2 = i2 + 1
            If Not i2 = Me.fAvailableStatus.Count() Then
                StatusProceduce = StatusProceduce & ","
            End If
        Next
        StatusProceduce = StatusProceduce & ")"

        ' Status only matches any bank that has an account. BankAccount only matches any listed
        ' status. If neither is chosen, both lists apply together with the date range and
        ' Currency.
        If Not IsNothing(Me.Status) And IsNothing(Me.BankAccount) Then
            If IsNothing(Me.Currency) Then
                ' Placeholders bind in order, here FromDate, ToDate and Status; the in-list is
                ' plain text and takes no parameter.
                myCrit = CriteriaOperator.Parse(
        " [ChequeDate]     >= ? And  [ChequeDate]    <= ? AND [tblConfChequeStatus] = ?   And [tblConfChequeStatus] Is Not Null       And [tblBank]  in  " & BankAccountProceduce,
        Me.FromDate, Me.ToDate, Me.Status)
            Else
                myCrit = CriteriaOperator.Parse(
        " [ChequeDate]     >= ? And [ChequeDate] <= ? And [tblConfChequeStatus] = ?   And [tblConfChequeStatus] Is Not Null  And [tblCurrency.Oid] = ?    And [tblBank]  in  " & BankAccountProceduce,
        Me.FromDate, Me.ToDate, Me.Status, Me.Currency)
            End If

        ElseIf IsNothing(Me.Status) And Not IsNothing(Me.BankAccount) Then
            If IsNothing(Me.Currency) Then
                ' The chosen account contributes its bank, so cheques on any account of that same
                ' bank pass this filter.
                myCrit = CriteriaOperator.Parse(
        " [ChequeDate]     >= ? And [ChequeDate] <= ?   And [tblConfChequeStatus] in " & StatusProceduce & " And [tblBank] = ?  ",
        Me.FromDate, Me.ToDate, Me.BankAccount.tblBank)
            Else
                myCrit = CriteriaOperator.Parse(
        " [ChequeDate]     >= ? And [ChequeDate] <= ?   And [tblConfChequeStatus] in " & StatusProceduce & " And [tblBank] = ?  And [tblCurrency.Oid] = ?  ",
        Me.FromDate, Me.ToDate, Me.BankAccount.tblBank, Me.Currency)
            End If
        ElseIf Not IsNothing(Me.Status) And Not IsNothing(Me.BankAccount) Then
            If IsNothing(Me.Currency) Then
                ' With both chosen, neither in-list is used; only the explicit values filter.
                myCrit = CriteriaOperator.Parse(
                        " [ChequeDate]     >= ? And [ChequeDate] <= ? And [tblConfChequeStatus] = ? And [tblBank] = ?  ",
                        Me.FromDate, Me.ToDate, Me.Status, Me.BankAccount.tblBank)
            Else
                myCrit = CriteriaOperator.Parse(
        " [ChequeDate]     >= ? And [ChequeDate] <= ? And  [tblConfChequeStatus] = ? And [tblBank] = ?  And [tblCurrency.Oid] = ?  ",
        Me.FromDate, Me.ToDate, Me.Status, Me.BankAccount.tblBank, Me.Currency)
            End If
        Else
            If IsNothing(Me.Currency) Then
                myCrit = CriteriaOperator.Parse(
        " [ChequeDate]     >= ? And [ChequeDate] <= ?   And [tblConfChequeStatus] in " & StatusProceduce & " And [tblBank]  in  " & BankAccountProceduce,
        Me.FromDate, Me.ToDate)
            Else
                myCrit = CriteriaOperator.Parse(
        " [ChequeDate]     >= ? And [ChequeDate] <= ?   And [tblConfChequeStatus] in " & StatusProceduce & " And [tblCurrency.Oid] = ?  And [tblBank]  in  " & BankAccountProceduce,
        Me.FromDate, Me.ToDate, Me.Currency)
            End If
        End If

        ' The four branches cover every Status and BankAccount combination, so myCrit is always
        ' assigned by this point.
        Return myCrit
    End Function

    ''' <summary>
    ''' An empty array adds no sort order, leaving row order to the report.
    ''' </summary>
    Public Overrides Function GetSorting() As SortProperty()
        Dim mySort() As SortProperty = {}
        Return mySort
    End Function

    ' *** From Date ***
    Public Property FromDate() As DateTime
        Get
            Return Me._FromDate
        End Get
        Set(ByVal value As DateTime)
            Me._FromDate = value
        End Set
    End Property

    ' *** To Date ***
    Public Property ToDate() As DateTime
        Get
            Return Me._ToDate
        End Get
        Set(ByVal value As DateTime)
            Me._ToDate = value
        End Set
    End Property

 
   ''' <summary>
   ''' This lookup is not bound to AvailableStatus, so it also offers statuses outside the SerialNo
   ''' filter that GetCriteria uses.
   ''' </summary>
   <LookupEditorMode(LookupEditorMode.AllItemsWithSearch)> _
    Public Property Status() As tblConfChequeStatus
        Get
            Return Me._Status
        End Get
        Set(ByVal value As tblConfChequeStatus)
            Me._Status = value
        End Set
    End Property

    <LookupEditorMode(LookupEditorMode.AllItems)> _
    Public Property Currency() As tblCurrency
        Get
            Return Me._currency
        End Get
        Set(ByVal value As tblCurrency)
            Me._currency = value
        End Set
    End Property

   ''' <summary>
   ''' Like Status, this lookup is not bound to AvailableBankAccount, so accounts with no bank are
   ''' offered as well.
   ''' </summary>
   <LookupEditorMode(LookupEditorMode.AllItems)> _
    Public Property BankAccount() As tblBankAccount
        Get
            Return Me._BankAccount
        End Get
        Set(ByVal value As tblBankAccount)
            Me._BankAccount = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the parameter screen; it only feeds the bank list in GetCriteria.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property AvailableBankAccount() As XPCollection(Of tblBankAccount)
        Get
            If Me.fAvailableBankAccount Is Nothing Then
                Me.fAvailableBankAccount = New XPCollection(Of tblBankAccount)(Me.newSession)
            End If
            ' Runs on every read, so the same criteria are reapplied each time the property is
            ' used.
            Me.RefreshAvailableBankAccount()
            Return fAvailableBankAccount
        End Get
    End Property

    Private Sub RefreshAvailableBankAccount()
        If fAvailableBankAccount IsNot Nothing Then
            ' Only bank accounts linked to a bank are listed, so the bank list built above never
            ' reads tblBank from an account without one.
            Me.fAvailableBankAccount.Criteria = CriteriaOperator.Parse("[tblBank] is not NULL")
        End If
    End Sub

    <Browsable(False)> _
    Public ReadOnly Property AvailableStatus() As XPCollection(Of tblConfChequeStatus)
        Get
            If Me.fAvailableStatus Is Nothing Then
                Me.fAvailableStatus = New XPCollection(Of tblConfChequeStatus)(Me.newSession)
            End If

            ' Created once, then refiltered on each read, like AvailableBankAccount.
            Me.RefreshAvailableStatus()
            Return fAvailableStatus
        End Get
    End Property

    Private Sub RefreshAvailableStatus()
        If fAvailableStatus IsNot Nothing Then
            ' The status list takes every status with SerialNo above -100.
            Me.fAvailableStatus.Criteria = CriteriaOperator.Parse("[SerialNo] > -100")
        End If
    End Sub
#End Region

End Class
