' Replaces the standard delete command with rules chosen per view. For fuel and transport vouchers
' it can set a status on a record instead of removing it, and it can refuse records tied to
' obligations or sales invoices. For claims it only sets a status. For asset-capitalization lines
' it first clears the SelectedAssets flag on the linked source detail lines. Delete branches on
' View.Id. The fuel and transport branches walk args.SelectedObjects and take each record they
' handle out of that list, so the base DeleteObjectsViewController.Delete physically removes only
' what is left. The claim and capitalization branches work in a separate object space from
' Application.ObjectSpaceProvider, which they commit and dispose before the base call or the view
' refresh.
Imports System.Collections.Generic
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo
Imports BudgetingSystem.Module
Imports FundAccountingSys.Module
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports System.ComponentModel.DataAnnotations
Imports Store.Module
Imports HR.Module
Imports AssetsModule.Module

Partial Public Class DeleteAction
	Inherits DevExpress.ExpressApp.SystemModule.DeleteObjectsViewController



    ''' <summary>
    ''' Standard controller construction: RegisterActions(components) follows InitializeComponent,
    ''' so the designer-created component container exists when the actions are registered.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        RegisterActions(components)
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
    End Sub
    Protected Overrides Sub OnDeactivated()
        MyBase.OnDeactivated()
    End Sub
    ''' <summary>
    ''' Dispatches on View.Id, so each view type gets its own deletion rules, and views not matched
    ''' fall to the plain base Delete at the end. The selection list in args is edited in place, and
    ''' every base call sees only what remains in it.
    ''' </summary>
    Protected Overrides Sub Delete(ByVal args As SimpleActionExecuteEventArgs)

        If View.Id = "FuelConsumption_ListView" Or View.Id = "FuelConsumption_DetailView" Then
            Dim skippedSome As Boolean = False
            ' i indexes a shrinking selection. Each handled record is removed and i is reset to 0,
            ' so the scan restarts. Only records the loop leaves alone advance i, and that is what
            ' ends the loop.
            Dim i As Integer = 0

            While (args.SelectedObjects.Count <> 0 And i <> args.SelectedObjects.Count)
                ' Records with SerialNo above 0 are marked rather than deleted; those with
                ' SerialNo of zero or less stay for the base Delete. Example: for [A with SerialNo
                ' 5 and no obligations, B with SerialNo -1], A gets the status whose SerialNo is 2
                ' and is removed, and i returns to 0. B then advances i to 1, which equals Count
                ' 1, so the loop ends and only B is physically deleted.
                If CType(args.SelectedObjects(i), FuelConsumption).SerialNo > 0 Then
                    If CType(args.SelectedObjects(i), FuelConsumption).Obligations.Count = 0 Then
                        CType(args.SelectedObjects(i), FuelConsumption).FuelConsumptionConfStatus = ObjectSpace.FindObject(Of FuelConsumptionConfStatus) _
                            (New BinaryOperator("SerialNo", 2))
                        ' Removing the marked record from args.SelectedObjects keeps it out of the
                        ' base Delete, so it survives with its new status.
                        args.SelectedObjects.Remove(args.SelectedObjects(i))
                        i = 0
                    Else
                        Dim blockedFuel As Boolean = False
                        ' One obligation whose status SerialNo is not 4 blocks the record: it
                        ' leaves the selection unmarked and sets skippedSome for the warning. Exit
                        ' For is needed because the record at i has just been removed.
                        For Each Oblidet As tblObligationsH In CType(args.SelectedObjects(i), FuelConsumption).Obligations
                            If Oblidet.tblConfObligationStatus.SerialNo <> 4 Then
                                skippedSome = True
                                blockedFuel = True
                                args.SelectedObjects.Remove(args.SelectedObjects(i))
                                i = 0
                                Exit For
                            End If

                        Next
                        ' Reached only when every linked obligation has status SerialNo 4; the
                        ' record is then marked exactly like one with no obligations.
                        If Not blockedFuel Then
                            CType(args.SelectedObjects(i), FuelConsumption).FuelConsumptionConfStatus = ObjectSpace.FindObject(Of FuelConsumptionConfStatus) _
                                (New BinaryOperator("SerialNo", 2))
                            args.SelectedObjects.Remove(args.SelectedObjects(i))
                            i = 0
                        End If
                    End If
                Else
                    i = i + 1
                End If
            End While
            ' Persists the status changes before any base Delete, so marked records are saved even
            ' when nothing is left to delete.
            View.ObjectSpace.CommitChanges()
            If skippedSome = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show("لم يتم حذف بعض السندات لإرتباطها بسند إلتزام غير محذوف او غير معكوس", " تنبيه", MessageBoxButtons.OK)
            End If

            ' The base Delete gets only records with SerialNo of zero or less, and the following
            ' commit saves that removal.
            If args.SelectedObjects.Count > 0 Then
                MyBase.Delete(args)

                View.ObjectSpace.CommitChanges()
            End If
        ElseIf View.Id = "TransportVoucherH_ListView" Or View.Id = "TransportVoucherH_DetailView" Then
            ' A single voucher is refused outright, with a warning and no changes, when it links
            ' to a sales invoice or an obligation whose status SerialNo is not 4. hasOblid and
            ' hasSales are true only when the linked record exists and has status SerialNo 4.
            If args.SelectedObjects.Count = 1 Then
                Dim hasOblid As Boolean = False

                If Not IsNothing(CType(args.SelectedObjects(0), TransportVoucherH).Obligation) Then
                    If CType(args.SelectedObjects(0), TransportVoucherH).Obligation.tblConfObligationStatus.SerialNo = 4 Then
                        hasOblid = True
                    End If
                End If

                Dim hasSales As Boolean = False
                If Not IsNothing(CType(args.SelectedObjects(0), TransportVoucherH).SalesInvoice) Then
                    If CType(args.SelectedObjects(0), TransportVoucherH).SalesInvoice.tblConfSalesInvoiceStatus.SerialNo = 4 Then
                        hasSales = True
                    End If
                End If

                If (Not IsNothing(CType(args.SelectedObjects(0), TransportVoucherH).SalesInvoice) And hasSales = False) _
                    Or (Not IsNothing(CType(args.SelectedObjects(0), TransportVoucherH).Obligation) And hasOblid = False) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("لا يمكن حذف السند الا بعد عكس او حذف سند الالتزام وفاتورة المبيعات المرتبطة به", "تنبيه", MessageBoxButtons.OK)
                    Exit Sub
                End If

                ' A voucher with SerialNo above 0 gets the status whose SerialNo is 2 and is kept.
                ' A negative SerialNo goes to the base Delete. A SerialNo of exactly 0 matches
                ' neither branch, so nothing changes.
                If CType(args.SelectedObjects(0), TransportVoucherH).SerialNo > 0 Then
                    CType(args.SelectedObjects(0), TransportVoucherH).TransportVoucherConfStatus = ObjectSpace.FindObject(Of TransportVoucherConfStatus) _
                         (New BinaryOperator("SerialNo", 2))
                    View.ObjectSpace.CommitChanges()
                ElseIf CType(args.SelectedObjects(0), TransportVoucherH).SerialNo < 0 Then
                    MyBase.Delete(args)

                End If

            Else

                Dim hasOblid As Boolean = False
                Dim hasSales As Boolean = False
                Dim skippedSome As Boolean = False
                Dim CheckVoucher As New XPCollection(Of TransportVoucherH)
                Dim i As Integer = 0

                ' Same restart-on-removal scan as the fuel branch. hasOblid and hasSales are reset
                ' on each pass because they describe only the record at i.
                While (args.SelectedObjects.Count <> 0 And i <> args.SelectedObjects.Count)
                    hasOblid = False
                    hasSales = False
                    If Not IsNothing(CType(args.SelectedObjects(i), TransportVoucherH).Obligation) Then
                        If CType(args.SelectedObjects(i), TransportVoucherH).Obligation.tblConfObligationStatus.SerialNo = 4 Then
                            hasOblid = True
                        End If
                    End If

                    If Not IsNothing(CType(args.SelectedObjects(i), TransportVoucherH).SalesInvoice) Then
                        If CType(args.SelectedObjects(i), TransportVoucherH).SalesInvoice.tblConfSalesInvoiceStatus.SerialNo = 4 Then
                            hasSales = True
                        End If
                    End If


                    ' Checks run in order. A voucher is dropped from the selection and counted as
                    ' skipped if it already has the status with SerialNo 2, or if it links to an
                    ' obligation or sales invoice whose status SerialNo is not 4.
                    If CType(args.SelectedObjects(i), TransportVoucherH).TransportVoucherConfStatus.SerialNo = 2 Then
                        args.SelectedObjects.Remove(args.SelectedObjects(i))
                        i = 0
                        skippedSome = True
                    ElseIf (Not IsNothing(CType(args.SelectedObjects(i), TransportVoucherH).Obligation) And hasOblid = False) Then
                        args.SelectedObjects.Remove(args.SelectedObjects(i))
                        i = 0
                        skippedSome = True
                    ElseIf (Not IsNothing(CType(args.SelectedObjects(i), TransportVoucherH).SalesInvoice) And hasSales = False) Then
                        args.SelectedObjects.Remove(args.SelectedObjects(i))
                        i = 0
                        skippedSome = True

                    ElseIf (IsNothing(CType(args.SelectedObjects(i), TransportVoucherH).Obligation) And IsNothing(CType(args.SelectedObjects(i), TransportVoucherH).SalesInvoice) _
                                    And CType(args.SelectedObjects(i), TransportVoucherH).SerialNo > 0) Or
                        (Not IsNothing(CType(args.SelectedObjects(i), TransportVoucherH).Obligation) And hasOblid = True And IsNothing(CType(args.SelectedObjects(i), TransportVoucherH).SalesInvoice)) Or
                        (Not IsNothing(CType(args.SelectedObjects(i), TransportVoucherH).SalesInvoice) And hasSales = True And IsNothing(CType(args.SelectedObjects(i), TransportVoucherH).Obligation)) Then
                        ' Marking applies when the voucher has no links and SerialNo above 0, or
                        ' exactly one link with status SerialNo 4. A voucher linked to both with
                        ' status 4 on each, or unlinked with SerialNo of zero or less, matches
                        ' nothing, advances i and is physically deleted by the base call. Example:
                        ' for [X with no links and SerialNo 3, Y with both links at status 4], X
                        ' is marked and removed, while Y stays and is deleted.
                        CType(args.SelectedObjects(i), TransportVoucherH).TransportVoucherConfStatus = ObjectSpace.FindObject(Of TransportVoucherConfStatus) _
                                (New BinaryOperator("SerialNo", 2))
                        args.SelectedObjects.Remove(args.SelectedObjects(i))
                        i = 0
                    Else
                        i = i + 1
                    End If
                End While
                ' Saves the marks before the remaining vouchers reach the base Delete, which gets
                ' its own commit afterwards.
                View.ObjectSpace.CommitChanges()
                If skippedSome = True Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("لم يتم حذف بعض السندات لإرتباطها بسند إلتزام أو فاتورة شراء", " تنبيه", MessageBoxButtons.OK)
                End If

                If args.SelectedObjects.Count > 0 Then
                    MyBase.Delete(args)

                    View.ObjectSpace.CommitChanges()
                End If

            End If
        ElseIf (View.Id = "") Then
            If args.SelectedObjects.Count = 1 Then
                Dim allData As List(Of TransportVoucherH) = ObjectSpace.GetObjects(Of TransportVoucherH)()
                Dim CurrentSesstion As New Session
                Dim cc As New XPCollection(Of TransportVoucherH)(CurrentSesstion)

                Dim Lod As TransportVoucherH = ObjectSpace.FindObject(Of TransportVoucherH) _
                                                    (New BinaryOperator("Obligation", CType(args.SelectedObjects(0), tblObligationsH)))

                For Each ii As TransportVoucherH In cc
                    Dim ss As String = ii.Oid.ToString
                Next

            Else



                Dim skippedSome As Boolean = False
                Dim CheckVoucher As New XPCollection(Of TransportVoucherH)
                Dim i As Integer = 0

                ' With several rows selected, any voucher linked to a sales invoice or an
                ' obligation is dropped from the selection whatever their statuses. The rest go to
                ' the base Delete, and no commit follows in this branch.
                While (args.SelectedObjects.Count <> 0 And i <> args.SelectedObjects.Count)
                    If Not IsNothing(CType(args.SelectedObjects(i), TransportVoucherH).SalesInvoice) Or _
                        Not IsNothing(CType(args.SelectedObjects(i), TransportVoucherH).Obligation) Then
                        args.SelectedObjects.Remove(args.SelectedObjects(i))
                        i = 0
                        skippedSome = True


                    Else
                        i = i + 1
                    End If
                End While

                If skippedSome = True Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("لم يتم حذف بعض السندات لإرتباطها بسند إلتزام أو فاتورة شراء", " تنبيه", MessageBoxButtons.OK)
                End If

                If args.SelectedObjects.Count > 0 Then
                    MyBase.Delete(args)


                End If
            End If
        ElseIf (View.Id = "Claim_ListView" Or View.Id = "Claim_DetailView") Then


            ' Claims are edited in a separate object space, so none of these edits show in the
            ' view's ObjectSpace until the commit and the Refresh below. The base Delete is never
            ' called here: claims are kept, marked with the status whose SerialNo is 2.
            Dim obj As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
            Dim alltr As IList(Of TransportVoucherH) = obj.GetObjects(Of TransportVoucherH)()
            Dim allData As IList(Of Claim) = obj.GetObjects(Of Claim)()
            Dim allConfObligationStatus As IList(Of ClaimConfStatus) = obj.GetObjects(Of ClaimConfStatus)()
            Dim Session As DevExpress.Xpo.Session = CType(obj, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session
            For Each selectedClaim In args.SelectedObjects
                ' GetObject brings the selected claim into the separate object space, so its
                ' changes are committed with that space.
                Dim currentClaim As Claim = obj.GetObject(CType(selectedClaim, Claim))
                currentClaim.ClaimConfStatus = obj.FindObject(Of ClaimConfStatus) _
                        (New BinaryOperator("SerialNo", 2))
                ' InputBox prompts once for each claim. A cancelled prompt returns an empty
                ' string, and that is stored as the reason.
                Dim text As String = InputBox("أدخل سبب الحذف", "مطالبة رقم " & currentClaim.SerialNo.ToString, "")
                currentClaim.DeletionReasone = text
                ' The collection uses the separate space's session, so clearing Claim on each
                ' linked transport voucher is committed together with the claim's status.
                Dim coll As New XPCollection(Of TransportVoucherH)(Session)
                coll.Criteria = New BinaryOperator("Claim", currentClaim)
                For Each claimTrans As TransportVoucherH In coll
                    claimTrans.Claim = Nothing
                Next
            Next
            obj.CommitChanges()
            obj.Dispose()
            ObjectSpace.Refresh()
        ElseIf View.Id = "assetsCapitalizationVoucherH_assetsCapitalizationVoucherDs_ListView" Then
            ' Clearing the source flags is committed and the separate space disposed before the
            ' base Delete removes the capitalization lines.
            Dim objSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
            ' Source lines are released for every selected row before the base Delete runs.
            For selIndex As Integer = 0 To args.SelectedObjects.Count - 1
                Dim capitalizationLine As Assets.assetsCapitalizationVoucherD = CType(args.SelectedObjects(selIndex), Assets.assetsCapitalizationVoucherD)
                If Not IsNothing(capitalizationLine) Then
                    ' VoucherType is compared with localized captions. The loading-voucher text
                    ' selects the store loading tables, the obligations text selects the
                    ' obligation tables, and any other value falls to journal vouchers. The header
                    ' is found by SerialNo = VoucherNo, then the detail by SerialNo =
                    ' DetailsVoucherNo within that header's Oid.
                    If capitalizationLine.VoucherType = CaptionHelper.GetLocalizedText("Texts", "LoadingVoucherType") Then
                        Dim infHd = objSpace.FindObject(Of Store.tblLoadingVoucherH)(New BinaryOperator("SerialNo", capitalizationLine.VoucherNo))
                        Dim infdt = objSpace.FindObject(Of Store.tblLoadingVoucherD)(CriteriaOperator.Parse("SerialNo = ? AND tblLoadingVoucherH = ?", capitalizationLine.DetailsVoucherNo, infHd.Oid))

                        infdt.SelectedAssets = False

                    ElseIf capitalizationLine.VoucherType = CaptionHelper.GetLocalizedText("Texts", "ObligationsVoucherType") Then

                        Dim infHd = objSpace.FindObject(Of tblObligationsH)(New BinaryOperator("SerialNo", capitalizationLine.VoucherNo))
                        Dim infdt = objSpace.FindObject(Of tblObligationsD)(CriteriaOperator.Parse("SerialNo = ? AND tblObligationsH = ?", capitalizationLine.DetailsVoucherNo, infHd.Oid))
                        infdt.SelectedAssets = False
                    Else

                        Dim infHd = objSpace.FindObject(Of tblJournalVoucherH)(New BinaryOperator("SerialNo", capitalizationLine.VoucherNo))
                        Dim infdt = objSpace.FindObject(Of tblJournalVoucherD)(CriteriaOperator.Parse("SerialNo = ? AND tblJournalVoucherH = ?", capitalizationLine.DetailsVoucherNo, infHd.Oid))
                        infdt.SelectedAssets = False

                    End If

                End If
            Next
            objSpace.CommitChanges()
            objSpace.Dispose()
            MyBase.Delete(args)
        ElseIf View.Id = "assetsCapitalizationVoucherH_ListView" Then

            Dim objSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
            ' A selected header may hold several lines. Each line in its
            ' assetsCapitalizationVoucherDs is resolved to its source detail the same way as in
            ' the line list view, and that detail's SelectedAssets flag is cleared.
            For selIndex As Integer = 0 To args.SelectedObjects.Count - 1

                Dim capitalizationVoucher As Assets.assetsCapitalizationVoucherH = CType(args.SelectedObjects(selIndex), Assets.assetsCapitalizationVoucherH)
                For Each capitalizationLine As Assets.assetsCapitalizationVoucherD In capitalizationVoucher.assetsCapitalizationVoucherDs
                    If Not IsNothing(capitalizationLine) Then

                        If capitalizationLine.VoucherType = CaptionHelper.GetLocalizedText("Texts", "LoadingVoucherType") Then
                            Dim infHd = objSpace.FindObject(Of Store.tblLoadingVoucherH)(New BinaryOperator("SerialNo", capitalizationLine.VoucherNo))
                            Dim infdt = objSpace.FindObject(Of Store.tblLoadingVoucherD)(CriteriaOperator.Parse("SerialNo = ? AND tblLoadingVoucherH = ?", capitalizationLine.DetailsVoucherNo, infHd.Oid))
                            infdt.SelectedAssets = False

                        ElseIf capitalizationLine.VoucherType = CaptionHelper.GetLocalizedText("Texts", "ObligationsVoucherType") Then

                            Dim infHd = objSpace.FindObject(Of tblObligationsH)(New BinaryOperator("SerialNo", capitalizationLine.VoucherNo))
                            Dim infdt = objSpace.FindObject(Of tblObligationsD)(CriteriaOperator.Parse("SerialNo = ? AND tblObligationsH = ?", capitalizationLine.DetailsVoucherNo, infHd.Oid))
                            infdt.SelectedAssets = False
                        Else

                            Dim infHd = objSpace.FindObject(Of tblJournalVoucherH)(New BinaryOperator("SerialNo", capitalizationLine.VoucherNo))
                            Dim infdt = objSpace.FindObject(Of tblJournalVoucherD)(CriteriaOperator.Parse("SerialNo = ? AND tblJournalVoucherH = ?", capitalizationLine.DetailsVoucherNo, infHd.Oid))
                            infdt.SelectedAssets = False

                        End If
                    End If
                Next


            Next
            ' The cleared flags are committed in their own space before the base Delete removes
            ' the headers.
            objSpace.CommitChanges()
            objSpace.Dispose()
            MyBase.Delete(args)

        ElseIf View.Id = "assetsCapitalizationVoucherH_DetailView" Then
            Dim objSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
            ' As in the list view, source lines are released for every selected header.
            For selIndex As Integer = 0 To args.SelectedObjects.Count - 1

                Dim capitalizationVoucher As Assets.assetsCapitalizationVoucherH = CType(args.SelectedObjects(selIndex), Assets.assetsCapitalizationVoucherH)
                For Each capitalizationLine As Assets.assetsCapitalizationVoucherD In capitalizationVoucher.assetsCapitalizationVoucherDs
                    If Not IsNothing(capitalizationLine) Then

                        If capitalizationLine.VoucherType = CaptionHelper.GetLocalizedText("Texts", "LoadingVoucherType") Then
                            Dim infHd = objSpace.FindObject(Of Store.tblLoadingVoucherH)(New BinaryOperator("SerialNo", capitalizationLine.VoucherNo))
                            Dim infdt = objSpace.FindObject(Of Store.tblLoadingVoucherD)(CriteriaOperator.Parse("SerialNo = ? AND tblLoadingVoucherH = ?", capitalizationLine.DetailsVoucherNo, infHd.Oid))
                            infdt.SelectedAssets = False

                        ElseIf capitalizationLine.VoucherType = CaptionHelper.GetLocalizedText("Texts", "ObligationsVoucherType") Then

                            Dim infHd = objSpace.FindObject(Of tblObligationsH)(New BinaryOperator("SerialNo", capitalizationLine.VoucherNo))
                            Dim infdt = objSpace.FindObject(Of tblObligationsD)(CriteriaOperator.Parse("SerialNo = ? AND tblObligationsH = ?", capitalizationLine.DetailsVoucherNo, infHd.Oid))
                            infdt.SelectedAssets = False
                        Else

                            Dim infHd = objSpace.FindObject(Of tblJournalVoucherH)(New BinaryOperator("SerialNo", capitalizationLine.VoucherNo))
                            Dim infdt = objSpace.FindObject(Of tblJournalVoucherD)(CriteriaOperator.Parse("SerialNo = ? AND tblJournalVoucherH = ?", capitalizationLine.DetailsVoucherNo, infHd.Oid))
                            infdt.SelectedAssets = False

                        End If
                    End If
                Next


            Next
            ' Same commit-then-delete order as the header list view, so the flag changes are saved
            ' even if the header removal is later abandoned.
            objSpace.CommitChanges()
            objSpace.Dispose()
            MyBase.Delete(args)


        Else
            ' Views without a rule above use the standard delete unchanged.
            MyBase.Delete(args)
        End If

    End Sub

End Class
