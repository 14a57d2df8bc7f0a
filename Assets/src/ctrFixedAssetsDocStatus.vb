' Moves fixed-asset vouchers (capitalization, sale, exclusion, transfer, custody, returns of
' custody, depreciation) one step along their status sequence. When the new status is flagged
' MakePositive, it gives the voucher the next serial after the highest one stored. Each Update
' handler commits and refreshes, then looks up the highest voucher serial and highest status
' serial with max-join criteria. It advances the status, then commits, saves the view model and
' refreshes before reading the object back. Most handlers then show the linked journal number; the
' custody ones show nothing. The depreciation calculation handler instead runs a stored procedure
' keyed by the voucher's Oid and reloads the results.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Layout
Imports DevExpress.ExpressApp.Templates
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports FundAccountingSys.Module


Partial Public Class ctrFixedAssetsDocStatus
    Inherits ViewController

    ''' <summary>
    ''' InitializeComponent creates the actions named in the Handles clauses below; RegisterActions
    ''' adds that components container's actions to this controller.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub

    ''' <summary>
    ''' The lifecycle overrides only forward to the base class and hold no logic of their own.
    ''' </summary>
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
    ''' Capitalization voucher step. Example: highest voucher serial 41, voucher at status serial 2,
    ''' highest status serial 4, so the voucher moves to status 3. If status 3 is MakePositive, the
    ''' voucher gets serial 42.
    ''' </summary>
    Private Sub UpdateCapitalizationVoucher_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles UpdateCapitalizationVoucher.Execute
        ' Committing before the lookups stores pending edits, so the max queries and the serial
        ' check read saved data; Refresh reloads objects from the database.
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

        ' The handler acts only on the capitalization detail view; in any other view it just
        ' commits and refreshes.
        If View.Id = "assetsCapitalizationVoucherH_DetailView" Then


            Dim Criteria0, Criteria1 As CriteriaOperator
            Dim Criteria0CurrentSerial, Criteria1CurrentSerial As Integer
            ' JoinOperand over the named class with no join condition and Aggregate.Max yields the
            ' largest SerialNo among all stored objects of that class, so FindObject returns the
            ' voucher holding the highest serial. The class is named by string, so renaming the
            ' persistent class means changing this text too.
            Criteria0 = New BinaryOperator("SerialNo", New DevExpress.Data.Filtering.JoinOperand("assetsCapitalizationVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            ' Same max lookup over the status table; the status with the highest SerialNo marks
            ' the end of the sequence.
            Criteria1 = New BinaryOperator("SerialNo", New DevExpress.Data.Filtering.JoinOperand("assetsCapitalizationVoucherStatus", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            Criteria0CurrentSerial = 0
            Dim vcurrentSerial0 As assetsCapitalizationVoucherH
            Dim vcurrentSerial1 As assetsCapitalizationVoucherStatus
            vcurrentSerial0 = ObjectSpace.FindObject(GetType(assetsCapitalizationVoucherH), Criteria0)
            vcurrentSerial1 = ObjectSpace.FindObject(GetType(assetsCapitalizationVoucherStatus), Criteria1)
            Dim LocalCurrentObject As assetsCapitalizationVoucherH = View.CurrentObject
            ' A voucher that already has a positive serial counts as numbered; the handler returns
            ' without advancing its status or committing again.
            If LocalCurrentObject.SerialNo > 0 Then Exit Sub

            ' While no voucher has a positive serial the base stays 0, so the first number handed
            ' out is 1.
            If vcurrentSerial0.SerialNo > 0 Then
                Criteria0CurrentSerial = vcurrentSerial0.SerialNo
            End If
            ' Status serials are treated as consecutive: unless the voucher already sits at the
            ' highest status, it moves to the status whose SerialNo is one greater. That next
            ' status must exist, because its MakePositive flag is read straight away.
            If Not vcurrentSerial1.SerialNo = LocalCurrentObject.assetsStatus.SerialNo Then
                LocalCurrentObject.assetsStatus = ObjectSpace.FindObject(Of assetsCapitalizationVoucherStatus)(New BinaryOperator("SerialNo", LocalCurrentObject.assetsStatus.SerialNo + 1))
                If LocalCurrentObject.assetsStatus.MakePositive Then
                    vcurrentSerial0 = ObjectSpace.FindObject(GetType(assetsCapitalizationVoucherH), Criteria0)
                    ' PreviousSerialNo keeps the value held before numbering, which is zero or
                    ' less here because of the early return.
                    LocalCurrentObject.PreviousSerialNo = LocalCurrentObject.SerialNo
                    Dim vMinNo As FundAccountingSys.Module.tblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 10, BinaryOperatorType.Equal))
                    Dim Val0 As Integer = 0
                    ' The new serial is the highest stored voucher serial plus one: a maximum of
                    ' 41 gives 42, and a table with no numbered voucher gives 1.
                    If Criteria0CurrentSerial < Val0 Then
                        LocalCurrentObject.SerialNo = Val0
                    Else
                        LocalCurrentObject.SerialNo = Criteria0CurrentSerial + 1
                    End If
                End If
            End If
            ' Commits the new status and serial and saves the view's model settings. It then
            ' refreshes, commits and refreshes again, so the object read below reflects the
            ' database.
            View.ObjectSpace.CommitChanges()
            View.SaveModel()
            ObjectSpace.Refresh()
            ObjectSpace.CommitChanges()
            ObjectSpace.Refresh()

            ' Reads the current object again after the refreshes so the journal link used in the
            ' message comes from the saved state.
            LocalCurrentObject = View.CurrentObject
            ' The message carries the SerialNo of the linked JournalNo object and is shown only
            ' when the voucher's current status is MakePositive.
            If LocalCurrentObject.assetsStatus.MakePositive = True Then DevExpress.XtraEditors.XtraMessageBox.Show(" تم انشاء سند قيد الي رقم (" & LocalCurrentObject.JournalNo.SerialNo & ") على النظام المالي المركزي")
        End If
    End Sub
    ''' <summary>
    ''' Sale voucher step, following the capitalization flow against assetsSaleVoucherH, its status
    ''' table and the sale detail view.
    ''' </summary>
    Private Sub UpdateSaleVoucher_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles UpdateSaleVoucher.Execute
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

        If View.Id = "assetsSaleVoucherH_DetailView" Then


            Dim Criteria0, Criteria1 As CriteriaOperator
            Dim Criteria0CurrentSerial, Criteria1CurrentSerial As Integer
            ' Highest sale voucher serial and highest sale status serial, found through the same
            ' max-join criteria.
            Criteria0 = New BinaryOperator("SerialNo", New DevExpress.Data.Filtering.JoinOperand("assetsSaleVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            Criteria1 = New BinaryOperator("SerialNo", New DevExpress.Data.Filtering.JoinOperand("assetsSaleVoucherStatus", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            Criteria0CurrentSerial = 0
            Dim vcurrentSerial0 As assetsSaleVoucherH
            Dim vcurrentSerial1 As assetsSaleVoucherStatus
            vcurrentSerial0 = ObjectSpace.FindObject(GetType(assetsSaleVoucherH), Criteria0)
            vcurrentSerial1 = ObjectSpace.FindObject(GetType(assetsSaleVoucherStatus), Criteria1)
            Dim LocalCurrentObject As assetsSaleVoucherH = View.CurrentObject
            ' Sale vouchers that already carry a serial are left as they are.
            If LocalCurrentObject.SerialNo > 0 Then Exit Sub

            If vcurrentSerial0.SerialNo > 0 Then
                Criteria0CurrentSerial = vcurrentSerial0.SerialNo
            End If
            ' Advances to the next sale status; numbering follows only when that status is
            ' MakePositive.
            If Not vcurrentSerial1.SerialNo = LocalCurrentObject.assetsStatus.SerialNo Then
                LocalCurrentObject.assetsStatus = ObjectSpace.FindObject(Of assetsSaleVoucherStatus)(New BinaryOperator("SerialNo", LocalCurrentObject.assetsStatus.SerialNo + 1))
                If LocalCurrentObject.assetsStatus.MakePositive Then
                    vcurrentSerial0 = ObjectSpace.FindObject(GetType(assetsSaleVoucherH), Criteria0)
                    LocalCurrentObject.PreviousSerialNo = LocalCurrentObject.SerialNo
                    Dim vMinNo As FundAccountingSys.Module.tblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 10, BinaryOperatorType.Equal))
                    Dim Val0 As Integer = 0
                    If Criteria0CurrentSerial < Val0 Then
                        LocalCurrentObject.SerialNo = Val0
                    Else
                        ' Example: highest sale serial 7, so this voucher becomes 8.
                        LocalCurrentObject.SerialNo = Criteria0CurrentSerial + 1
                    End If
                End If
            End If
            ' Same commit, model save and double refresh as the other handlers before the object
            ' is read back.
            View.ObjectSpace.CommitChanges()
            View.SaveModel()
            ObjectSpace.Refresh()
            ObjectSpace.CommitChanges()
            ObjectSpace.Refresh()

            LocalCurrentObject = View.CurrentObject
            ' Journal-number message, shown only when the sale voucher's status is MakePositive.
            If LocalCurrentObject.assetsStatus.MakePositive = True Then DevExpress.XtraEditors.XtraMessageBox.Show(" تم انشاء سند قيد الي رقم (" & LocalCurrentObject.JournalNo.SerialNo & ") على النظام المالي المركزي")
        End If
    End Sub
    ''' <summary>
    ''' Exclusion voucher step, same flow as the capitalization handler against the exclusion tables
    ''' and the exclusion detail view.
    ''' </summary>
    Private Sub UpdateExclusionVoucher_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles UpdateExclusionVoucher.Execute
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

        If View.Id = "assetsExclusionVoucherH_DetailView" Then


            Dim Criteria0, Criteria1 As CriteriaOperator
            Dim Criteria0CurrentSerial, Criteria1CurrentSerial As Integer
            ' The max lookups name assetsExclusionVoucherH and assetsExclusionVoucherStatus by
            ' string.
            Criteria0 = New BinaryOperator("SerialNo", New DevExpress.Data.Filtering.JoinOperand("assetsExclusionVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            Criteria1 = New BinaryOperator("SerialNo", New DevExpress.Data.Filtering.JoinOperand("assetsExclusionVoucherStatus", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            Criteria0CurrentSerial = 0
            Dim vcurrentSerial0 As assetsExclusionVoucherH
            Dim vcurrentSerial1 As assetsExclusionVoucherStatus
            vcurrentSerial0 = ObjectSpace.FindObject(GetType(assetsExclusionVoucherH), Criteria0)
            vcurrentSerial1 = ObjectSpace.FindObject(GetType(assetsExclusionVoucherStatus), Criteria1)
            Dim LocalCurrentObject As assetsExclusionVoucherH = View.CurrentObject
            ' An exclusion voucher with a positive serial ends the handler here.
            If LocalCurrentObject.SerialNo > 0 Then Exit Sub

            If vcurrentSerial0.SerialNo > 0 Then
                Criteria0CurrentSerial = vcurrentSerial0.SerialNo
            End If
            ' Moves one status forward unless the voucher is already at the highest exclusion
            ' status.
            If Not vcurrentSerial1.SerialNo = LocalCurrentObject.assetsStatus.SerialNo Then
                LocalCurrentObject.assetsStatus = ObjectSpace.FindObject(Of assetsExclusionVoucherStatus)(New BinaryOperator("SerialNo", LocalCurrentObject.assetsStatus.SerialNo + 1))
                If LocalCurrentObject.assetsStatus.MakePositive Then
                    vcurrentSerial0 = ObjectSpace.FindObject(GetType(assetsExclusionVoucherH), Criteria0)
                    LocalCurrentObject.PreviousSerialNo = LocalCurrentObject.SerialNo
                    Dim vMinNo As FundAccountingSys.Module.tblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 10, BinaryOperatorType.Equal))
                    Dim Val0 As Integer = 0
                    If Criteria0CurrentSerial < Val0 Then
                        LocalCurrentObject.SerialNo = Val0
                    Else
                        ' Example: no exclusion voucher numbered yet, so the base is 0 and this
                        ' one becomes 1.
                        LocalCurrentObject.SerialNo = Criteria0CurrentSerial + 1
                    End If
                End If
            End If
            ' Commits and refreshes twice so the JournalNo read below is current.
            View.ObjectSpace.CommitChanges()
            View.SaveModel()
            ObjectSpace.Refresh()
            ObjectSpace.CommitChanges()
            ObjectSpace.Refresh()

            LocalCurrentObject = View.CurrentObject
            ' Shows the linked journal's serial only for a MakePositive status.
            If LocalCurrentObject.assetsStatus.MakePositive = True Then DevExpress.XtraEditors.XtraMessageBox.Show(" تم انشاء سند قيد الي رقم (" & LocalCurrentObject.JournalNo.SerialNo & ") على النظام المالي المركزي")
        End If
    End Sub
    ''' <summary>
    ''' Transfer voucher step: status and numbering follow the shared pattern, but the closing
    ''' message also depends on whether a detail line changed its fund or fixed-asset account.
    ''' </summary>
    Private Sub UpdateTransferVoucher_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles UpdateTransferVoucher.Execute
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

        If View.Id = "assetsTransferVoucherH_DetailView" Then


            Dim Criteria0, Criteria1 As CriteriaOperator
            Dim Criteria0CurrentSerial, Criteria1CurrentSerial As Integer
            ' Highest transfer voucher serial and highest transfer status serial.
            Criteria0 = New BinaryOperator("SerialNo", New DevExpress.Data.Filtering.JoinOperand("assetsTransferVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            Criteria1 = New BinaryOperator("SerialNo", New DevExpress.Data.Filtering.JoinOperand("assetsTransferVoucherStatus", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            Criteria0CurrentSerial = 0
            Dim vcurrentSerial0 As assetsTransferVoucherH
            Dim vcurrentSerial1 As assetsTransferVoucherStatus
            vcurrentSerial0 = ObjectSpace.FindObject(GetType(assetsTransferVoucherH), Criteria0)
            vcurrentSerial1 = ObjectSpace.FindObject(GetType(assetsTransferVoucherStatus), Criteria1)
            Dim LocalCurrentObject As assetsTransferVoucherH = View.CurrentObject
            ' Already-numbered transfer vouchers stop here.
            If LocalCurrentObject.SerialNo > 0 Then Exit Sub

            If vcurrentSerial0.SerialNo > 0 Then
                Criteria0CurrentSerial = vcurrentSerial0.SerialNo
            End If
            ' The voucher steps to the next transfer status; a MakePositive status triggers
            ' numbering.
            If Not vcurrentSerial1.SerialNo = LocalCurrentObject.assetsStatus.SerialNo Then
                LocalCurrentObject.assetsStatus = ObjectSpace.FindObject(Of assetsTransferVoucherStatus)(New BinaryOperator("SerialNo", LocalCurrentObject.assetsStatus.SerialNo + 1))
                If LocalCurrentObject.assetsStatus.MakePositive Then
                    vcurrentSerial0 = ObjectSpace.FindObject(GetType(assetsTransferVoucherH), Criteria0)
                    LocalCurrentObject.PreviousSerialNo = LocalCurrentObject.SerialNo
                    Dim vMinNo As FundAccountingSys.Module.tblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 10, BinaryOperatorType.Equal))
                    Dim Val0 As Integer = 0
                    If Criteria0CurrentSerial < Val0 Then
                        LocalCurrentObject.SerialNo = Val0
                    Else
                        ' Example: highest transfer serial 15, so this voucher becomes 16.
                        LocalCurrentObject.SerialNo = Criteria0CurrentSerial + 1
                    End If
                End If
            End If
            ' Commit, model save and refreshes, so the detail lines read below come from the
            ' database.
            View.ObjectSpace.CommitChanges()
            View.SaveModel()
            ObjectSpace.Refresh()
            ObjectSpace.CommitChanges()
            ObjectSpace.Refresh()


            ' The object is read again so the detail collection and JournalVoucherNo reflect the
            ' saved state.
            LocalCurrentObject = View.CurrentObject

            ' These flags record whether any detail line holds a fund or fixed-asset account
            ' different from its stored old value.
            Dim bAssetsFund As Boolean = False
            Dim bAccountFixedAssets As Boolean = False
            ' The loop stops at the first line that differs in either field. A line whose fund
            ' changed is not also checked for an account change, since either flag alone is enough
            ' for the message.
            For Each item As assetsTransferVoucherD In LocalCurrentObject.assetsTransferVoucherDs
                If Not item.AssetsFund.Equals(item.OldAssetsFund) Then
                    bAssetsFund = True
                    Exit For
                ElseIf Not item.AccountFixedAssets.Equals(item.OldAccountFixedAssets) Then
                    bAccountFixedAssets = True
                    Exit For

                End If
            Next

            ' Example: MakePositive status and one line with a new fund shows the message;
            ' MakePositive with no changed line shows nothing. This message uses JournalVoucherNo
            ' directly instead of a linked journal's SerialNo.
            If LocalCurrentObject.assetsStatus.MakePositive = True And (bAssetsFund Or bAccountFixedAssets) = True Then DevExpress.XtraEditors.XtraMessageBox.Show(" تم انشاء سند قيد الي رقم (" & LocalCurrentObject.JournalVoucherNo & ") على النظام المالي المركزي")
        End If
    End Sub
    ''' <summary>
    ''' Custody voucher step: same status advance and numbering, with a single commit, model save
    ''' and refresh and no message afterward.
    ''' </summary>
    Private Sub UpdateCustodyVoucher_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles UpdateCustodyVoucher.Execute
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

        If View.Id = "assetsCustodyVoucherH_DetailView" Then


            Dim Criteria0, Criteria1 As CriteriaOperator
            Dim Criteria0CurrentSerial, Criteria1CurrentSerial As Integer
            ' Highest custody voucher serial and highest custody status serial, looked up by class
            ' name.
            Criteria0 = New BinaryOperator("SerialNo", New DevExpress.Data.Filtering.JoinOperand("assetsCustodyVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            Criteria1 = New BinaryOperator("SerialNo", New DevExpress.Data.Filtering.JoinOperand("assetsCustodyVoucherStatus", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            Criteria0CurrentSerial = 0
            Dim vcurrentSerial0 As assetsCustodyVoucherH
            Dim vcurrentSerial1 As assetsCustodyVoucherStatus
            vcurrentSerial0 = ObjectSpace.FindObject(GetType(assetsCustodyVoucherH), Criteria0)
            vcurrentSerial1 = ObjectSpace.FindObject(GetType(assetsCustodyVoucherStatus), Criteria1)
            Dim LocalCurrentObject As assetsCustodyVoucherH = View.CurrentObject
            ' A custody voucher that already carries a serial is not processed further.
            If LocalCurrentObject.SerialNo > 0 Then Exit Sub

            If vcurrentSerial0.SerialNo > 0 Then
                Criteria0CurrentSerial = vcurrentSerial0.SerialNo
            End If
            ' Steps the custody status forward unless it is already the last one.
            If Not vcurrentSerial1.SerialNo = LocalCurrentObject.assetsStatus.SerialNo Then
                LocalCurrentObject.assetsStatus = ObjectSpace.FindObject(Of assetsCustodyVoucherStatus)(New BinaryOperator("SerialNo", LocalCurrentObject.assetsStatus.SerialNo + 1))
                If LocalCurrentObject.assetsStatus.MakePositive Then
                    vcurrentSerial0 = ObjectSpace.FindObject(GetType(assetsCustodyVoucherH), Criteria0)
                    LocalCurrentObject.PreviousSerialNo = LocalCurrentObject.SerialNo
                    Dim vMinNo As FundAccountingSys.Module.tblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 10, BinaryOperatorType.Equal))
                    Dim Val0 As Integer = 0
                    If Criteria0CurrentSerial < Val0 Then
                        LocalCurrentObject.SerialNo = Val0
                    Else
                        ' Example: highest custody serial 3 gives this voucher 4.
                        LocalCurrentObject.SerialNo = Criteria0CurrentSerial + 1
                    End If
                End If
            End If
            ' One commit and refresh suffice here because no journal value is read back.
            View.ObjectSpace.CommitChanges()
            View.SaveModel()
            ObjectSpace.Refresh()

        End If
    End Sub
    ''' <summary>
    ''' Returns-of-custody step, the same shape as the custody handler but against its own tables
    ''' and detail view.
    ''' </summary>
    Private Sub UpdateReturnsCustodyVoucher_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles UpdateReturnsCustodyVoucher.Execute
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

        If View.Id = "assetsReturnsCustodyVoucherH_DetailView" Then


            Dim Criteria0, Criteria1 As CriteriaOperator
            Dim Criteria0CurrentSerial, Criteria1CurrentSerial As Integer
            ' Max lookups over assetsReturnsCustodyVoucherH and its status class.
            Criteria0 = New BinaryOperator("SerialNo", New DevExpress.Data.Filtering.JoinOperand("assetsReturnsCustodyVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            Criteria1 = New BinaryOperator("SerialNo", New DevExpress.Data.Filtering.JoinOperand("assetsReturnsCustodyVoucherStatus", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            Criteria0CurrentSerial = 0
            Dim vcurrentSerial0 As assetsReturnsCustodyVoucherH
            Dim vcurrentSerial1 As assetsReturnsCustodyVoucherStatus
            vcurrentSerial0 = ObjectSpace.FindObject(GetType(assetsReturnsCustodyVoucherH), Criteria0)
            vcurrentSerial1 = ObjectSpace.FindObject(GetType(assetsReturnsCustodyVoucherStatus), Criteria1)
            Dim LocalCurrentObject As assetsReturnsCustodyVoucherH = View.CurrentObject
            ' Numbered return vouchers are skipped.
            If LocalCurrentObject.SerialNo > 0 Then Exit Sub

            If vcurrentSerial0.SerialNo > 0 Then
                Criteria0CurrentSerial = vcurrentSerial0.SerialNo
            End If
            ' Next return status by SerialNo plus one; numbering only if it is MakePositive.
            If Not vcurrentSerial1.SerialNo = LocalCurrentObject.assetsStatus.SerialNo Then
                LocalCurrentObject.assetsStatus = ObjectSpace.FindObject(Of assetsReturnsCustodyVoucherStatus)(New BinaryOperator("SerialNo", LocalCurrentObject.assetsStatus.SerialNo + 1))
                If LocalCurrentObject.assetsStatus.MakePositive Then
                    vcurrentSerial0 = ObjectSpace.FindObject(GetType(assetsReturnsCustodyVoucherH), Criteria0)
                    LocalCurrentObject.PreviousSerialNo = LocalCurrentObject.SerialNo
                    Dim vMinNo As FundAccountingSys.Module.tblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 10, BinaryOperatorType.Equal))
                    Dim Val0 As Integer = 0
                    If Criteria0CurrentSerial < Val0 Then
                        LocalCurrentObject.SerialNo = Val0
                    Else
                        ' Example: highest return serial 9 gives this voucher 10.
                        LocalCurrentObject.SerialNo = Criteria0CurrentSerial + 1
                    End If
                End If
            End If
            ' Saves the result with no message afterward, like the custody handler.
            View.ObjectSpace.CommitChanges()
            View.SaveModel()
            ObjectSpace.Refresh()

        End If
    End Sub
    ''' <summary>
    ''' Runs the depreciation calculation for the current depreciation voucher in the database. No
    ''' view id is checked, and the current object is cast to assetsDepreciationVoucherH.
    ''' </summary>
    Private Sub CalculatingDepreciation_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles CalculatingDepreciation.Execute
        ' Saving first lets the stored procedure read the header as edited, including its asset
        ' range.
        ObjectSpace.CommitChanges()
        View.ObjectSpace.CommitChanges()


        Dim LocalCurrentObject As assetsDepreciationVoucherH = View.CurrentObject

        ' Stops with a localized message only when both FromAssetNo and ToAssetNo are empty; one
        ' bound set is enough to continue.
        If IsNothing(LocalCurrentObject.FromAssetNo) And IsNothing(LocalCurrentObject.ToAssetNo) Then
            DevExpress.XtraEditors.XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "MustSelectFromAndToAssets"))
            Exit Sub
        End If
        ' The cast requires an XPO-backed object space, whose Session exposes ExecuteSproc.
        Dim os As DevExpress.ExpressApp.Xpo.XPObjectSpace = ObjectSpace
        ' The voucher's Oid is the single parameter, so the procedure finds the header and its
        ' asset range itself.
        os.Session.ExecuteSproc("CalculatingDepreciationSP", CType(LocalCurrentObject.Oid, DevExpress.Data.Filtering.OperandValue))


        ' The commits, model saves and refresh that follow reload objects from the database so the
        ' view reflects what the procedure changed.
        ObjectSpace.CommitChanges()
        View.ObjectSpace.CommitChanges()
        View.SaveModel()
        ObjectSpace.Refresh()
        ObjectSpace.CommitChanges()
        View.ObjectSpace.CommitChanges()
        View.SaveModel()

    End Sub

    ''' <summary>
    ''' Depreciation voucher step with the shared serial and status pattern but no view id check, so
    ''' it expects the current object to be a depreciation voucher wherever the action runs.
    ''' </summary>
    Private Sub UpdateDepreciationVoucher_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles UpdateDepreciationVoucher.Execute
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()


        Dim Criteria0, Criteria1 As CriteriaOperator
        Dim Criteria0CurrentSerial, Criteria1CurrentSerial As Integer
        ' Highest depreciation voucher serial and highest depreciation status serial.
        Criteria0 = New BinaryOperator("SerialNo", New DevExpress.Data.Filtering.JoinOperand("assetsDepreciationVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
        Criteria1 = New BinaryOperator("SerialNo", New DevExpress.Data.Filtering.JoinOperand("assetsDepreciationVoucherStatus", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
        Criteria0CurrentSerial = 0
        Dim vcurrentSerial0 As assetsDepreciationVoucherH
        Dim vcurrentSerial1 As assetsDepreciationVoucherStatus
        vcurrentSerial0 = ObjectSpace.FindObject(GetType(assetsDepreciationVoucherH), Criteria0)
        vcurrentSerial1 = ObjectSpace.FindObject(GetType(assetsDepreciationVoucherStatus), Criteria1)
        Dim LocalCurrentObject As assetsDepreciationVoucherH = View.CurrentObject
        ' A depreciation voucher with a positive serial is left unchanged.
        If LocalCurrentObject.SerialNo > 0 Then Exit Sub

        If vcurrentSerial0.SerialNo > 0 Then
            Criteria0CurrentSerial = vcurrentSerial0.SerialNo
        End If
        ' Advances to the next depreciation status unless the voucher is already at the highest
        ' one.
        If Not vcurrentSerial1.SerialNo = LocalCurrentObject.assetsStatus.SerialNo Then
            LocalCurrentObject.assetsStatus = ObjectSpace.FindObject(Of assetsDepreciationVoucherStatus)(New BinaryOperator("SerialNo", LocalCurrentObject.assetsStatus.SerialNo + 1))
            If LocalCurrentObject.assetsStatus.MakePositive Then
                vcurrentSerial0 = ObjectSpace.FindObject(GetType(assetsDepreciationVoucherH), Criteria0)
                LocalCurrentObject.PreviousSerialNo = LocalCurrentObject.SerialNo
                Dim vMinNo As FundAccountingSys.Module.tblCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 10, BinaryOperatorType.Equal))
                Dim Val0 As Integer = 0
                If Criteria0CurrentSerial < Val0 Then
                    LocalCurrentObject.SerialNo = Val0
                Else
                    ' Example: highest depreciation serial 5 gives this voucher 6.
                    LocalCurrentObject.SerialNo = Criteria0CurrentSerial + 1
                End If
            End If
        End If
        ' Commits, saves the model and refreshes twice before reading back the journal link.
        View.ObjectSpace.CommitChanges()
        View.SaveModel()
        ObjectSpace.Refresh()
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

        ' The object is read again so JournalNo reflects the database after the refreshes.
        LocalCurrentObject = View.CurrentObject
        ' The journal number is shown only when the depreciation status is MakePositive.
        If LocalCurrentObject.assetsStatus.MakePositive = True Then DevExpress.XtraEditors.XtraMessageBox.Show(" تم انشاء سند قيد الي رقم (" & LocalCurrentObject.JournalNo.SerialNo & ") على النظام المالي المركزي")
    End Sub
End Class
