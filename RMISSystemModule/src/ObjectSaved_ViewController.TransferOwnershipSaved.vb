' Moves an agreement from one customer to another by running raw SQL through the XPO session
' behind the view's object space, and for full transfers also re-bills each outstanding amount.
' Every branch first repoints the agreement rows in three tables at the new customer. In the
' non-subscription branch, each open RMISDBDetail is closed by issuing a credit note to the old
' customer and a debit note to the new one for the unpaid balance, and stored procedures then post
' distributions for both notes. All writes bypass the object model, so the method ends by flagging
' the transfer as saved and refreshing the object space to reload what changed underneath it.
Imports DevExpress.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.SystemModule

Partial Public Class ObjectSaved_ViewController
    Inherits ViewController
    ''' <summary>
    ''' Runs as an event handler; sender and e are not read, and all input comes from the view's
    ''' current object, which must be an RMISTransferOwnerShip with NEW_CUSTOMER and AGREEMENT set,
    ''' or the first property access fails.
    ''' </summary>
    Private Sub TransferOwnershipSaved(ByVal sender As Object, ByVal e As EventArgs)
        Dim RMISTransferOwnerShip As RMISTransferOwnerShip = TryCast(View.CurrentObject, RMISTransferOwnerShip)
        ' Only the subscription-type transfer (the enum member as named) stops after reassigning
        ' the agreement; every other type also settles the open balances in AvailableAmount.
        If RMISTransferOwnerShip.Tranfer_Type = TransferType.إشتراك_فقط Then
            ' The three UPDATEs key on the agreement's Oid: by Oid in the two agreement tables and
            ' by AgreementNo in the prepayment table, so every row tied to that agreement follows
            ' the new customer.
            Dim sqlquery As String = "Update RMIS_AGREEMENTS Set RMIS_CUSTOMER = '" & RMISTransferOwnerShip.NEW_CUSTOMER.Oid.ToString & "' where Oid = '" & RMISTransferOwnerShip.AGREEMENT.Oid.ToString & "'"
            TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(sqlquery)

            Dim sqlquery1 As String = "Update BIS_AGREEMENTS Set BIS_CUSTOMER = '" & RMISTransferOwnerShip.NEW_CUSTOMER.Oid.ToString & "' where Oid = '" & RMISTransferOwnerShip.AGREEMENT.Oid.ToString & "'"
            TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(sqlquery1)
            Dim sqlquery2 = "Update BIS_PREPAYMENT_AGREEMENTS set Customer ='" & RMISTransferOwnerShip.NEW_CUSTOMER.Oid.ToString & "' where AgreementNo = '" & RMISTransferOwnerShip.AGREEMENT.Oid.ToString & "'"
            TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(sqlquery2)
        Else
            ' Same three reassignments as the subscription branch, repeated here because this
            ' branch goes on to move the money as well.
            Dim sqlquery As String = "Update RMIS_AGREEMENTS Set RMIS_CUSTOMER = '" & RMISTransferOwnerShip.NEW_CUSTOMER.Oid.ToString & "' where Oid = '" & RMISTransferOwnerShip.AGREEMENT.Oid.ToString & "'"
            TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(sqlquery)

            Dim sqlquery1 As String = "Update BIS_AGREEMENTS Set BIS_CUSTOMER = '" & RMISTransferOwnerShip.NEW_CUSTOMER.Oid.ToString & "' where Oid = '" & RMISTransferOwnerShip.AGREEMENT.Oid.ToString & "'"
            TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(sqlquery1)
            Dim sqlquery2 = "Update BIS_PREPAYMENT_AGREEMENTS set Customer ='" & RMISTransferOwnerShip.NEW_CUSTOMER.Oid.ToString & "' where AgreementNo = '" & RMISTransferOwnerShip.AGREEMENT.Oid.ToString & "'"
            TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(sqlquery2)
            ' Each RMISDBDetail in the transfer's AvailableAmount is closed on its source
            ' document, credited back to the old customer, debited to the new customer, and
            ' finally marked as fully paid, in that order.
            For Each RMISAvailableAmount As RMISDBDetail In RMISTransferOwnerShip.AvailableAmount
                If RMISAvailableAmount.DocumentName = "Revenue Invoice" Then
                    ' A revenue invoice is found by serial number in RMISDocHeader and then closed
                    ' by Oid; the query expects at least one match, since ResultSet(0).Rows(0)
                    ' throws on an empty result. NoteNo has single quotes doubled so it stays
                    ' inside the SQL string literal.
                    Dim IDofRevenueInvoice As Guid = CType(TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select Oid from RMISDocHeader where SerialNo = '" & RMISAvailableAmount.NoteNo.ToString.Replace("'", "''") & "'").ResultSet(0).Rows(0).Values(0), Guid)
                    Dim rmisRevenueinvoiceheadersql As String = "Update tblRMISRevenueInvoiceH set EnumProperty = 3,LUDate = GETDATE(),LUUser = '" & CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid.ToString & "' where Oid ='" & IDofRevenueInvoice.ToString & "'"
                    TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(rmisRevenueinvoiceheadersql)
                ElseIf RMISAvailableAmount.DocumentName = "Openning Voucher" Then
                    ' Opening vouchers and debit notes are closed directly by serial number; a
                    ' DocumentName that matches none of the three names skips this step but still
                    ' gets the credit and debit notes below.
                    Dim rmisstartingnoteismissingsql As String = "Update RMIS_STARTING_NOTE_H set InvoiceStatus = 3,LUDate = GETDATE(),LUUser = '" & CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid.ToString & "' where SerialNo = '" & RMISAvailableAmount.NoteNo.ToString.Replace("'", "''") & "'"
                    TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(rmisstartingnoteismissingsql)
                ElseIf RMISAvailableAmount.DocumentName = "Debit Note" Then
                    Dim rmisistartingdebit As String = "Update tblRMISDebitNoteH set InvoiceStatus = 3,LUDate = GETDATE(),LUUser = '" & CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid.ToString & "' where SerialNo = '" & RMISAvailableAmount.NoteNo.ToString.Replace("'", "''") & "'"
                    TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(rmisistartingdebit)
                End If
                ' The credit note key is made by the database with NEWID() beforehand, so the same
                ' Guid can be used for the header, its detail line, the link row and the read-back
                ' lookup.
                Dim NewIDCreditNote1 As Guid = CType(TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select NewID()").ResultSet(0).Rows(0).Values(0), Guid)
                Dim CreditNoteRemarks As String = RMISTransferOwnerShip.SerialNo.ToString() + " إشعار دائن صادر عن سند نقل ملكية إشتراك رقم "
                ' The detail line needs the account flagged IntermediateAccountRMIS = 1, the fund
                ' with SerialNo = 1 and the currency flagged RMISDefaultCurrency = 1; FindObject
                ' returns Nothing when none matches, and the Oid reads in the detail insert then
                ' fail.
                Dim IntermediateAccountRMISCRN As FundAccountingSys.Module.tblAccount = TryCast(ObjectSpace, XPObjectSpace).Session.FindObject(Of FundAccountingSys.Module.tblAccount)(CriteriaOperator.Parse("IntermediateAccountRMIS = 1"))
                Dim PPBCreditNoteFund As FundAccountingSys.Module.tblFund = TryCast(ObjectSpace, XPObjectSpace).Session.FindObject(Of FundAccountingSys.Module.tblFund)(CriteriaOperator.Parse("SerialNo = 1"))
                Dim RMISDefaultcurrency As FundAccountingSys.Module.tblCurrency = TryCast(ObjectSpace, XPObjectSpace).Session.FindObject(Of FundAccountingSys.Module.tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = 1"))
                ' The header goes to the old customer, and its serial is computed inside the
                ' INSERT as MAX(SerialNo)+1 (1 for an empty table). DBSummation and CDSummation
                ' both get the unpaid balance in local currency: with TotalAmount 1000,
                ' PrevPayment 400 and rate 1.5 that is (1000 − 400) × 1.5 = 900.
                Dim sqlquery3 As String = "insert into tblRMISCreditNoteH (Oid ,CreditDate ,CRDate ,LUDate ,CRUser , LUUser ,tblRMISCustomer ,CustomerID ,tblConfRMISCreditNoteStatus ,SerialNo , Remarks,SaveVal,DBSummation,CDSummation  ) values ('" & NewIDCreditNote1.ToString & "',GETDATE(),GETDATE(),GETDATE(),'" & CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid.ToString & "' ,'" & CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid.ToString & "' ,'" & RMISTransferOwnerShip.OLD_CUSTOMER.Oid.ToString & "' ,'" & RMISTransferOwnerShip.OLD_CUSTOMER.SerialNo.ToString & "',(Select Oid from tblConfRMISCreditNoteStatus where SerialNo = 1) ,(Select (ISNULL(Max(SerialNo),0)+ 1) from tblRMISCreditNoteH ),N'" & CreditNoteRemarks.ToString & "',1,'" & ((RMISAvailableAmount.TotalAmount - RMISAvailableAmount.PrevPayment) * RMISAvailableAmount.tblCurrency.RMISCurrencyRate).ToString & "','" & ((RMISAvailableAmount.TotalAmount - RMISAvailableAmount.PrevPayment) * RMISAvailableAmount.tblCurrency.RMISCurrencyRate).ToString & "')"
                TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(sqlquery3)
                ' A single detail line, SerialNo 1, posts that local amount to the intermediate
                ' account, fund and default currency found above, with the default currency's own
                ' rate.
                Dim sqlquery5 As String = "insert into tblRMISCreditNoteD (Oid ,tblRMISCreditNoteH,SerialNo  ,CRDate ,LUDate ,CRUser , LUUser ,Account , Fund ,Currency, CurrencyRate,Amount) values (NEWID(),'" & NewIDCreditNote1.ToString & "',1,GETDATE(),GETDATE(),'" & CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid.ToString & "' ,'" & CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid.ToString & "'  ,'" & IntermediateAccountRMISCRN.Oid.ToString & "','" & PPBCreditNoteFund.Oid.ToString & "','" & RMISDefaultcurrency.Oid.ToString & "','" & RMISDefaultcurrency.RMISCurrencyRate.ToString & "','" & ((RMISAvailableAmount.TotalAmount - RMISAvailableAmount.PrevPayment) * RMISAvailableAmount.tblCurrency.RMISCurrencyRate).ToString & "')"
                TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(sqlquery5)
                ' Links the detail row to the new credit note in the many-to-many table, which is
                ' how RMISCreditNoteH.RMISDBDetails finds it once the header is read back.
                Dim sqlquery12 As String = "insert into tblRMISCreditNoteHtblRMISCreditNoteHs_RMISDBDetailRMISDBDetails (RMISDBDetails,tblRMISCreditNoteHs,Oid) values('" & RMISAvailableAmount.Oid.ToString & "','" & NewIDCreditNote1.ToString & "',NEWID())"
                TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(sqlquery12)
                ' AmountToPaid gets the balance in document currency and LocaAmount the same
                ' balance converted: 600 and 900 in the example above.
                Dim RMISAvailableAmountsql As String = "Update RMISDBDetail set AmountToPaid ='" & (RMISAvailableAmount.TotalAmount - RMISAvailableAmount.PrevPayment).ToString & "',LocaAmount = '" & ((RMISAvailableAmount.TotalAmount - RMISAvailableAmount.PrevPayment) * RMISAvailableAmount.tblCurrency.RMISCurrencyRate).ToString & "' where Oid = '" & RMISAvailableAmount.Oid.ToString & "'"
                TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(RMISAvailableAmountsql)
                ' Reading the header back as an object gives access to its RMISDBDetails and
                ' tblRMISCreditNoteDs collections, which the distribution procedures below walk.
                Dim RMISCreditNoteH As tblRMISCreditNoteH = TryCast(ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISCreditNoteH)(CriteriaOperator.Parse("Oid ='" & NewIDCreditNote1.ToString & "'"))
                ' One past the largest RMISDBDetail serial is passed to every credit-note
                ' distribution call in this iteration.
                Dim SerialNumberSearch As Integer = CInt(TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select MAX (SerialNo ) from RMISDBDetail").ResultSet(0).Rows(0).Values(0))
                SerialNumberSearch += 1
                ' For each linked detail, the amount passed is that detail's TotalAmount minus the
                ' PrevPayment of the current AvailableAmount item, in document currency. Details
                ' with an agreement go to procedure 1 with its AGREEMENT_ID; the rest go to
                ' procedure 2, which takes no agreement argument.
                For Each tblRMISdbdetailforcreditnote As RMISDBDetail In RMISCreditNoteH.RMISDBDetails
                    If Not IsNothing(tblRMISdbdetailforcreditnote.AgreementNo) Then
                        Dim DistributionForCreditNote1 = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISCustomerBDistributionCreditNote1", New OperandValue(CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid), New OperandValue(RMISCreditNoteH.tblRMISCustomer.Oid), New OperandValue(tblRMISdbdetailforcreditnote.NoteDate), New OperandValue(tblRMISdbdetailforcreditnote.InvoiceStatus), New OperandValue(tblRMISdbdetailforcreditnote.RevenueName.Oid), New OperandValue(tblRMISdbdetailforcreditnote.AgreementNo.AGREEMENT_ID), New OperandValue(tblRMISdbdetailforcreditnote.tblCurrency.Oid), New OperandValue(tblRMISdbdetailforcreditnote.tblCurrency.RMISCurrencyRate), New OperandValue(tblRMISdbdetailforcreditnote.NoteNo), New OperandValue(tblRMISdbdetailforcreditnote.DocumentName), New OperandValue(RMISCreditNoteH.SerialNo), New OperandValue((tblRMISdbdetailforcreditnote.TotalAmount - RMISAvailableAmount.PrevPayment)), New OperandValue(SerialNumberSearch))
                    Else
                        Dim DistributionForCreditNote1 = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISCustomerBDistributionCreditNote2", New OperandValue(CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid), New OperandValue(RMISCreditNoteH.tblRMISCustomer.Oid), New OperandValue(tblRMISdbdetailforcreditnote.NoteDate), New OperandValue(tblRMISdbdetailforcreditnote.InvoiceStatus), New OperandValue(tblRMISdbdetailforcreditnote.RevenueName.Oid), New OperandValue(tblRMISdbdetailforcreditnote.tblCurrency.Oid), New OperandValue(tblRMISdbdetailforcreditnote.tblCurrency.RMISCurrencyRate), New OperandValue(tblRMISdbdetailforcreditnote.NoteNo), New OperandValue(tblRMISdbdetailforcreditnote.DocumentName), New OperandValue(RMISCreditNoteH.SerialNo), New OperandValue((tblRMISdbdetailforcreditnote.TotalAmount - RMISAvailableAmount.PrevPayment)), New OperandValue(SerialNumberSearch))
                    End If

                Next
                ' Each credit note detail line is posted through the third procedure with its own
                ' amount, currency, rate and account, under the header's serial and the old
                ' customer.
                For Each rmiscreditnotedistribution As tblRMISCreditNoteD In RMISCreditNoteH.tblRMISCreditNoteDs
                    Dim DistributionForCreditNote3 = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISCustomerBDistributionCerditNote3", New OperandValue(CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid), New OperandValue(rmiscreditnotedistribution.Amount), New OperandValue(rmiscreditnotedistribution.Currency.Oid), New OperandValue(rmiscreditnotedistribution.Currency.RMISCurrencyRate), New OperandValue(RMISCreditNoteH.SerialNo), New OperandValue(rmiscreditnotedistribution.Account.Oid), New OperandValue(RMISCreditNoteH.tblRMISCustomer.Oid), New OperandValue(SerialNumberSearch))
                Next
                ' The debit note follows the same pattern as the credit note: key from NEWID(),
                ' serial as MAX+1 inside the INSERT, then a read-back by that key.
                Dim NewIDDebit1 As Guid = CType(TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select NewID()").ResultSet(0).Rows(0).Values(0), Guid)
                Dim DebitNoteRemarks As String = RMISTransferOwnerShip.SerialNo.ToString() + " إشعار مدين صادر عن سند نقل ملكية رقم "
                ' DebitNoteType 5 and InvoiceStatus 1 are fixed. The header belongs to the new
                ' customer, and TotalAmount holds the balance in document currency (600 in the
                ' example), not the local amount.
                Dim sqlquery4 As String = "insert into tblRMISDebitNoteH (Oid,DebitNoteType ,DocDate ,CRDate ,LUDate ,CRUser , LUUser ,tblRMISCustomer ,CustomerID ,tblConfRMISDebitNoteStatus ,SerialNo , Remarks , InvoiceStatus ,TotalAmount  ) values ('" & NewIDDebit1.ToString & "' , 5,GETDATE(),GETDATE(),GETDATE(),'" & CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid.ToString & "' ,'" & CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid.ToString & "' ,'" & RMISTransferOwnerShip.NEW_CUSTOMER.Oid.ToString & "' ,'" & RMISTransferOwnerShip.NEW_CUSTOMER.SerialNo.ToString & "',(Select Oid from tblConfRMISDebitNoteStatus where SerialNo = 1) ,(Select (ISNULL(Max(SerialNo),0)+ 1) from tblRMISDebitNoteH ),N'" & DebitNoteRemarks.ToString & "',1,'" & (RMISAvailableAmount.TotalAmount - RMISAvailableAmount.PrevPayment).ToString & "')"
                TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(sqlquery4)
                ' The header is read back because its SerialNo is only known after the INSERT
                ' computed it, and the detail line stores it as NoteNo.
                Dim rmisdebitnoteh = TryCast(ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISDebitNoteH)(CriteriaOperator.Parse("Oid='" & NewIDDebit1.ToString & "'"))
                If Not IsNothing(RMISAvailableAmount.AgreementNo) Then
                    ' The detail records crAmount in document currency and LocalcrAmount
                    ' converted, plus currency, rate and revenue name; AgreementNo is written only
                    ' when the source detail has one, because the other insert leaves that column
                    ' out.
                    Dim sqlquery7 As String = "insert into tblRMISDebitNoteD (Oid ,tblRMISDebitNoteH ,CRUser ,LUUser ,CRDate ,LUDate ,crAmount ,LocalcrAmount ,Currency ,CurrencyRate  ,CrRevenueName ,AgreementNo,NoteNo) values (NEWID(),'" & NewIDDebit1.ToString & "' ,'" & CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid.ToString & "','" & CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid.ToString & "' ,GETDATE(),GETDATE(),'" & (RMISAvailableAmount.TotalAmount - RMISAvailableAmount.PrevPayment).ToString & "','" & ((RMISAvailableAmount.TotalAmount - RMISAvailableAmount.PrevPayment) * RMISAvailableAmount.tblCurrency.RMISCurrencyRate).ToString & "','" & RMISAvailableAmount.tblCurrency.Oid.ToString & "' ,'" & RMISAvailableAmount.tblCurrency.RMISCurrencyRate.ToString & "' ,'" & RMISAvailableAmount.RevenueName.Oid.ToString & "','" & RMISAvailableAmount.AgreementNo.Oid.ToString & "','" & rmisdebitnoteh.SerialNo.ToString & "')"
                    TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(sqlquery7)
                Else
                    Dim sqlquery7 As String = "insert into tblRMISDebitNoteD (Oid ,tblRMISDebitNoteH ,CRUser ,LUUser ,CRDate ,LUDate ,crAmount ,LocalcrAmount ,Currency ,CurrencyRate  ,CrRevenueName ,NoteNo) values (NEWID(),'" & NewIDDebit1.ToString & "' ,'" & CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid.ToString & "','" & CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid.ToString & "' ,GETDATE(),GETDATE(),'" & (RMISAvailableAmount.TotalAmount - RMISAvailableAmount.PrevPayment).ToString & "','" & ((RMISAvailableAmount.TotalAmount - RMISAvailableAmount.PrevPayment) * RMISAvailableAmount.tblCurrency.RMISCurrencyRate).ToString & "','" & RMISAvailableAmount.tblCurrency.Oid.ToString & "','" & RMISAvailableAmount.tblCurrency.RMISCurrencyRate.ToString & "','" & RMISAvailableAmount.RevenueName.Oid.ToString & "','" & rmisdebitnoteh.SerialNo.ToString & "')"
                    TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(sqlquery7)
                End If

                ' The serial seed is read again here instead of reusing SerialNumberSearch, so it
                ' reflects RMISDBDetail as it stands after the credit-note procedures have run.
                Dim SerialNumberSearch1 As Integer = CInt(TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select MAX (SerialNo ) from RMISDBDetail").ResultSet(0).Rows(0).Values(0))
                SerialNumberSearch1 += 1
                ' Both debit-note procedures share SerialNumberSearch1; the first is keyed by the
                ' new header's Guid, and the second by its serial, customer and TotalAmount.
                Dim DistributionForCreditNote1aa = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISCustomerBDistributionDbitNote", New OperandValue(CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid), New OperandValue(NewIDDebit1), New OperandValue(SerialNumberSearch1))
                Dim DistributionForDebitNote1 = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISCustomerBDistributionDbitNote1", New OperandValue(CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid), New OperandValue(rmisdebitnoteh.SerialNo), New OperandValue(rmisdebitnoteh.tblRMISCustomer.Oid), New OperandValue(rmisdebitnoteh.TotalAmount), New OperandValue(SerialNumberSearch1))
                ' Setting PrevPayment to TotalAmount leaves no balance (1000 − 1000 = 0), and
                ' TranferOwnerShip records which transfer settled the row. All amounts above came
                ' from the in-memory object, so this write has to come after them.
                Dim sqlquery8 As String = "Update RMISDBDetail set InvoiceStatus = 3 ,LUDate = GETDATE(),LUUser ='" & CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid.ToString & "',PrevPayment = '" & RMISAvailableAmount.TotalAmount.ToString & "',TranferOwnerShip ='" & RMISTransferOwnerShip.Oid.ToString & "' where Oid = '" & RMISAvailableAmount.Oid.ToString & "'"
                TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(sqlquery8)
                ' Also closes every other RMISDBDetail row that shares this row's SerialNo, NoteNo
                ' and DocumentName, so sibling rows of the same document end up in status 3 too.
                Dim sqlquery11 As String = "Update RMISDBDetail set InvoiceStatus = 3 ,LUDate = GETDATE(),LUUser ='" & CType(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), SecuritySystemUserBase).Oid.ToString & "' where SerialNo = '" & RMISAvailableAmount.SerialNo.ToString & "' and NoteNo ='" & RMISAvailableAmount.NoteNo.ToString.Replace("'", "''") & "' and DocumentName = '" & RMISAvailableAmount.DocumentName.ToString.Replace("'", "''") & "'"
                TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(sqlquery11)
            Next
        End If

        ' Runs for both transfer types once the updates above are done, marking the transfer
        ' document itself as saved.
        Dim sqlquery17 As String = "Update RMISTransferOwnerShip set SaveVal = 1 where Oid = '" & RMISTransferOwnerShip.Oid.ToString & "'"
        TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(sqlquery17)
        ' Reloads the object space so the view and cached objects pick up rows that were changed
        ' by direct SQL instead of through the session.
        ObjectSpace.Refresh()
    End Sub
End Class
