' Drives a staged workflow for voucher headers inside their detail views: each voucher points to a
' stage row, and the stage actions move it forward one row at a time. On every activation
' DeactiveActions first resets Audit, Transmit and InvertVoucher under the shared key "Status",
' and CheckPermissionForActions then switches on the one action that fits the voucher's stage and
' sets View.Model.AllowEdit from the voucher's own SerialNo. UpdateStatus, Audit and Transmit run
' one advance routine: they check that the current calendar month is open for the voucher type,
' step the stage reference to the next stage row, and give the voucher a permanent number when
' that row has MakePositive. Each of these three then commits, saves the model, refreshes, and
' repeats the reset-then-enable pair so the buttons follow the new stage. InvertVoucher only flags
' the voucher with UnderInvert and commits, without recomputing the action states.
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Editors
Imports FundAccountingSys.Module
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo

''' <summary>
''' Detail-view controller shared by seven voucher header types. Every method chooses its branch by
''' comparing View.Id with a literal view id, spelled exactly as in the model, including forms such
''' as "Vocuher". For a view whose id matches no branch, all three stage actions stay off, and the
''' execute handlers only commit and refresh.
''' </summary>
Public Class BSDocStatus
    Inherits ViewController(Of DetailView)

    ''' <summary>
    ''' This constructor is used when the controller is placed in a component container.
    ''' DebuggerNonUserCode makes the debugger treat it as non-user code and step over it. The real
    ''' setup happens in the parameterless constructor called on its first line, so a breakpoint
    ''' there still catches this path.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Sub New(ByVal Container As System.ComponentModel.IContainer)
        ' MyClass.New calls this class's own parameterless constructor, so the actions are built
        ' and registered before the instance is added to the container.
        MyClass.New()

        ' Adding the controller to the container makes the container responsible for disposing it.
        Container.Add(Me)
    End Sub

    ''' <summary>
    ''' Receives the property editor for the stage reference of the voucher in view, but only from
    ''' the BSBudgetAmendmentExpensesVoucherH branch of UpdateStatus_Execute, Audit_Execute and
    ''' Transmit_Execute. It stays Nothing until one of those branches runs, and each run overwrites
    ''' the editor stored by the one before. The double TryCast leaves Nothing when the view has no
    ''' item with that id.
    ''' </summary>
    Private NAME_PROPERTY_EDITOR As PropertyEditor
    ''' <summary>
    ''' This is the parameterless constructor, also reached from the container constructor above.
    ''' InitializeComponent fills the components container, so RegisterActions(components) has to
    ''' come after it. RegisterActions adds the actions in that container to this controller, which
    ''' lets them appear in the view and raise the Execute events handled below.
    ''' </summary>
    Sub New()
        ' This call is required by the Component Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        RegisterActions(components)

    End Sub

    ''' <summary>
    ''' Shows the single stage action that fits the voucher's current stage row and sets the edit
    ''' lock. Stage SerialNo 0 enables Audit, 1 enables Transmit, and 2 shows InvertVoucher; any
    ''' other value leaves the state DeactiveActions set.
    ''' </summary>
    Private Sub CheckPermissionForActions()
        ' Each branch casts View.CurrentObject to the header type named in its view id. The id
        ' string is the only link between the view and that type.
        If (Me.View.Id = "BudgetingSystem.BSBudgetAmendmentExpensesVoucherH_DetailView") Then
            ' The assignment converts View.CurrentObject at run time. A current object of another
            ' type throws InvalidCastException here. This branch has no Nothing check, so an empty
            ' view throws on the next line when the stage reference is read.
            Dim pBSBudgetAmendmentExpensesVoucherH As BSBudgetAmendmentExpensesVoucherH = View.CurrentObject
            ' The voucher's stage reference must be set, because a voucher with no stage row
            ' throws here. Example: a voucher on the stage row with SerialNo 1 fails this test and
            ' matches the next one. It ends with Transmit enabled, while Audit keeps the False
            ' that DeactiveActions wrote.
            If pBSBudgetAmendmentExpensesVoucherH.BSConfBudgetAmendmentExpensesVoucher.SerialNo = 0 Then
                ' Only the Enabled list of Audit is written. Items under other keys, added by the
                ' framework or by other controllers, still take part, so True here makes the
                ' button clickable only if those items are also True.
                Audit.Enabled.SetItemValue("Status", True)
            ElseIf pBSBudgetAmendmentExpensesVoucherH.BSConfBudgetAmendmentExpensesVoucher.SerialNo = 1 Then
                ' Stage 1 offers Transmit only. Audit stays disabled, because DeactiveActions set
                ' it False and nothing on this path sets it back.
                Transmit.Enabled.SetItemValue("Status", True)

            ElseIf pBSBudgetAmendmentExpensesVoucherH.BSConfBudgetAmendmentExpensesVoucher.SerialNo = 2 Then
                ' InvertVoucher is switched through Active rather than Enabled, so at other stages
                ' it is hidden, while Audit and Transmit are only greyed out. This True also
                ' replaces the administrative False written in DeactiveActions, because both use
                ' the "Status" key.
                InvertVoucher.Active.SetItemValue("Status", True)
            End If
            ' Editing follows the voucher's own SerialNo, not its stage. A voucher becomes
            ' read-only once it holds a positive serial; drafts with zero or negative serials stay
            ' editable.
            If pBSBudgetAmendmentExpensesVoucherH.SerialNo > 0 Then
                ' AllowEdit is written in both directions on every activation. The value sits on
                ' the view's model node, so without the Else branch a read-only setting left by a
                ' numbered voucher would carry over to the next draft opened in the same view.
                View.Model.AllowEdit = False
            Else
                ' Example: a voucher with SerialNo -3 or 0 gets an editable view, while SerialNo 1
                ' or higher gives a read-only one. The stage the voucher stands on plays no part
                ' in this choice.
                View.Model.AllowEdit = True
            End If
        ElseIf (Me.View.Id = "BudgetingSystem.BSBudgetAmendmentRevenueVoucherH_DetailView") Then
            ' This branch applies the cast, the three-way stage test and the edit rule of the
            ' first branch to BSBudgetAmendmentRevenueVoucherH and its
            ' BSConfBudgetAmendmentRevenueVoucher stage row. A current object of another type, an
            ' empty view or a missing stage reference fails in the same way.
            Dim pBSBudgetAmendmentRevenueVoucherH As BSBudgetAmendmentRevenueVoucherH = View.CurrentObject
            If pBSBudgetAmendmentRevenueVoucherH.BSConfBudgetAmendmentRevenueVoucher.SerialNo = 0 Then
                Audit.Enabled.SetItemValue("Status", True)
            ElseIf pBSBudgetAmendmentRevenueVoucherH.BSConfBudgetAmendmentRevenueVoucher.SerialNo = 1 Then
                Transmit.Enabled.SetItemValue("Status", True)

            ElseIf pBSBudgetAmendmentRevenueVoucherH.BSConfBudgetAmendmentRevenueVoucher.SerialNo = 2 Then
                InvertVoucher.Active.SetItemValue("Status", True)
            End If
            ' The edit lock again follows only the voucher's own SerialNo, whichever stage action
            ' was switched on just above.
            If pBSBudgetAmendmentRevenueVoucherH.SerialNo > 0 Then
                View.Model.AllowEdit = False
            Else
                View.Model.AllowEdit = True
            End If

        ElseIf (Me.View.Id = "BudgetingSystem.BSCollectionsVoucherH_DetailView") Then
            ' Collections vouchers use the same rule, read from the BSConfCollectionsVoucher stage
            ' reference. The cast and the unchecked reads behave as in the first branch.
            Dim pBSCollectionsVoucherH As BSCollectionsVoucherH = View.CurrentObject
            If pBSCollectionsVoucherH.BSConfCollectionsVoucher.SerialNo = 0 Then
                Audit.Enabled.SetItemValue("Status", True)
            ElseIf pBSCollectionsVoucherH.BSConfCollectionsVoucher.SerialNo = 1 Then
                Transmit.Enabled.SetItemValue("Status", True)

            ElseIf pBSCollectionsVoucherH.BSConfCollectionsVoucher.SerialNo = 2 Then
                InvertVoucher.Active.SetItemValue("Status", True)
            End If

            ' A collections voucher becomes read-only as soon as one of the stage handlers has
            ' given it a positive serial.
            If pBSCollectionsVoucherH.SerialNo > 0 Then
                View.Model.AllowEdit = False
            Else
                View.Model.AllowEdit = True
            End If
        ElseIf (Me.View.Id = "BudgetingSystem.BSExpensesVocuherH_DetailView") Then
            ' The view id and both type names in this branch use the spelling Vocuher. A model
            ' view id spelled any other way matches no branch, and the view opens with every stage
            ' action left as DeactiveActions set it.
            Dim pBSExpensesVocuherH As BSExpensesVocuherH = View.CurrentObject
            If pBSExpensesVocuherH.BSConfExpensesVocuher.SerialNo = 0 Then
                Audit.Enabled.SetItemValue("Status", True)
            ElseIf pBSExpensesVocuherH.BSConfExpensesVocuher.SerialNo = 1 Then
                Transmit.Enabled.SetItemValue("Status", True)

            ElseIf pBSExpensesVocuherH.BSConfExpensesVocuher.SerialNo = 2 Then
                InvertVoucher.Active.SetItemValue("Status", True)
            End If
            If pBSExpensesVocuherH.SerialNo > 0 Then
                View.Model.AllowEdit = False
            Else
                View.Model.AllowEdit = True
            End If
        ElseIf (Me.View.Id = "BudgetingSystem.BSJournalVocuherDocH_DetailView") Then

            ' Journal vouchers follow the same stage test through BSConfJournalVocuherDoc, with no
            ' Nothing check on the current object.
            Dim pBSJournalVocuherDocH As BSJournalVocuherDocH = View.CurrentObject
            If pBSJournalVocuherDocH.BSConfJournalVocuherDoc.SerialNo = 0 Then
                Audit.Enabled.SetItemValue("Status", True)
            ElseIf pBSJournalVocuherDocH.BSConfJournalVocuherDoc.SerialNo = 1 Then
                Transmit.Enabled.SetItemValue("Status", True)
            ElseIf pBSJournalVocuherDocH.BSConfJournalVocuherDoc.SerialNo = 2 Then
                InvertVoucher.Active.SetItemValue("Status", True)
            End If
            ' A positive SerialNo here comes from a stage handler's MakePositive step, and from
            ' then on the journal voucher is read-only on every reopening.
            If pBSJournalVocuherDocH.SerialNo > 0 Then
                View.Model.AllowEdit = False
            Else
                View.Model.AllowEdit = True
            End If

        ElseIf (Me.View.Id = "BudgetingSystem.BSRepaymentsVocuherH_DetailView") Then
            ' CurrentObject is converted just as in the other branches. This branch alone then
            ' tests the result for Nothing before it reads the stage.
            Dim pBSRepaymentsVocuherH As BSRepaymentsVocuherH = View.CurrentObject
            ' With no current object, no stage action is switched on. Audit, Transmit and
            ' InvertVoucher all keep the off state that DeactiveActions gave them.
            If Not pBSRepaymentsVocuherH Is Nothing Then

                If pBSRepaymentsVocuherH.BSConfRepaymentsVocuher.SerialNo = 0 Then
                    Audit.Enabled.SetItemValue("Status", True)
                ElseIf pBSRepaymentsVocuherH.BSConfRepaymentsVocuher.SerialNo = 1 Then
                    Transmit.Enabled.SetItemValue("Status", True)

                ElseIf pBSRepaymentsVocuherH.BSConfRepaymentsVocuher.SerialNo = 2 Then
                    InvertVoucher.Active.SetItemValue("Status", True)
                End If
            End If

            ' AndAlso short-circuits, so SerialNo is read only when a voucher is present. An empty
            ' view falls to the Else branch and is made editable.
            If Not pBSRepaymentsVocuherH Is Nothing AndAlso pBSRepaymentsVocuherH.SerialNo > 0 Then
                View.Model.AllowEdit = False
            Else
                View.Model.AllowEdit = True
            End If
        ElseIf (Me.View.Id = "BudgetingSystem.BSRevenuesVoucherH_DetailView") Then
            ' Revenues vouchers take the stage from BSConfRevenuesVoucher. As in most branches, an
            ' empty view throws on the next line.
            Dim pBSRevenuesVoucherH As BSRevenuesVoucherH = View.CurrentObject
            If pBSRevenuesVoucherH.BSConfRevenuesVoucher.SerialNo = 0 Then
                Audit.Enabled.SetItemValue("Status", True)
            ElseIf pBSRevenuesVoucherH.BSConfRevenuesVoucher.SerialNo = 1 Then
                Transmit.Enabled.SetItemValue("Status", True)

            ElseIf pBSRevenuesVoucherH.BSConfRevenuesVoucher.SerialNo = 2 Then
                InvertVoucher.Active.SetItemValue("Status", True)
            End If
            ' A revenues voucher is locked by the same SerialNo > 0 rule that the stage handlers
            ' apply right after they assign a serial.
            If pBSRevenuesVoucherH.SerialNo > 0 Then
                View.Model.AllowEdit = False
            Else
                View.Model.AllowEdit = True
            End If
        End If
        ' AllowEdit is set on the view's model node. LoadModel re-reads that node so the
        ' already-built view applies the new setting, and Refresh redraws the view with it.
        View.Refresh()
        View.LoadModel()
    End Sub

    ''' <summary>
    ''' Resets the three stage actions before CheckPermissionForActions switches one on. Enabled and
    ''' Active are keyed lists, and every call in this controller uses the key "Status". Each later
    ''' SetItemValue with that key therefore replaces the earlier value instead of adding another
    ''' condition.
    ''' </summary>
    Private Sub DeactiveActions()
        ' The current user must be a SecuritySystemUser of the security strategy; any other user
        ' type fails this assignment.
        Dim _currentUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser = SecuritySystem.CurrentUser
        ' SecuritySystem.CurrentUser is read once before the loop, so Roles throws if no user is
        ' logged on. Every role of the user is visited, but the three writes are identical each
        ' time. Two administrative roles therefore give the same result as one.
        For Each role As DevExpress.ExpressApp.Security.Strategy.SecuritySystemRole In _currentUser.Roles
            ' One administrative role is enough to hide Audit and Transmit.
            ' CheckPermissionForActions writes only their Enabled list, so for such users they
            ' stay hidden at every stage. InvertVoucher is written through Active there, so a
            ' stage-2 voucher shows it again even for these users.
            If role.IsAdministrative Then
                Audit.Active.SetItemValue("Status", False)
                Transmit.Active.SetItemValue("Status", False)
                InvertVoucher.Active.SetItemValue("Status", False)


            End If
        Next
        ' Runs for every user, whatever the roles. InvertVoucher starts hidden and Audit and
        ' Transmit start disabled, so a voucher whose stage SerialNo is not 0, 1 or 2 offers none
        ' of them.
        InvertVoucher.Active.SetItemValue("Status", False)
        ' These two lines write the Enabled lists, while the role loop above wrote the Active
        ' lists of the same actions. The lists are separate, so for an administrative user the
        ' hide and the disable both hold at once, and neither write cancels the other.
        Audit.Enabled.SetItemValue("Status", False)
        Transmit.Enabled.SetItemValue("Status", False)
    End Sub

    ''' <summary>
    ''' Runs on every activation for a detail view, so action states and the edit lock are
    ''' recomputed for each voucher that is opened.
    ''' </summary>
    Protected Overrides Sub OnActivated()
        ' The base activation runs first. The controller is typed for DetailView, so the framework
        ' activates it only for detail views, and View can be treated as one from here on.
        MyBase.OnActivated()
        ' The reset must run first, because CheckPermissionForActions only switches actions on.
        ' Without the reset, actions would keep whatever state they had before this activation.
        DeactiveActions()
        ' For a view id outside the seven, this call switches no action on but still refreshes the
        ' view and reloads its model.
        CheckPermissionForActions()
    End Sub

    ''' <summary>
    ''' Moves the voucher in view to its next stage. When that stage has MakePositive set, it also
    ''' gives the voucher its permanent serial number. Audit_Execute and Transmit_Execute repeat
    ''' these steps line for line, so a change to a branch here must be copied to the same branch in
    ''' both.
    ''' </summary>
    Private Sub UpdateStatus_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles UpdateStatus.Execute
        ' In Visual Basic, ID and Id name the same property, so the mixed spellings across
        ' branches make no difference. The branches and their order match those in
        ' CheckPermissionForActions and InvertVoucher_Execute.
        If (Me.View.ID = "BudgetingSystem.BSBudgetAmendmentExpensesVoucherH_DetailView") Then
            ' The open/closed check uses only the calendar month of the machine clock (Now.Month,
            ' 1 to 12), not the voucher date or the year. A row with that MonthOrder must exist:
            ' FindObject returns Nothing otherwise, and reading the flag throws. The flag column
            ' read for each voucher type does not follow the voucher's name (this branch reads
            ' ObligationVoucher). Check the branch, not the name, when opening or closing a month
            ' for a type. All three handlers must read the same column for the same type.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).ObligationVoucher
            ' Example: on any day in March the row with MonthOrder 3 is read. If its
            ' ObligationVoucher flag is False, this voucher is not advanced, whatever date the
            ' voucher itself carries.
            If Enabled Then
                ' The first header variable receives the type's highest-numbered stored voucher,
                ' and the H1 variable receives the voucher in view. The Repayments branch below
                ' swaps these roles.
                Dim pBSConfBudgetAmendmentExpensesVoucher As BSConfBudgetAmendmentExpensesVoucher
                Dim pBSBudgetAmendmentExpensesVoucherH, pBSBudgetAmendmentExpensesVoucherH1 As BSBudgetAmendmentExpensesVoucherH

                ' Matches the object whose SerialNo equals the largest SerialNo stored for the
                ' whole type, so numbering continues across every month and year. The second
                ' criterion does the same for the stage table and finds its last stage.
                Dim criteriaBSBudgetAmendmentExpensesVoucherH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSBudgetAmendmentExpensesVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                ' JoinOperand takes the persistent class name as a string. That string must match
                ' the class name exactly, because the compiler does not check it when the class is
                ' renamed.
                Dim criteriaBSConfBudgetAmendmentExpensesVoucher As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfBudgetAmendmentExpensesVoucher", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                ' MaxSerialNo is an Integer. It is widened to Long when it is compared with
                ' InitialCounter below.
                Dim MaxSerialNo As Integer = 0
                ' Both results are used below without a check, so at least one stored voucher of
                ' this type and at least one stage row must exist. If several objects share the
                ' maximum, FindObject returns one of them; the SerialNo read from it is the same
                ' either way.
                pBSBudgetAmendmentExpensesVoucherH = ObjectSpace.FindObject(GetType(BSBudgetAmendmentExpensesVoucherH), criteriaBSBudgetAmendmentExpensesVoucherH)
                ' Example: with stage rows 0, 1 and 2, this returns row 2. A voucher already on
                ' row 2 is not moved. If no row from its current stage up to row 2 carries
                ' MakePositive, the voucher reaches row 2 still unnumbered and editable.
                pBSConfBudgetAmendmentExpensesVoucher = ObjectSpace.FindObject(GetType(BSConfBudgetAmendmentExpensesVoucher), criteriaBSConfBudgetAmendmentExpensesVoucher)

                ' The voucher in view is read only after the two lookups. Its own SerialNo decides
                ' next whether anything happens at all.
                pBSBudgetAmendmentExpensesVoucherH1 = View.CurrentObject
                ' The first TryCast succeeds for a detail view, since a detail view is a
                ' CompositeView. The second gives Nothing when FindItem finds no item with that id
                ' or the item is not a PropertyEditor.
                NAME_PROPERTY_EDITOR = TryCast(TryCast(View, CompositeView).FindItem("BSConfBudgetAmendmentExpensesVoucher"), DevExpress.ExpressApp.Editors.PropertyEditor)

                If pBSBudgetAmendmentExpensesVoucherH1.SerialNo > 0 Then
                    ' A voucher that already holds a positive serial is left alone. Exit Sub also
                    ' skips the commit, SaveModel and refresh at the end of the handler. Once a
                    ' serial is assigned, UpdateStatus, Audit and Transmit cannot move the voucher
                    ' to a later stage.
                    Exit Sub
                End If
                ' Only a positive maximum counts. If every stored voucher is still a draft with
                ' zero or negative SerialNo, MaxSerialNo stays 0 and InitialCounter decides the
                ' first number.
                If pBSBudgetAmendmentExpensesVoucherH.SerialNo > 0 Then
                    ' Example: stored serials 15, 16 and 17 next to drafts at -1 give MaxSerialNo
                    ' 17. A store holding only drafts at 0 and -2 leaves MaxSerialNo at 0.
                    MaxSerialNo = pBSBudgetAmendmentExpensesVoucherH.SerialNo
                End If
                ' A voucher already on the last stage (the stage row with the highest SerialNo) is
                ' neither advanced nor numbered; the handler only reaches the commit.
                If pBSConfBudgetAmendmentExpensesVoucher.SerialNo <> pBSBudgetAmendmentExpensesVoucherH1.BSConfBudgetAmendmentExpensesVoucher.SerialNo Then
                    ' Moves the voucher exactly one stage forward by looking up the stage row
                    ' whose SerialNo is the current one plus 1. Stage SerialNo values must
                    ' therefore be consecutive. With a gap, the lookup returns Nothing, the stage
                    ' reference is set to Nothing, and reading MakePositive on the next line
                    ' throws.
                    pBSBudgetAmendmentExpensesVoucherH1.BSConfBudgetAmendmentExpensesVoucher = ObjectSpace.FindObject(Of BSConfBudgetAmendmentExpensesVoucher)(New BinaryOperator("SerialNo", (pBSBudgetAmendmentExpensesVoucherH1.BSConfBudgetAmendmentExpensesVoucher.SerialNo + 1)))
                    ' Only a stage flagged MakePositive replaces the draft number. Other stages
                    ' change just the stage reference and leave SerialNo and the edit lock as they
                    ' were.
                    If pBSBudgetAmendmentExpensesVoucherH1.BSConfBudgetAmendmentExpensesVoucher.MakePositive Then
                        ' PreviousSerialNo keeps the draft number from before the overwrite, so
                        ' the voucher still carries it after the permanent serial is set.
                        pBSBudgetAmendmentExpensesVoucherH1.PreviousSerialNo = pBSBudgetAmendmentExpensesVoucherH1.SerialNo

                        ' Example trace for this type: stage rows 0, 1 and 2, with MakePositive
                        ' only on row 1. A draft at -4 on stage 0 moves to stage 1,
                        ' PreviousSerialNo becomes -4, and SerialNo is then taken from MaxSerialNo
                        ' or InitialCounter below.
                        Dim pTblCounter As tblCounter
                        ' Each voucher type reads its own tblCounter row, chosen by the literal in
                        ' this criterion. The matching branches of Audit_Execute and
                        ' Transmit_Execute use the same literal, and all three must stay
                        ' identical. The row must exist, because InitialCounter is read without a
                        ' check.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 2))
                        ' InitialCounter acts as a floor for this type's numbering. It is read
                        ' fresh on every numbering step, so raising it in the counter row changes
                        ' the very next number assigned.
                        Dim InitialCounter As Long = pTblCounter.InitialCounter
                        ' The new serial is the larger of "highest existing serial plus one" and
                        ' InitialCounter. With InitialCounter 1000: a highest serial of 1000 gives
                        ' 1001, a highest serial of 740 gives 1000, and drafts only (MaxSerialNo
                        ' 0) give 1000. With InitialCounter 0 and no positive serials, 0 >= 0
                        ' holds and the first serial is 1.
                        If MaxSerialNo >= InitialCounter Then
                            ' MaxSerialNo + 1 is evaluated as an Integer, so the highest stored
                            ' serial must stay below Integer.MaxValue for this addition to
                            ' succeed.
                            pBSBudgetAmendmentExpensesVoucherH1.SerialNo = (MaxSerialNo + 1)

                        Else
                            ' This line is reached only when InitialCounter is greater than every
                            ' stored serial. The first voucher numbered after the floor is raised
                            ' therefore gets exactly the floor value, and later ones continue from
                            ' it.
                            pBSBudgetAmendmentExpensesVoucherH1.SerialNo = InitialCounter
                        End If
                        ' Locks the view at once. This matches the SerialNo > 0 rule that
                        ' CheckPermissionForActions applies whenever the voucher is opened again.
                        View.Model.AllowEdit = False
                    End If

                End If
            Else
                ' Closed month: the voucher is not changed here. The commit at the end of the
                ' handler still runs for anything else pending in this object space.
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If

        ElseIf (Me.View.ID = "BudgetingSystem.BSBudgetAmendmentRevenueVoucherH_DetailView") Then
            ' This is the same advance as the first branch, for BSBudgetAmendmentRevenueVoucherH.
            ' This type's open-month flag is the SalesInvoice column of the month row.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).SalesInvoice
            If Enabled Then
                Dim pBSConfBudgetAmendmentRevenueVoucher As BSConfBudgetAmendmentRevenueVoucher
                Dim pBSBudgetAmendmentRevenueVoucherH, pBSBudgetAmendmentRevenueVoucherH1 As BSBudgetAmendmentRevenueVoucherH

                ' This finds the highest SerialNo among all stored
                ' BSBudgetAmendmentRevenueVoucherH objects. At least one must exist, because its
                ' SerialNo is read below without a check.
                Dim criteriaBSBudgetAmendmentRevenueVoucherH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSBudgetAmendmentRevenueVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfBudgetAmendmentRevenueVoucher As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfBudgetAmendmentRevenueVoucher", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                pBSBudgetAmendmentRevenueVoucherH = ObjectSpace.FindObject(GetType(BSBudgetAmendmentRevenueVoucherH), criteriaBSBudgetAmendmentRevenueVoucherH)
                ' This finds the last stage row of this type. The advance below stops once the
                ' voucher stands on it.
                pBSConfBudgetAmendmentRevenueVoucher = ObjectSpace.FindObject(GetType(BSConfBudgetAmendmentRevenueVoucher), criteriaBSConfBudgetAmendmentRevenueVoucher)

                pBSBudgetAmendmentRevenueVoucherH1 = View.CurrentObject

                ' A voucher that already has a number leaves here without a stage change, a commit
                ' or a refresh of the action states.
                If pBSBudgetAmendmentRevenueVoucherH1.SerialNo > 0 Then
                    Exit Sub
                End If
                If pBSBudgetAmendmentRevenueVoucherH.SerialNo > 0 Then
                    MaxSerialNo = pBSBudgetAmendmentRevenueVoucherH.SerialNo
                End If
                If pBSConfBudgetAmendmentRevenueVoucher.SerialNo <> pBSBudgetAmendmentRevenueVoucherH1.BSConfBudgetAmendmentRevenueVoucher.SerialNo Then
                    ' The target is the stage row whose SerialNo is one above the voucher's
                    ' current stage. A gap in the stage numbering leaves the reference Nothing,
                    ' and the MakePositive read on the next line throws.
                    pBSBudgetAmendmentRevenueVoucherH1.BSConfBudgetAmendmentRevenueVoucher = ObjectSpace.FindObject(Of BSConfBudgetAmendmentRevenueVoucher)(New BinaryOperator("SerialNo", (pBSBudgetAmendmentRevenueVoucherH1.BSConfBudgetAmendmentRevenueVoucher.SerialNo + 1)))
                    If pBSBudgetAmendmentRevenueVoucherH1.BSConfBudgetAmendmentRevenueVoucher.MakePositive Then
                        pBSBudgetAmendmentRevenueVoucherH1.PreviousSerialNo = pBSBudgetAmendmentRevenueVoucherH1.SerialNo

                        Dim pTblCounter As tblCounter
                        ' This type uses the tblCounter row whose SerialNo is 9. The Audit and
                        ' Transmit branches for this type use the same literal.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 9))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter



                        ' Example: MaxSerialNo 12 with InitialCounter 9 gives 13, while
                        ' MaxSerialNo 0 with InitialCounter 9 gives 9.
                        If MaxSerialNo >= InitialCounter Then
                            pBSBudgetAmendmentRevenueVoucherH1.SerialNo = (MaxSerialNo + 1)
                        Else
                            pBSBudgetAmendmentRevenueVoucherH1.SerialNo = InitialCounter
                        End If
                        ' Editing is locked straight away. SaveModel at the end of the handler
                        ' writes the locked state back to the model node.
                        View.Model.AllowEdit = False
                    End If

                End If
            Else
                ' MsgBox blocks until the user closes it. The commit, refresh and action
                ' recomputation at the end of the handler run after that.
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If
        ElseIf (Me.View.ID = "BudgetingSystem.BSCollectionsVoucherH_DetailView") Then
            ' Collections vouchers check the ReceiptVoucher column of the current month's row.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).ReceiptVoucher
            If Enabled Then
                Dim pBSConfCollectionsVoucher As BSConfCollectionsVoucher
                Dim pBSCollectionsVoucherH, pBSCollectionsVoucherH1 As BSCollectionsVoucherH

                Dim criteriaBSCollectionsVoucherH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSCollectionsVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfCollectionsVoucher As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfCollectionsVoucher", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                ' This gets the highest-numbered stored collections voucher. At least one must
                ' exist, because its SerialNo is read without a check.
                pBSCollectionsVoucherH = ObjectSpace.FindObject(GetType(BSCollectionsVoucherH), criteriaBSCollectionsVoucherH)
                pBSConfCollectionsVoucher = ObjectSpace.FindObject(GetType(BSConfCollectionsVoucher), criteriaBSConfCollectionsVoucher)

                pBSCollectionsVoucherH1 = View.CurrentObject

                ' A numbered collections voucher is left untouched, and the handler ends here.
                If pBSCollectionsVoucherH1.SerialNo > 0 Then
                    Exit Sub
                End If
                If pBSCollectionsVoucherH.SerialNo > 0 Then
                    MaxSerialNo = pBSCollectionsVoucherH.SerialNo
                End If
                If pBSConfCollectionsVoucher.SerialNo <> pBSCollectionsVoucherH1.BSConfCollectionsVoucher.SerialNo Then
                    ' The voucher moves exactly one stage row forward. Stage SerialNo values must
                    ' be consecutive for this lookup to find a row.
                    pBSCollectionsVoucherH1.BSConfCollectionsVoucher = ObjectSpace.FindObject(Of BSConfCollectionsVoucher)(New BinaryOperator("SerialNo", (pBSCollectionsVoucherH1.BSConfCollectionsVoucher.SerialNo + 1)))
                    If pBSCollectionsVoucherH1.BSConfCollectionsVoucher.MakePositive Then
                        pBSCollectionsVoucherH1.PreviousSerialNo = pBSCollectionsVoucherH1.SerialNo
                        Dim pTblCounter As tblCounter
                        ' Collections vouchers draw their floor from the tblCounter row with
                        ' SerialNo 3, the same row used in Audit_Execute and Transmit_Execute.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 3))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter
                        If MaxSerialNo >= InitialCounter Then
                            pBSCollectionsVoucherH1.SerialNo = (MaxSerialNo + 1)

                        Else
                            pBSCollectionsVoucherH1.SerialNo = InitialCounter
                        End If
                        ' The lock is set at once, matching what CheckPermissionForActions applies
                        ' when the voucher is opened again.
                        View.Model.AllowEdit = False
                    End If

                End If
            Else
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If
        ElseIf (Me.View.Id = "BudgetingSystem.BSExpensesVocuherH_DetailView") Then
            ' Expenses vouchers check the PaymentVoucher column of the current month's row.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).PaymentVoucher
            If Enabled Then
                Dim pBSConfExpensesVocuher As BSConfExpensesVocuher
                Dim pBSExpensesVocuherH, pBSExpensesVocuherH1 As BSExpensesVocuherH

                Dim criteriaBSExpensesVocuherH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSExpensesVocuherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfExpensesVocuher As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfExpensesVocuher", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                ' This gets the highest-numbered stored expenses voucher. Its SerialNo feeds
                ' MaxSerialNo only when it is positive.
                pBSExpensesVocuherH = ObjectSpace.FindObject(GetType(BSExpensesVocuherH), criteriaBSExpensesVocuherH)
                pBSConfExpensesVocuher = ObjectSpace.FindObject(GetType(BSConfExpensesVocuher), criteriaBSConfExpensesVocuher)

                pBSExpensesVocuherH1 = View.CurrentObject

                ' An expenses voucher that already has a number ends the handler here.
                If pBSExpensesVocuherH1.SerialNo > 0 Then
                    Exit Sub
                End If
                If pBSExpensesVocuherH.SerialNo > 0 Then
                    MaxSerialNo = pBSExpensesVocuherH.SerialNo
                End If
                If pBSConfExpensesVocuher.SerialNo <> pBSExpensesVocuherH1.BSConfExpensesVocuher.SerialNo Then
                    ' The voucher moves one stage row forward. A gap in stage SerialNo values
                    ' leaves Nothing, and the next line throws.
                    pBSExpensesVocuherH1.BSConfExpensesVocuher = ObjectSpace.FindObject(Of BSConfExpensesVocuher)(New BinaryOperator("SerialNo", (pBSExpensesVocuherH1.BSConfExpensesVocuher.SerialNo + 1)))
                    If pBSExpensesVocuherH1.BSConfExpensesVocuher.MakePositive Then
                        pBSExpensesVocuherH1.PreviousSerialNo = pBSExpensesVocuherH1.SerialNo
                        Dim pTblCounter As tblCounter
                        ' Expenses vouchers use the tblCounter row with SerialNo 4 for their
                        ' numbering floor.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 4))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter

                        If MaxSerialNo >= InitialCounter Then
                            pBSExpensesVocuherH1.SerialNo = (MaxSerialNo + 1)

                        Else
                            pBSExpensesVocuherH1.SerialNo = InitialCounter
                        End If
                        View.Model.AllowEdit = False
                    End If

                End If
            Else
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If

        ElseIf (Me.View.Id = "BudgetingSystem.BSJournalVocuherDocH_DetailView") Then
            ' Journal vouchers check the LoadingVoucher column of the current month's row.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).LoadingVoucher
            If Enabled Then
                Dim pBSConfJournalVocuherDoc As BSConfJournalVocuherDoc
                Dim pBSJournalVocuherDocH, pBSJournalVocuherDocH1 As BSJournalVocuherDocH

                Dim criteriaBSJournalVocuherDocH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSJournalVocuherDocH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfJournalVocuherDoc As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfJournalVocuherDoc", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                ' This gets the highest-numbered stored journal voucher, which sets the base for
                ' the next number.
                pBSJournalVocuherDocH = ObjectSpace.FindObject(GetType(BSJournalVocuherDocH), criteriaBSJournalVocuherDocH)
                pBSConfJournalVocuherDoc = ObjectSpace.FindObject(GetType(BSConfJournalVocuherDoc), criteriaBSConfJournalVocuherDoc)

                pBSJournalVocuherDocH1 = View.CurrentObject

                ' A journal voucher that already has a number ends the handler here.
                If pBSJournalVocuherDocH1.SerialNo > 0 Then
                    Exit Sub
                End If
                If pBSJournalVocuherDocH.SerialNo > 0 Then
                    MaxSerialNo = pBSJournalVocuherDocH.SerialNo
                End If
                If pBSConfJournalVocuherDoc.SerialNo <> pBSJournalVocuherDocH1.BSConfJournalVocuherDoc.SerialNo Then
                    ' The voucher moves one stage row forward, so stage SerialNo values for this
                    ' type must be consecutive.
                    pBSJournalVocuherDocH1.BSConfJournalVocuherDoc = ObjectSpace.FindObject(Of BSConfJournalVocuherDoc)(New BinaryOperator("SerialNo", (pBSJournalVocuherDocH1.BSConfJournalVocuherDoc.SerialNo + 1)))
                    If pBSJournalVocuherDocH1.BSConfJournalVocuherDoc.MakePositive Then
                        pBSJournalVocuherDocH1.PreviousSerialNo = pBSJournalVocuherDocH1.SerialNo
                        Dim pTblCounter As tblCounter
                        ' Journal vouchers use the tblCounter row with SerialNo 8 for their
                        ' numbering floor.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 8))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter
                        If MaxSerialNo >= InitialCounter Then
                            pBSJournalVocuherDocH1.SerialNo = (MaxSerialNo + 1)

                        Else
                            pBSJournalVocuherDocH1.SerialNo = InitialCounter
                        End If
                        View.Model.AllowEdit = False
                    End If

                End If
            Else
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If
        ElseIf (Me.View.Id = "BudgetingSystem.BSRepaymentsVocuherH_DetailView") Then
            ' Repayments vouchers check the JournalVoucher column of the current month's row.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).JournalVoucher
            If Enabled Then
                ' In this branch the names are reversed compared with the other branches.
                ' pBSRepaymentsVocuherH is the voucher in view, and pBSRepaymentsVocuherH1
                ' receives the highest-numbered stored voucher.
                Dim pBSRepaymentsVocuherH As BSRepaymentsVocuherH = View.CurrentObject
                ' This holds the last stage row of the repayments type, found by the second
                ' criterion below.
                Dim pBSConfRepaymentsVocuher As BSConfRepaymentsVocuher
                Dim pBSRepaymentsVocuherH1 As BSRepaymentsVocuherH

                Dim criteriaBSRepaymentsVocuherH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSRepaymentsVocuherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfRepaymentsVocuher As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfRepaymentsVocuher", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                ' Here the highest-numbered stored voucher goes into the H1 variable, not into H
                ' as in the other branches.
                pBSRepaymentsVocuherH1 = ObjectSpace.FindObject(GetType(BSRepaymentsVocuherH), criteriaBSRepaymentsVocuherH)
                pBSConfRepaymentsVocuher = ObjectSpace.FindObject(GetType(BSConfRepaymentsVocuher), criteriaBSConfRepaymentsVocuher)

                ' The early exit tests the voucher in view, which in this branch is the H
                ' variable.
                If pBSRepaymentsVocuherH.SerialNo > 0 Then
                    Exit Sub
                End If
                ' MaxSerialNo takes the highest stored repayments serial only when it is positive,
                ' and otherwise stays 0.
                If pBSRepaymentsVocuherH1.SerialNo > 0 Then
                    MaxSerialNo = pBSRepaymentsVocuherH1.SerialNo
                End If
                If pBSConfRepaymentsVocuher.SerialNo <> pBSRepaymentsVocuherH.BSConfRepaymentsVocuher.SerialNo Then
                    ' The voucher in view moves one stage row forward. A gap in stage SerialNo
                    ' values leaves Nothing, and the next line throws.
                    pBSRepaymentsVocuherH.BSConfRepaymentsVocuher = ObjectSpace.FindObject(Of BSConfRepaymentsVocuher)(New BinaryOperator("SerialNo", (pBSRepaymentsVocuherH.BSConfRepaymentsVocuher.SerialNo + 1)))
                    If pBSRepaymentsVocuherH.BSConfRepaymentsVocuher.MakePositive Then
                        pBSRepaymentsVocuherH.PreviousSerialNo = pBSRepaymentsVocuherH.SerialNo
                        Dim pTblCounter As tblCounter
                        ' Repayments vouchers use the tblCounter row with SerialNo 1 for their
                        ' numbering floor.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 1))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter
                        If MaxSerialNo >= InitialCounter Then
                            pBSRepaymentsVocuherH.SerialNo = (MaxSerialNo + 1)

                        Else
                            pBSRepaymentsVocuherH.SerialNo = InitialCounter
                        End If
                        ' The lock is applied to the voucher in view, the H variable of this
                        ' branch.
                        View.Model.AllowEdit = False
                    End If

                End If
            Else
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If

        ElseIf (Me.View.Id = "BudgetingSystem.BSRevenuesVoucherH_DetailView") Then
            ' Revenues vouchers check the DebitNote column of the current month's row.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).DebitNote
            If Enabled Then
                Dim pBSConfRevenuesVoucher As BSConfRevenuesVoucher
                Dim pBSRevenuesVoucherH, pBSRevenuesVoucherH1 As BSRevenuesVoucherH

                Dim criteriaBSRevenuesVoucherH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSRevenuesVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfRevenuesVoucher As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfRevenuesVoucher", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                ' This gets the highest-numbered stored revenues voucher. At least one must exist
                ' for the SerialNo read below to succeed.
                pBSRevenuesVoucherH = ObjectSpace.FindObject(GetType(BSRevenuesVoucherH), criteriaBSRevenuesVoucherH)
                pBSConfRevenuesVoucher = ObjectSpace.FindObject(GetType(BSConfRevenuesVoucher), criteriaBSConfRevenuesVoucher)

                pBSRevenuesVoucherH1 = View.CurrentObject

                ' A revenues voucher that already has a number ends the handler here.
                If pBSRevenuesVoucherH1.SerialNo > 0 Then
                    Exit Sub
                End If
                If pBSRevenuesVoucherH.SerialNo > 0 Then
                    MaxSerialNo = pBSRevenuesVoucherH.SerialNo
                End If
                If pBSConfRevenuesVoucher.SerialNo <> pBSRevenuesVoucherH1.BSConfRevenuesVoucher.SerialNo Then
                    ' The voucher moves one stage row forward, so stage SerialNo values for this
                    ' type must be consecutive.
                    pBSRevenuesVoucherH1.BSConfRevenuesVoucher = ObjectSpace.FindObject(Of BSConfRevenuesVoucher)(New BinaryOperator("SerialNo", (pBSRevenuesVoucherH1.BSConfRevenuesVoucher.SerialNo + 1)))
                    If pBSRevenuesVoucherH1.BSConfRevenuesVoucher.MakePositive Then
                        pBSRevenuesVoucherH = ObjectSpace.FindObject(GetType(BSRevenuesVoucherH), criteriaBSRevenuesVoucherH)
                        pBSRevenuesVoucherH1.PreviousSerialNo = pBSRevenuesVoucherH1.SerialNo
                        Dim pTblCounter As tblCounter
                        ' Revenues vouchers use the tblCounter row with SerialNo 6 for their
                        ' numbering floor.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 6))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter
                        If MaxSerialNo >= InitialCounter Then
                            pBSRevenuesVoucherH1.SerialNo = (MaxSerialNo + 1)

                        Else
                            pBSRevenuesVoucherH1.SerialNo = InitialCounter
                        End If
                        View.Model.AllowEdit = False

                    End If

                End If
            Else
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If

        End If
        ' Runs for every branch that did not leave through Exit Sub, including the closed-month
        ' message case. CommitChanges stores the new stage, PreviousSerialNo and SerialNo
        ' together. SaveModel writes the view state, including AllowEdit, back to the model.
        ' ObjectSpace.Refresh then reloads objects so the view shows what was committed.
        Me.View.ObjectSpace.CommitChanges()
        Me.View.SaveModel()
        ObjectSpace.Refresh()
        ' Example: a voucher moved from stage 0 to 1 comes out of this pair with Audit disabled
        ' and Transmit enabled. One moved onto stage 2 shows InvertVoucher instead.
        DeactiveActions()
        ' This call also reapplies the SerialNo > 0 edit rule, reloads the view model and
        ' refreshes the view, so a newly numbered voucher shows as read-only.
        CheckPermissionForActions()
    End Sub
    ''' <summary>
    ''' Same steps as UpdateStatus_Execute. It advances the voucher one stage from wherever it
    ''' stands rather than setting a stage of its own. CheckPermissionForActions enables it only
    ''' while the stage SerialNo is 0, so it normally moves the voucher from stage 0 to 1.
    ''' </summary>
    Private Sub Audit_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles Audit.Execute
        ' This handler has the same seven branches, in the same order and with the same per-type
        ' month flag and counter row, as UpdateStatus_Execute.
        If (Me.View.ID = "BudgetingSystem.BSBudgetAmendmentExpensesVoucherH_DetailView") Then
            ' It reads the ObligationVoucher flag, the same column that UpdateStatus_Execute reads
            ' for this type.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).ObligationVoucher
            If Enabled Then
                Dim pBSConfBudgetAmendmentExpensesVoucher As BSConfBudgetAmendmentExpensesVoucher
                Dim pBSBudgetAmendmentExpensesVoucherH, pBSBudgetAmendmentExpensesVoucherH1 As BSBudgetAmendmentExpensesVoucherH

                Dim criteriaBSBudgetAmendmentExpensesVoucherH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSBudgetAmendmentExpensesVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfBudgetAmendmentExpensesVoucher As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfBudgetAmendmentExpensesVoucher", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                ' This gets the highest-numbered stored voucher of this type, the base for any
                ' number assigned below.
                pBSBudgetAmendmentExpensesVoucherH = ObjectSpace.FindObject(GetType(BSBudgetAmendmentExpensesVoucherH), criteriaBSBudgetAmendmentExpensesVoucherH)
                ' This gets the last stage row of this type. Audit does not advance a voucher past
                ' it.
                pBSConfBudgetAmendmentExpensesVoucher = ObjectSpace.FindObject(GetType(BSConfBudgetAmendmentExpensesVoucher), criteriaBSConfBudgetAmendmentExpensesVoucher)

                pBSBudgetAmendmentExpensesVoucherH1 = View.CurrentObject
                ' Only this branch stores the editor, as in UpdateStatus_Execute. The double
                ' TryCast leaves Nothing when the item is missing.
                NAME_PROPERTY_EDITOR = TryCast(TryCast(View, CompositeView).FindItem("BSConfBudgetAmendmentExpensesVoucher"), DevExpress.ExpressApp.Editors.PropertyEditor)

                ' As in UpdateStatus_Execute, leaving here also skips the commit, SaveModel and
                ' refresh at the end of this handler.
                If pBSBudgetAmendmentExpensesVoucherH1.SerialNo > 0 Then
                    Exit Sub
                End If
                If pBSBudgetAmendmentExpensesVoucherH.SerialNo > 0 Then
                    MaxSerialNo = pBSBudgetAmendmentExpensesVoucherH.SerialNo
                End If
                If pBSConfBudgetAmendmentExpensesVoucher.SerialNo <> pBSBudgetAmendmentExpensesVoucherH1.BSConfBudgetAmendmentExpensesVoucher.SerialNo Then
                    ' Audit does not jump to a fixed stage. It adds 1 to whatever stage the
                    ' voucher holds when the button is pressed.
                    pBSBudgetAmendmentExpensesVoucherH1.BSConfBudgetAmendmentExpensesVoucher = ObjectSpace.FindObject(Of BSConfBudgetAmendmentExpensesVoucher)(New BinaryOperator("SerialNo", (pBSBudgetAmendmentExpensesVoucherH1.BSConfBudgetAmendmentExpensesVoucher.SerialNo + 1)))
                    If pBSBudgetAmendmentExpensesVoucherH1.BSConfBudgetAmendmentExpensesVoucher.MakePositive Then
                        pBSBudgetAmendmentExpensesVoucherH1.PreviousSerialNo = pBSBudgetAmendmentExpensesVoucherH1.SerialNo

                        Dim pTblCounter As tblCounter
                        ' This uses counter row 2, the literal used by the other two handlers for
                        ' this type.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 2))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter
                        If MaxSerialNo >= InitialCounter Then
                            pBSBudgetAmendmentExpensesVoucherH1.SerialNo = (MaxSerialNo + 1)

                        Else
                            pBSBudgetAmendmentExpensesVoucherH1.SerialNo = InitialCounter
                        End If
                        ' Example: a draft at -6 on stage 0 with MakePositive on stage 1,
                        ' MaxSerialNo 0 and InitialCounter 500 leaves here with SerialNo 500,
                        ' PreviousSerialNo -6 and a locked view.
                        View.Model.AllowEdit = False
                    End If

                End If
            Else
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If

        ElseIf (Me.View.ID = "BudgetingSystem.BSBudgetAmendmentRevenueVoucherH_DetailView") Then
            ' Audit on a BSBudgetAmendmentRevenueVoucherH reads the SalesInvoice flag of the
            ' current month's row.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).SalesInvoice
            If Enabled Then
                Dim pBSConfBudgetAmendmentRevenueVoucher As BSConfBudgetAmendmentRevenueVoucher
                Dim pBSBudgetAmendmentRevenueVoucherH, pBSBudgetAmendmentRevenueVoucherH1 As BSBudgetAmendmentRevenueVoucherH

                Dim criteriaBSBudgetAmendmentRevenueVoucherH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSBudgetAmendmentRevenueVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfBudgetAmendmentRevenueVoucher As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfBudgetAmendmentRevenueVoucher", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                pBSBudgetAmendmentRevenueVoucherH = ObjectSpace.FindObject(GetType(BSBudgetAmendmentRevenueVoucherH), criteriaBSBudgetAmendmentRevenueVoucherH)
                ' This gets the last BSConfBudgetAmendmentRevenueVoucher stage row, the stopping
                ' point for the advance.
                pBSConfBudgetAmendmentRevenueVoucher = ObjectSpace.FindObject(GetType(BSConfBudgetAmendmentRevenueVoucher), criteriaBSConfBudgetAmendmentRevenueVoucher)

                pBSBudgetAmendmentRevenueVoucherH1 = View.CurrentObject

                ' A numbered voucher makes Audit a no-op, with no commit and no recomputation of
                ' the buttons.
                If pBSBudgetAmendmentRevenueVoucherH1.SerialNo > 0 Then
                    Exit Sub
                End If
                If pBSBudgetAmendmentRevenueVoucherH.SerialNo > 0 Then
                    MaxSerialNo = pBSBudgetAmendmentRevenueVoucherH.SerialNo
                End If
                If pBSConfBudgetAmendmentRevenueVoucher.SerialNo <> pBSBudgetAmendmentRevenueVoucherH1.BSConfBudgetAmendmentRevenueVoucher.SerialNo Then
                    pBSBudgetAmendmentRevenueVoucherH1.BSConfBudgetAmendmentRevenueVoucher = ObjectSpace.FindObject(Of BSConfBudgetAmendmentRevenueVoucher)(New BinaryOperator("SerialNo", (pBSBudgetAmendmentRevenueVoucherH1.BSConfBudgetAmendmentRevenueVoucher.SerialNo + 1)))
                    If pBSBudgetAmendmentRevenueVoucherH1.BSConfBudgetAmendmentRevenueVoucher.MakePositive Then
                        pBSBudgetAmendmentRevenueVoucherH1.PreviousSerialNo = pBSBudgetAmendmentRevenueVoucherH1.SerialNo

                        Dim pTblCounter As tblCounter
                        ' This uses counter row 9, the same row that UpdateStatus_Execute and
                        ' Transmit_Execute use for this type.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 9))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter



                        If MaxSerialNo >= InitialCounter Then
                            pBSBudgetAmendmentRevenueVoucherH1.SerialNo = (MaxSerialNo + 1)
                        Else
                            pBSBudgetAmendmentRevenueVoucherH1.SerialNo = InitialCounter
                        End If
                        View.Model.AllowEdit = False
                    End If

                End If
            Else
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If
        ElseIf (Me.View.ID = "BudgetingSystem.BSCollectionsVoucherH_DetailView") Then
            ' Audit on a collections voucher reads the ReceiptVoucher flag.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).ReceiptVoucher
            If Enabled Then
                Dim pBSConfCollectionsVoucher As BSConfCollectionsVoucher
                Dim pBSCollectionsVoucherH, pBSCollectionsVoucherH1 As BSCollectionsVoucherH

                Dim criteriaBSCollectionsVoucherH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSCollectionsVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfCollectionsVoucher As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfCollectionsVoucher", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                ' This gets the highest-numbered stored collections voucher, the base for
                ' MaxSerialNo.
                pBSCollectionsVoucherH = ObjectSpace.FindObject(GetType(BSCollectionsVoucherH), criteriaBSCollectionsVoucherH)
                pBSConfCollectionsVoucher = ObjectSpace.FindObject(GetType(BSConfCollectionsVoucher), criteriaBSConfCollectionsVoucher)

                pBSCollectionsVoucherH1 = View.CurrentObject

                If pBSCollectionsVoucherH1.SerialNo > 0 Then
                    Exit Sub
                End If
                If pBSCollectionsVoucherH.SerialNo > 0 Then
                    MaxSerialNo = pBSCollectionsVoucherH.SerialNo
                End If
                If pBSConfCollectionsVoucher.SerialNo <> pBSCollectionsVoucherH1.BSConfCollectionsVoucher.SerialNo Then
                    pBSCollectionsVoucherH1.BSConfCollectionsVoucher = ObjectSpace.FindObject(Of BSConfCollectionsVoucher)(New BinaryOperator("SerialNo", (pBSCollectionsVoucherH1.BSConfCollectionsVoucher.SerialNo + 1)))
                    If pBSCollectionsVoucherH1.BSConfCollectionsVoucher.MakePositive Then
                        pBSCollectionsVoucherH1.PreviousSerialNo = pBSCollectionsVoucherH1.SerialNo
                        Dim pTblCounter As tblCounter
                        ' This uses counter row 3, as in the other handlers for collections
                        ' vouchers.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 3))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter
                        If MaxSerialNo >= InitialCounter Then
                            pBSCollectionsVoucherH1.SerialNo = (MaxSerialNo + 1)

                        Else
                            pBSCollectionsVoucherH1.SerialNo = InitialCounter
                        End If
                        View.Model.AllowEdit = False
                    End If

                End If
            Else
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If
        ElseIf (Me.View.Id = "BudgetingSystem.BSExpensesVocuherH_DetailView") Then
            ' Audit on an expenses voucher reads the PaymentVoucher flag.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).PaymentVoucher
            If Enabled Then
                Dim pBSConfExpensesVocuher As BSConfExpensesVocuher
                Dim pBSExpensesVocuherH, pBSExpensesVocuherH1 As BSExpensesVocuherH

                Dim criteriaBSExpensesVocuherH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSExpensesVocuherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfExpensesVocuher As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfExpensesVocuher", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                ' This gets the highest-numbered stored expenses voucher. At least one must exist
                ' for the read below.
                pBSExpensesVocuherH = ObjectSpace.FindObject(GetType(BSExpensesVocuherH), criteriaBSExpensesVocuherH)
                pBSConfExpensesVocuher = ObjectSpace.FindObject(GetType(BSConfExpensesVocuher), criteriaBSConfExpensesVocuher)

                pBSExpensesVocuherH1 = View.CurrentObject

                If pBSExpensesVocuherH1.SerialNo > 0 Then
                    Exit Sub
                End If
                If pBSExpensesVocuherH.SerialNo > 0 Then
                    MaxSerialNo = pBSExpensesVocuherH.SerialNo
                End If
                If pBSConfExpensesVocuher.SerialNo <> pBSExpensesVocuherH1.BSConfExpensesVocuher.SerialNo Then
                    pBSExpensesVocuherH1.BSConfExpensesVocuher = ObjectSpace.FindObject(Of BSConfExpensesVocuher)(New BinaryOperator("SerialNo", (pBSExpensesVocuherH1.BSConfExpensesVocuher.SerialNo + 1)))
                    If pBSExpensesVocuherH1.BSConfExpensesVocuher.MakePositive Then
                        pBSExpensesVocuherH1.PreviousSerialNo = pBSExpensesVocuherH1.SerialNo
                        Dim pTblCounter As tblCounter
                        ' This uses counter row 4, as in the other handlers for expenses vouchers.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 4))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter

                        If MaxSerialNo >= InitialCounter Then
                            pBSExpensesVocuherH1.SerialNo = (MaxSerialNo + 1)

                        Else
                            pBSExpensesVocuherH1.SerialNo = InitialCounter
                        End If
                        View.Model.AllowEdit = False
                    End If

                End If
            Else
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If

        ElseIf (Me.View.Id = "BudgetingSystem.BSJournalVocuherDocH_DetailView") Then
            ' Audit on a journal voucher reads the LoadingVoucher flag.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).LoadingVoucher
            If Enabled Then
                Dim pBSConfJournalVocuherDoc As BSConfJournalVocuherDoc
                Dim pBSJournalVocuherDocH, pBSJournalVocuherDocH1 As BSJournalVocuherDocH

                Dim criteriaBSJournalVocuherDocH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSJournalVocuherDocH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfJournalVocuherDoc As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfJournalVocuherDoc", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                ' This gets the highest-numbered stored journal voucher, the base for the next
                ' number.
                pBSJournalVocuherDocH = ObjectSpace.FindObject(GetType(BSJournalVocuherDocH), criteriaBSJournalVocuherDocH)
                pBSConfJournalVocuherDoc = ObjectSpace.FindObject(GetType(BSConfJournalVocuherDoc), criteriaBSConfJournalVocuherDoc)

                pBSJournalVocuherDocH1 = View.CurrentObject

                If pBSJournalVocuherDocH1.SerialNo > 0 Then
                    Exit Sub
                End If
                If pBSJournalVocuherDocH.SerialNo > 0 Then
                    MaxSerialNo = pBSJournalVocuherDocH.SerialNo
                End If
                If pBSConfJournalVocuherDoc.SerialNo <> pBSJournalVocuherDocH1.BSConfJournalVocuherDoc.SerialNo Then
                    pBSJournalVocuherDocH1.BSConfJournalVocuherDoc = ObjectSpace.FindObject(Of BSConfJournalVocuherDoc)(New BinaryOperator("SerialNo", (pBSJournalVocuherDocH1.BSConfJournalVocuherDoc.SerialNo + 1)))
                    If pBSJournalVocuherDocH1.BSConfJournalVocuherDoc.MakePositive Then
                        pBSJournalVocuherDocH1.PreviousSerialNo = pBSJournalVocuherDocH1.SerialNo
                        Dim pTblCounter As tblCounter
                        ' This uses counter row 8, as in the other handlers for journal vouchers.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 8))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter
                        If MaxSerialNo >= InitialCounter Then
                            pBSJournalVocuherDocH1.SerialNo = (MaxSerialNo + 1)

                        Else
                            pBSJournalVocuherDocH1.SerialNo = InitialCounter
                        End If
                        View.Model.AllowEdit = False
                    End If

                End If
            Else
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If
        ElseIf (Me.View.Id = "BudgetingSystem.BSRepaymentsVocuherH_DetailView") Then
            ' Audit on a repayments voucher reads the JournalVoucher flag.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).JournalVoucher
            If Enabled Then
                ' Same reversed naming as in UpdateStatus_Execute: pBSRepaymentsVocuherH is the
                ' voucher in view, and the H1 variable holds the highest-numbered one.
                Dim pBSRepaymentsVocuherH As BSRepaymentsVocuherH = View.CurrentObject
                Dim pBSConfRepaymentsVocuher As BSConfRepaymentsVocuher
                Dim pBSRepaymentsVocuherH1 As BSRepaymentsVocuherH

                Dim criteriaBSRepaymentsVocuherH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSRepaymentsVocuherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfRepaymentsVocuher As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfRepaymentsVocuher", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                ' As in UpdateStatus_Execute, the H1 variable of this branch receives the
                ' highest-numbered stored voucher.
                pBSRepaymentsVocuherH1 = ObjectSpace.FindObject(GetType(BSRepaymentsVocuherH), criteriaBSRepaymentsVocuherH)
                pBSConfRepaymentsVocuher = ObjectSpace.FindObject(GetType(BSConfRepaymentsVocuher), criteriaBSConfRepaymentsVocuher)

                ' The voucher in view is the H variable here. A positive serial ends the handler.
                If pBSRepaymentsVocuherH.SerialNo > 0 Then
                    Exit Sub
                End If
                If pBSRepaymentsVocuherH1.SerialNo > 0 Then
                    MaxSerialNo = pBSRepaymentsVocuherH1.SerialNo
                End If
                If pBSConfRepaymentsVocuher.SerialNo <> pBSRepaymentsVocuherH.BSConfRepaymentsVocuher.SerialNo Then
                    pBSRepaymentsVocuherH.BSConfRepaymentsVocuher = ObjectSpace.FindObject(Of BSConfRepaymentsVocuher)(New BinaryOperator("SerialNo", (pBSRepaymentsVocuherH.BSConfRepaymentsVocuher.SerialNo + 1)))
                    If pBSRepaymentsVocuherH.BSConfRepaymentsVocuher.MakePositive Then
                        pBSRepaymentsVocuherH.PreviousSerialNo = pBSRepaymentsVocuherH.SerialNo
                        Dim pTblCounter As tblCounter
                        ' This uses counter row 1, as in the other handlers for repayments
                        ' vouchers.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 1))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter
                        If MaxSerialNo >= InitialCounter Then
                            pBSRepaymentsVocuherH.SerialNo = (MaxSerialNo + 1)

                        Else
                            pBSRepaymentsVocuherH.SerialNo = InitialCounter
                        End If
                        View.Model.AllowEdit = False
                    End If

                End If
            Else
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If
        ElseIf (Me.View.Id = "BudgetingSystem.BSRevenuesVoucherH_DetailView") Then
            ' Audit on a revenues voucher reads the DebitNote flag.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).DebitNote
            If Enabled Then
                Dim pBSConfRevenuesVoucher As BSConfRevenuesVoucher
                Dim pBSRevenuesVoucherH, pBSRevenuesVoucherH1 As BSRevenuesVoucherH

                Dim criteriaBSRevenuesVoucherH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSRevenuesVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfRevenuesVoucher As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfRevenuesVoucher", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                ' This gets the highest-numbered stored revenues voucher, the base for
                ' MaxSerialNo.
                pBSRevenuesVoucherH = ObjectSpace.FindObject(GetType(BSRevenuesVoucherH), criteriaBSRevenuesVoucherH)
                pBSConfRevenuesVoucher = ObjectSpace.FindObject(GetType(BSConfRevenuesVoucher), criteriaBSConfRevenuesVoucher)

                pBSRevenuesVoucherH1 = View.CurrentObject

                If pBSRevenuesVoucherH1.SerialNo > 0 Then
                    Exit Sub
                End If
                If pBSRevenuesVoucherH.SerialNo > 0 Then
                    MaxSerialNo = pBSRevenuesVoucherH.SerialNo
                End If
                If pBSConfRevenuesVoucher.SerialNo <> pBSRevenuesVoucherH1.BSConfRevenuesVoucher.SerialNo Then
                    pBSRevenuesVoucherH1.BSConfRevenuesVoucher = ObjectSpace.FindObject(Of BSConfRevenuesVoucher)(New BinaryOperator("SerialNo", (pBSRevenuesVoucherH1.BSConfRevenuesVoucher.SerialNo + 1)))
                    If pBSRevenuesVoucherH1.BSConfRevenuesVoucher.MakePositive Then
                        pBSRevenuesVoucherH1.PreviousSerialNo = pBSRevenuesVoucherH1.SerialNo
                        Dim pTblCounter As tblCounter
                        ' This uses counter row 6, as in the other handlers for revenues vouchers.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 6))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter
                        If MaxSerialNo >= InitialCounter Then
                            pBSRevenuesVoucherH1.SerialNo = (MaxSerialNo + 1)

                        Else
                            pBSRevenuesVoucherH1.SerialNo = InitialCounter
                        End If
                        View.Model.AllowEdit = False

                    End If

                End If
            Else
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If

        End If
        ' As at the end of UpdateStatus_Execute, this commit runs for every path that did not
        ' leave early, including the closed-month message path.
        Me.View.ObjectSpace.CommitChanges()
        Me.View.SaveModel()
        ObjectSpace.Refresh()
        ' Example: after Audit moves a voucher from stage 0 to 1 without numbering it, this reset
        ' and the call below leave Audit disabled and Transmit enabled.
        DeactiveActions()
        CheckPermissionForActions()
    End Sub
    ''' <summary>
    ''' Same steps as UpdateStatus_Execute, and enabled only at stage SerialNo 1, so it normally
    ''' moves the voucher from stage 1 to 2. Every branch returns early once SerialNo is positive.
    ''' If the step into stage 1 already assigned a serial, pressing Transmit changes nothing.
    ''' </summary>
    Private Sub Transmit_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles Transmit.Execute

        ' This handler has the same seven branches, in the same order and with the same per-type
        ' month flag and counter row, as UpdateStatus_Execute.
        If (Me.View.ID = "BudgetingSystem.BSBudgetAmendmentExpensesVoucherH_DetailView") Then
            ' It reads the ObligationVoucher flag, the same column the other two handlers read for
            ' this type.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).ObligationVoucher
            If Enabled Then
                Dim pBSConfBudgetAmendmentExpensesVoucher As BSConfBudgetAmendmentExpensesVoucher
                Dim pBSBudgetAmendmentExpensesVoucherH, pBSBudgetAmendmentExpensesVoucherH1 As BSBudgetAmendmentExpensesVoucherH

                Dim criteriaBSBudgetAmendmentExpensesVoucherH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSBudgetAmendmentExpensesVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfBudgetAmendmentExpensesVoucher As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfBudgetAmendmentExpensesVoucher", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                ' This gets the highest-numbered stored voucher of this type. At least one must
                ' exist, because its SerialNo is read below.
                pBSBudgetAmendmentExpensesVoucherH = ObjectSpace.FindObject(GetType(BSBudgetAmendmentExpensesVoucherH), criteriaBSBudgetAmendmentExpensesVoucherH)
                ' This gets the last stage row of this type. A voucher already on it is not moved.
                pBSConfBudgetAmendmentExpensesVoucher = ObjectSpace.FindObject(GetType(BSConfBudgetAmendmentExpensesVoucher), criteriaBSConfBudgetAmendmentExpensesVoucher)

                pBSBudgetAmendmentExpensesVoucherH1 = View.CurrentObject
                ' As in the other two handlers, only this branch stores the editor, and the double
                ' TryCast leaves Nothing when the item is missing.
                NAME_PROPERTY_EDITOR = TryCast(TryCast(View, CompositeView).FindItem("BSConfBudgetAmendmentExpensesVoucher"), DevExpress.ExpressApp.Editors.PropertyEditor)

                ' As in the other handlers, an early exit here skips the commit, SaveModel and
                ' refresh at the end.
                If pBSBudgetAmendmentExpensesVoucherH1.SerialNo > 0 Then
                    Exit Sub
                End If
                If pBSBudgetAmendmentExpensesVoucherH.SerialNo > 0 Then
                    MaxSerialNo = pBSBudgetAmendmentExpensesVoucherH.SerialNo
                End If
                If pBSConfBudgetAmendmentExpensesVoucher.SerialNo <> pBSBudgetAmendmentExpensesVoucherH1.BSConfBudgetAmendmentExpensesVoucher.SerialNo Then
                    pBSBudgetAmendmentExpensesVoucherH1.BSConfBudgetAmendmentExpensesVoucher = ObjectSpace.FindObject(Of BSConfBudgetAmendmentExpensesVoucher)(New BinaryOperator("SerialNo", (pBSBudgetAmendmentExpensesVoucherH1.BSConfBudgetAmendmentExpensesVoucher.SerialNo + 1)))
                    ' Example: stages 0, 1 and 2 with MakePositive only on row 2. A draft at -7 on
                    ' stage 1 moves to stage 2 and keeps -7 in PreviousSerialNo. With MaxSerialNo
                    ' 40 and InitialCounter 1, it gets SerialNo 41.
                    If pBSBudgetAmendmentExpensesVoucherH1.BSConfBudgetAmendmentExpensesVoucher.MakePositive Then
                        pBSBudgetAmendmentExpensesVoucherH1.PreviousSerialNo = pBSBudgetAmendmentExpensesVoucherH1.SerialNo

                        Dim pTblCounter As tblCounter
                        ' This uses counter row 2, the literal shared with UpdateStatus_Execute
                        ' and Audit_Execute for this type.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 2))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter
                        If MaxSerialNo >= InitialCounter Then
                            pBSBudgetAmendmentExpensesVoucherH1.SerialNo = (MaxSerialNo + 1)

                        Else
                            pBSBudgetAmendmentExpensesVoucherH1.SerialNo = InitialCounter
                        End If
                        View.Model.AllowEdit = False
                    End If

                End If
            Else
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If

        ElseIf (Me.View.ID = "BudgetingSystem.BSBudgetAmendmentRevenueVoucherH_DetailView") Then
            ' Transmit on a BSBudgetAmendmentRevenueVoucherH reads the SalesInvoice flag of the
            ' current month's row.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).SalesInvoice
            If Enabled Then
                Dim pBSConfBudgetAmendmentRevenueVoucher As BSConfBudgetAmendmentRevenueVoucher
                Dim pBSBudgetAmendmentRevenueVoucherH, pBSBudgetAmendmentRevenueVoucherH1 As BSBudgetAmendmentRevenueVoucherH

                Dim criteriaBSBudgetAmendmentRevenueVoucherH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSBudgetAmendmentRevenueVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfBudgetAmendmentRevenueVoucher As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfBudgetAmendmentRevenueVoucher", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                pBSBudgetAmendmentRevenueVoucherH = ObjectSpace.FindObject(GetType(BSBudgetAmendmentRevenueVoucherH), criteriaBSBudgetAmendmentRevenueVoucherH)
                pBSConfBudgetAmendmentRevenueVoucher = ObjectSpace.FindObject(GetType(BSConfBudgetAmendmentRevenueVoucher), criteriaBSConfBudgetAmendmentRevenueVoucher)

                pBSBudgetAmendmentRevenueVoucherH1 = View.CurrentObject

                ' A voucher numbered by an earlier step makes Transmit change nothing, and the
                ' handler ends here.
                If pBSBudgetAmendmentRevenueVoucherH1.SerialNo > 0 Then
                    Exit Sub
                End If
                If pBSBudgetAmendmentRevenueVoucherH.SerialNo > 0 Then
                    MaxSerialNo = pBSBudgetAmendmentRevenueVoucherH.SerialNo
                End If
                If pBSConfBudgetAmendmentRevenueVoucher.SerialNo <> pBSBudgetAmendmentRevenueVoucherH1.BSConfBudgetAmendmentRevenueVoucher.SerialNo Then
                    pBSBudgetAmendmentRevenueVoucherH1.BSConfBudgetAmendmentRevenueVoucher = ObjectSpace.FindObject(Of BSConfBudgetAmendmentRevenueVoucher)(New BinaryOperator("SerialNo", (pBSBudgetAmendmentRevenueVoucherH1.BSConfBudgetAmendmentRevenueVoucher.SerialNo + 1)))
                    If pBSBudgetAmendmentRevenueVoucherH1.BSConfBudgetAmendmentRevenueVoucher.MakePositive Then
                        pBSBudgetAmendmentRevenueVoucherH1.PreviousSerialNo = pBSBudgetAmendmentRevenueVoucherH1.SerialNo

                        Dim pTblCounter As tblCounter
                        ' This uses counter row 9, as in the other handlers for this type.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 9))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter



                        If MaxSerialNo >= InitialCounter Then
                            pBSBudgetAmendmentRevenueVoucherH1.SerialNo = (MaxSerialNo + 1)
                        Else
                            pBSBudgetAmendmentRevenueVoucherH1.SerialNo = InitialCounter
                        End If
                        View.Model.AllowEdit = False
                    End If

                End If
            Else
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If
        ElseIf (Me.View.ID = "BudgetingSystem.BSCollectionsVoucherH_DetailView") Then
            ' Transmit on a collections voucher reads the ReceiptVoucher flag.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).ReceiptVoucher
            If Enabled Then
                Dim pBSConfCollectionsVoucher As BSConfCollectionsVoucher
                Dim pBSCollectionsVoucherH, pBSCollectionsVoucherH1 As BSCollectionsVoucherH

                Dim criteriaBSCollectionsVoucherH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSCollectionsVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfCollectionsVoucher As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfCollectionsVoucher", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                pBSCollectionsVoucherH = ObjectSpace.FindObject(GetType(BSCollectionsVoucherH), criteriaBSCollectionsVoucherH)
                pBSConfCollectionsVoucher = ObjectSpace.FindObject(GetType(BSConfCollectionsVoucher), criteriaBSConfCollectionsVoucher)

                pBSCollectionsVoucherH1 = View.CurrentObject

                If pBSCollectionsVoucherH1.SerialNo > 0 Then
                    Exit Sub
                End If
                If pBSCollectionsVoucherH.SerialNo > 0 Then
                    MaxSerialNo = pBSCollectionsVoucherH.SerialNo
                End If
                If pBSConfCollectionsVoucher.SerialNo <> pBSCollectionsVoucherH1.BSConfCollectionsVoucher.SerialNo Then
                    pBSCollectionsVoucherH1.BSConfCollectionsVoucher = ObjectSpace.FindObject(Of BSConfCollectionsVoucher)(New BinaryOperator("SerialNo", (pBSCollectionsVoucherH1.BSConfCollectionsVoucher.SerialNo + 1)))
                    If pBSCollectionsVoucherH1.BSConfCollectionsVoucher.MakePositive Then
                        pBSCollectionsVoucherH1.PreviousSerialNo = pBSCollectionsVoucherH1.SerialNo
                        Dim pTblCounter As tblCounter
                        ' This uses counter row 3, as in the other handlers for collections
                        ' vouchers.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 3))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter
                        If MaxSerialNo >= InitialCounter Then
                            pBSCollectionsVoucherH1.SerialNo = (MaxSerialNo + 1)

                        Else
                            pBSCollectionsVoucherH1.SerialNo = InitialCounter
                        End If
                        View.Model.AllowEdit = False
                    End If

                End If
            Else
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If
        ElseIf (Me.View.Id = "BudgetingSystem.BSExpensesVocuherH_DetailView") Then
            ' Transmit on an expenses voucher reads the PaymentVoucher flag.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).PaymentVoucher
            If Enabled Then
                Dim pBSConfExpensesVocuher As BSConfExpensesVocuher
                Dim pBSExpensesVocuherH, pBSExpensesVocuherH1 As BSExpensesVocuherH

                Dim criteriaBSExpensesVocuherH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSExpensesVocuherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfExpensesVocuher As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfExpensesVocuher", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                pBSExpensesVocuherH = ObjectSpace.FindObject(GetType(BSExpensesVocuherH), criteriaBSExpensesVocuherH)
                pBSConfExpensesVocuher = ObjectSpace.FindObject(GetType(BSConfExpensesVocuher), criteriaBSConfExpensesVocuher)

                pBSExpensesVocuherH1 = View.CurrentObject

                If pBSExpensesVocuherH1.SerialNo > 0 Then
                    Exit Sub
                End If
                If pBSExpensesVocuherH.SerialNo > 0 Then
                    MaxSerialNo = pBSExpensesVocuherH.SerialNo
                End If
                If pBSConfExpensesVocuher.SerialNo <> pBSExpensesVocuherH1.BSConfExpensesVocuher.SerialNo Then
                    pBSExpensesVocuherH1.BSConfExpensesVocuher = ObjectSpace.FindObject(Of BSConfExpensesVocuher)(New BinaryOperator("SerialNo", (pBSExpensesVocuherH1.BSConfExpensesVocuher.SerialNo + 1)))
                    If pBSExpensesVocuherH1.BSConfExpensesVocuher.MakePositive Then
                        pBSExpensesVocuherH1.PreviousSerialNo = pBSExpensesVocuherH1.SerialNo
                        Dim pTblCounter As tblCounter
                        ' This uses counter row 4, as in the other handlers for expenses vouchers.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 4))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter

                        If MaxSerialNo >= InitialCounter Then
                            pBSExpensesVocuherH1.SerialNo = (MaxSerialNo + 1)

                        Else
                            pBSExpensesVocuherH1.SerialNo = InitialCounter
                        End If
                        View.Model.AllowEdit = False
                    End If

                End If
            Else
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If

        ElseIf (Me.View.Id = "BudgetingSystem.BSJournalVocuherDocH_DetailView") Then
            ' Transmit on a journal voucher reads the LoadingVoucher flag.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).LoadingVoucher
            If Enabled Then
                Dim pBSConfJournalVocuherDoc As BSConfJournalVocuherDoc
                Dim pBSJournalVocuherDocH, pBSJournalVocuherDocH1 As BSJournalVocuherDocH

                Dim criteriaBSJournalVocuherDocH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSJournalVocuherDocH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfJournalVocuherDoc As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfJournalVocuherDoc", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                pBSJournalVocuherDocH = ObjectSpace.FindObject(GetType(BSJournalVocuherDocH), criteriaBSJournalVocuherDocH)
                pBSConfJournalVocuherDoc = ObjectSpace.FindObject(GetType(BSConfJournalVocuherDoc), criteriaBSConfJournalVocuherDoc)

                pBSJournalVocuherDocH1 = View.CurrentObject

                If pBSJournalVocuherDocH1.SerialNo > 0 Then
                    Exit Sub
                End If
                If pBSJournalVocuherDocH.SerialNo > 0 Then
                    MaxSerialNo = pBSJournalVocuherDocH.SerialNo
                End If
                If pBSConfJournalVocuherDoc.SerialNo <> pBSJournalVocuherDocH1.BSConfJournalVocuherDoc.SerialNo Then
                    pBSJournalVocuherDocH1.BSConfJournalVocuherDoc = ObjectSpace.FindObject(Of BSConfJournalVocuherDoc)(New BinaryOperator("SerialNo", (pBSJournalVocuherDocH1.BSConfJournalVocuherDoc.SerialNo + 1)))
                    If pBSJournalVocuherDocH1.BSConfJournalVocuherDoc.MakePositive Then
                        pBSJournalVocuherDocH1.PreviousSerialNo = pBSJournalVocuherDocH1.SerialNo
                        Dim pTblCounter As tblCounter
                        ' This uses counter row 8, as in the other handlers for journal vouchers.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 8))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter
                        If MaxSerialNo >= InitialCounter Then
                            pBSJournalVocuherDocH1.SerialNo = (MaxSerialNo + 1)

                        Else
                            pBSJournalVocuherDocH1.SerialNo = InitialCounter
                        End If
                        View.Model.AllowEdit = False
                    End If

                End If
            Else
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If
        ElseIf (Me.View.Id = "BudgetingSystem.BSRepaymentsVocuherH_DetailView") Then
            ' Transmit on a repayments voucher reads the JournalVoucher flag.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).JournalVoucher
            If Enabled Then
                ' Same reversed naming as in the other two handlers: pBSRepaymentsVocuherH is the
                ' voucher in view, and the H1 variable holds the highest-numbered one.
                Dim pBSRepaymentsVocuherH As BSRepaymentsVocuherH = View.CurrentObject
                Dim pBSConfRepaymentsVocuher As BSConfRepaymentsVocuher
                Dim pBSRepaymentsVocuherH1 As BSRepaymentsVocuherH

                Dim criteriaBSRepaymentsVocuherH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSRepaymentsVocuherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfRepaymentsVocuher As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfRepaymentsVocuher", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                ' The H1 variable receives the highest-numbered stored voucher, and H holds the
                ' voucher in view.
                pBSRepaymentsVocuherH1 = ObjectSpace.FindObject(GetType(BSRepaymentsVocuherH), criteriaBSRepaymentsVocuherH)
                pBSConfRepaymentsVocuher = ObjectSpace.FindObject(GetType(BSConfRepaymentsVocuher), criteriaBSConfRepaymentsVocuher)

                If pBSRepaymentsVocuherH.SerialNo > 0 Then
                    Exit Sub
                End If
                If pBSRepaymentsVocuherH1.SerialNo > 0 Then
                    MaxSerialNo = pBSRepaymentsVocuherH1.SerialNo
                End If
                If pBSConfRepaymentsVocuher.SerialNo <> pBSRepaymentsVocuherH.BSConfRepaymentsVocuher.SerialNo Then
                    pBSRepaymentsVocuherH.BSConfRepaymentsVocuher = ObjectSpace.FindObject(Of BSConfRepaymentsVocuher)(New BinaryOperator("SerialNo", (pBSRepaymentsVocuherH.BSConfRepaymentsVocuher.SerialNo + 1)))
                    If pBSRepaymentsVocuherH.BSConfRepaymentsVocuher.MakePositive Then
                        pBSRepaymentsVocuherH.PreviousSerialNo = pBSRepaymentsVocuherH.SerialNo
                        Dim pTblCounter As tblCounter
                        ' This uses counter row 1, as in the other handlers for repayments
                        ' vouchers.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 1))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter
                        If MaxSerialNo >= InitialCounter Then
                            pBSRepaymentsVocuherH.SerialNo = (MaxSerialNo + 1)

                        Else
                            pBSRepaymentsVocuherH.SerialNo = InitialCounter
                        End If
                        View.Model.AllowEdit = False
                    End If

                End If
            Else
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If

        ElseIf (Me.View.Id = "BudgetingSystem.BSRevenuesVoucherH_DetailView") Then
            ' Transmit on a revenues voucher reads the DebitNote flag.
            Dim Enabled As Boolean = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).DebitNote
            If Enabled Then
                Dim pBSConfRevenuesVoucher As BSConfRevenuesVoucher
                Dim pBSRevenuesVoucherH, pBSRevenuesVoucherH1 As BSRevenuesVoucherH

                Dim criteriaBSRevenuesVoucherH As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSRevenuesVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
                Dim criteriaBSConfRevenuesVoucher As CriteriaOperator = New BinaryOperator("SerialNo", New JoinOperand("BSConfRevenuesVoucher", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))

                Dim MaxSerialNo As Integer = 0
                pBSRevenuesVoucherH = ObjectSpace.FindObject(GetType(BSRevenuesVoucherH), criteriaBSRevenuesVoucherH)
                pBSConfRevenuesVoucher = ObjectSpace.FindObject(GetType(BSConfRevenuesVoucher), criteriaBSConfRevenuesVoucher)

                pBSRevenuesVoucherH1 = View.CurrentObject

                If pBSRevenuesVoucherH1.SerialNo > 0 Then
                    Exit Sub
                End If
                If pBSRevenuesVoucherH.SerialNo > 0 Then
                    MaxSerialNo = pBSRevenuesVoucherH.SerialNo
                End If
                If pBSConfRevenuesVoucher.SerialNo <> pBSRevenuesVoucherH1.BSConfRevenuesVoucher.SerialNo Then
                    pBSRevenuesVoucherH1.BSConfRevenuesVoucher = ObjectSpace.FindObject(Of BSConfRevenuesVoucher)(New BinaryOperator("SerialNo", (pBSRevenuesVoucherH1.BSConfRevenuesVoucher.SerialNo + 1)))
                    If pBSRevenuesVoucherH1.BSConfRevenuesVoucher.MakePositive Then
                        pBSRevenuesVoucherH1.PreviousSerialNo = pBSRevenuesVoucherH1.SerialNo
                        Dim pTblCounter As tblCounter
                        ' This uses counter row 6, as in the other handlers for revenues vouchers.
                        pTblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 6))
                        Dim InitialCounter As Long = pTblCounter.InitialCounter
                        If MaxSerialNo >= InitialCounter Then
                            pBSRevenuesVoucherH1.SerialNo = (MaxSerialNo + 1)

                        Else
                            pBSRevenuesVoucherH1.SerialNo = InitialCounter
                        End If
                        View.Model.AllowEdit = False

                    End If

                End If
            Else
                MsgBox("لا يمكن عمل تحديث للسند الحالي ", MsgBoxStyle.OkOnly, "الفترة الحالية مغلقة")
            End If

        End If
        Me.View.ObjectSpace.CommitChanges()
        Me.View.SaveModel()
        ObjectSpace.Refresh()
        ' Example: after Transmit moves a voucher onto stage 2, this reset and the call below hide
        ' Audit and Transmit's enable and show InvertVoucher.
        DeactiveActions()
        CheckPermissionForActions()
    End Sub


    ''' <summary>
    ''' Only sets UnderInvert on the voucher in view and commits. It does not check the open month,
    ''' change the stage or touch SerialNo. It is shown only while the stage SerialNo is 2.
    ''' </summary>
    Private Sub InvertVoucher_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles InvertVoucher.Execute
        ' The current object is converted as in the other handlers. A current object of another
        ' type throws InvalidCastException, and an empty view throws on the assignment that
        ' follows.
        If (Me.View.ID = "BudgetingSystem.BSBudgetAmendmentExpensesVoucherH_DetailView") Then
            Dim pBSBudgetAmendmentExpensesVoucherH As BSBudgetAmendmentExpensesVoucherH = View.CurrentObject
            ' UnderInvert is only ever set to True in this controller. Pressing the action again
            ' writes the same value.
            pBSBudgetAmendmentExpensesVoucherH.UnderInvert = True

        ElseIf (Me.View.ID = "BudgetingSystem.BSBudgetAmendmentRevenueVoucherH_DetailView") Then
            Dim pBSBudgetAmendmentRevenueVoucherH As BSBudgetAmendmentRevenueVoucherH = View.CurrentObject
            pBSBudgetAmendmentRevenueVoucherH.UnderInvert = True

        ElseIf (Me.View.ID = "BudgetingSystem.BSCollectionsVoucherH_DetailView") Then
            Dim pBSCollectionsVoucherH As BSCollectionsVoucherH = View.CurrentObject
            pBSCollectionsVoucherH.UnderInvert = True

        ElseIf (Me.View.Id = "BudgetingSystem.BSExpensesVocuherH_DetailView") Then
            Dim pBSExpensesVocuherH As BSExpensesVocuherH = View.CurrentObject
            pBSExpensesVocuherH.UnderInvert = True

        ElseIf (Me.View.Id = "BudgetingSystem.BSJournalVocuherDocH_DetailView") Then
            Dim pBSJournalVocuherDocH As BSJournalVocuherDocH = View.CurrentObject
            pBSJournalVocuherDocH.UnderInvert = True

        ElseIf (Me.View.Id = "BudgetingSystem.BSRepaymentsVocuherH_DetailView") Then
            Dim pBSRepaymentsVocuherH As BSRepaymentsVocuherH = View.CurrentObject
            ' Unlike the Repayments branch of CheckPermissionForActions, this one has no Nothing
            ' check on the current object.
            pBSRepaymentsVocuherH.UnderInvert = True

        ElseIf (Me.View.Id = "BudgetingSystem.BSRevenuesVoucherH_DetailView") Then
            Dim pBSRevenuesVoucherH As BSRevenuesVoucherH = View.CurrentObject
            pBSRevenuesVoucherH.UnderInvert = True

        End If
        ' Commits immediately, so marking a voucher for reversal needs no separate save. A view id
        ' that matches no branch still reaches this commit.
        Me.View.ObjectSpace.CommitChanges()
        ' SaveModel stores the view state in the model. This handler does not change AllowEdit, so
        ' the edit lock stays as it was.
        Me.View.SaveModel()
        ' The action states are not recomputed after this refresh, so InvertVoucher stays shown
        ' until the view is activated again.
        ObjectSpace.Refresh()

    End Sub

End Class
