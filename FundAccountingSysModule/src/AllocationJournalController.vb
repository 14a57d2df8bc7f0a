' Two actions work on the current allocation journal. One runs the DynamicAllocationJournal stored
' procedure with the journal's key and the current user's key, reloads the journal, and records
' whether an obligation voucher got linked. The other shares the journal Amount among the debit
' lines of its allocation setup by percentage. It then moves any gap between the journal Amount
' and the sum of the lines onto the single largest line, so the lines add up. Both end by
' committing the view's object space, and the calculation also commits before it starts.
Imports System

Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Win
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.XtraReports.UI
Imports FundAccountingSys.[Module].Reports
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Editors

Partial Public Class AllocationJournalController
    Inherits ViewController

    Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub

    Protected Overrides Sub OnFrameAssigned()
        MyBase.OnFrameAssigned()
    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
    End Sub

    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()
    End Sub

    Protected Overrides Sub OnDeactivated()
        MyBase.OnDeactivated()
    End Sub


    ''' <summary>
    ''' The procedure runs through a session from a new object space, apart from the view's. Setting
    ''' ObligationCreated afterwards, and committing it at once as the procedure's voucher is, hides
    ''' this action, because its target criteria is "ObligationCreated =False". It is set only when
    ''' the procedure linked a voucher; for a journal with no setup saved it writes none.
    ''' </summary>
    Private Sub CreateObligationVoucher_Execute(sender As Object, e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CreateObligationVoucher.Execute
        Dim newObjectSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
        Dim TempSession As DevExpress.Xpo.Session = CType(newObjectSpace, XPObjectSpace).Session
        Dim MainObj As AllocationJournal = CType(View.CurrentObject, AllocationJournal)

        TempSession.ExecuteSproc("DynamicAllocationJournal", New OperandValue(MainObj.Oid), New OperandValue(TryCast(SecuritySystem.CurrentUser, SecuritySystemUser).Oid))
        ' The procedure writes to the database, not to the view's objects, so the journal is
        ' reloaded to see the voucher link it set before the flag is derived from it.
        View.ObjectSpace.ReloadObject(MainObj)
        MainObj.ObligationCreated = Not IsNothing(MainObj.ObligationVOucher)
        MainObj.Save()
        View.ObjectSpace.CommitChanges()

    End Sub
    Private Sub CalculateAllocation_Execute(sender As Object, e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CalculateAllocation.Execute
        ' Pending edits to the journal are saved before the lines are recomputed; the commit at
        ' the end saves the new line amounts.
        View.ObjectSpace.CommitChanges()
        Dim MainObj As AllocationJournal = CType(View.CurrentObject, AllocationJournal)
        ' A journal with no setup chosen has no debit lines to share its amount among.
        If IsNothing(MainObj.AllocationSetup) Then Exit Sub
        Dim Amount As Double
        Amount = 0
        Dim ExpensesMaxAmount As Double
        Dim ExpensesMaxRecord As AllocationJournalExpensesDebit = Nothing
        ExpensesMaxAmount = 0
        Dim ProjectMaxAmount As Double = 0
        Dim ProjectMaxRecord As AllocationJournalProjectDebit = Nothing
        ProjectMaxAmount = 0
        ' The lines belong to the setup, so each calculation overwrites the amounts on the setup's
        ' rows. Because the maximum starts at 0 and uses a strict greater-than, the first of
        ' several equal largest lines is kept, and a line of zero or less is never chosen.
        For Each Row As AllocationJournalExpensesDebit In MainObj.AllocationSetup.AllocationJournalExpensesDebits
            Row.Amount = MainObj.Amount * (Row.AllocationPrecentage / 100)
            Amount += Row.Amount
            If Row.Amount > ExpensesMaxAmount Then
                ExpensesMaxAmount = Row.Amount
                ExpensesMaxRecord = Row
            End If
        Next
        For Each Row As AllocationJournalProjectDebit In MainObj.AllocationSetup.AllocationJournalProjectDebits
            Row.Amount = MainObj.Amount * (Row.AllocationPrecentage / 100)
            Amount += Row.Amount
            If Row.Amount > ProjectMaxAmount Then
                ProjectMaxAmount = Row.Amount
                ProjectMaxRecord = Row
            End If
        Next
        ' Example: an Amount of 1000 with expense lines at 60% and 30% and a project line at 5%
        ' gives 600, 300 and 50, for a total of 950. Both maxima are non-zero and 600 > 50, so the
        ' 600 line becomes 650. The check is exact Double equality, so even a tiny floating-point
        ' gap is moved.
        If MainObj.Amount <> Amount Then
            ' On a tie between the two largest amounts, the project line takes the gap.
            If ExpensesMaxAmount <> 0 And ProjectMaxAmount <> 0 Then
                If ExpensesMaxAmount > ProjectMaxAmount Then
                    For Each Row As AllocationJournalExpensesDebit In MainObj.AllocationSetup.AllocationJournalExpensesDebits
                        If Row.Oid = ExpensesMaxRecord.Oid Then
                            Row.Amount = Row.Amount + (MainObj.Amount - Amount)
                            Exit For
                        End If
                    Next
                Else
                    For Each Row As AllocationJournalProjectDebit In MainObj.AllocationSetup.AllocationJournalProjectDebits
                        If Row.Oid = ProjectMaxRecord.Oid Then
                            Row.Amount = Row.Amount + (MainObj.Amount - Amount)
                            Exit For
                        End If
                    Next
                End If
            ElseIf ExpensesMaxAmount <> 0 Then
                For Each Row As AllocationJournalExpensesDebit In MainObj.AllocationSetup.AllocationJournalExpensesDebits
                    If Row.Oid = ExpensesMaxRecord.Oid Then
                        Row.Amount = Row.Amount + (MainObj.Amount - Amount)
                        Exit For
                    End If
                Next
            ElseIf ProjectMaxAmount <> 0 Then
                For Each Row As AllocationJournalProjectDebit In MainObj.AllocationSetup.AllocationJournalProjectDebits
                    If Row.Oid = ProjectMaxRecord.Oid Then
                        Row.Amount = Row.Amount + (MainObj.Amount - Amount)
                        Exit For
                    End If
                Next
            End If
        End If
        View.ObjectSpace.CommitChanges()
    End Sub
End Class
