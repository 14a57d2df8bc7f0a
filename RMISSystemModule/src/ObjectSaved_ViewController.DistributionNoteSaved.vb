' Posts a saved customer balance distribution note straight to the database with SQL run through
' the view's XPO session. It first marks each distributed invoice line as fully or partly paid,
' copies that status onto the line's source document and totals the amounts paid. It then issues
' one debit note per distribution line and a single credit note for the total. Headers and details
' are written with raw inserts, loaded back as objects to read their server-assigned serial
' numbers, and then passed to stored procedures. Every parameterised statement goes through
' ExecuteQueryWithParameters, which maps positional arguments to @p0, @p1 and so on.
Imports System.Windows.Forms
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Templates
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Win
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.ReportsV2
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Utils
Imports DevExpress.Xpo.DB
Imports DevExpress.Data.SqlClient
Imports System.Data.SqlClient
Imports System.Data.OracleClient
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.Chart
Imports DevExpress.XtraCharts
Partial Public Class ObjectSaved_ViewController
    Inherits DevExpress.ExpressApp.ViewController

    ''' <summary>
    ''' Runs the whole posting for the current note. The steps must stay in this order because later
    ''' queries read rows written by earlier ones.
    ''' </summary>
    Private Sub DistributionNoteSaved(ByVal sender As Object, ByVal e As EventArgs)
        ' The current object must be a RMISCustomerBalanceDistributionH. Otherwise TryCast yields
        ' Nothing and the loop below throws.
        Dim distributionNote As RMISCustomerBalanceDistributionH = TryCast(Me.View.CurrentObject, RMISCustomerBalanceDistributionH)
        ' Accumulates AmountToPaid over every detail line and later becomes the total of the
        ' credit note.
        Dim creditvalue As Decimal = 0
        For Each item As RMISDBDetail In distributionNote.RMISDBDetails
            ' Compares the new running payment with the invoice total. With TotalAmount 100 and
            ' PrevPayment 40, paying 60 gives 100, so the line is fully paid (status 3). Paying 30
            ' gives 70, so it is partly paid (status 2). Paying 70 gives 110, which matches
            ' neither branch, so no status is written.
            If item.AmountToPaid + item.PrevPayment = item.TotalAmount Then
                ' The row is matched on SerialNo, NoteNo and DocumentName together. PrevPayment
                ' becomes TotalAmount, which here equals the new sum. LUUser is the Oid of the
                ' current user, read through the session.
                ExecuteQueryWithParameters("Update RMISDBDetail set InvoiceStatus = 3 ,LUDate = GETDATE(),LUUser =@p0,PrevPayment = @p1 where SerialNo = @p2 and NoteNo =@p3 and DocumentName = @p4", (CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId))).Oid.ToString(), item.TotalAmount.ToString, item.SerialNo.ToString, item.NoteNo.ToString, item.DocumentName.ToString)

                ' The source document table is chosen by the exact DocumentName text. Any other
                ' name updates only the RMISDBDetail row.
                If item.DocumentName = "Revenue Invoice" Then
                    ' Revenue invoice headers are keyed by Oid, so the Oid is first resolved from
                    ' RMISDocHeader by the note's serial. Reading Rows(0) throws if no header row
                    ' matches.
                    Dim InvoiceOid As Guid = CType(ExecuteQueryWithParameters("Select Oid from RMISDocHeader where SerialNo = @p0", item.NoteNo.ToString).ResultSet(0).Rows(0).Values(0), Guid)
                    ExecuteQueryWithParameters("Update tblRMISRevenueInvoiceH set EnumProperty = 3,LUDate = GETDATE(),LUUser = @p0 where Oid =@p1", (CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId))).Oid.ToString(), InvoiceOid.ToString)
                ElseIf item.DocumentName = "Openning Voucher" Then
                    ExecuteQueryWithParameters("Update RMIS_STARTING_NOTE_H set InvoiceStatus = 3,LUDate = GETDATE(),LUUser = @p0 where SerialNo = @p1", (CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId))).Oid.ToString(), item.NoteNo.ToString)
                ElseIf item.DocumentName = "Debit Note" Then
                    ExecuteQueryWithParameters("Update tblRMISDebitNoteH set InvoiceStatus = 3,LUDate = GETDATE(),LUUser = @p0 where SerialNo = @p1", (CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId))).Oid.ToString(), item.NoteNo.ToString)
                End If

            ElseIf item.AmountToPaid + item.PrevPayment < item.TotalAmount Then
                ' For a partial payment, PrevPayment is stored as the old value plus AmountToPaid,
                ' so the next distribution continues from the new running total.
                ExecuteQueryWithParameters("Update RMISDBDetail set InvoiceStatus = 2 ,LUDate = GETDATE(),LUUser =@p0,PrevPayment = @p1 where SerialNo = @p2 and NoteNo =@p3 and DocumentName = @p4", (CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId))).Oid.ToString(), (item.PrevPayment + item.AmountToPaid).ToString, item.SerialNo.ToString, item.NoteNo.ToString, item.DocumentName.ToString)

                If item.DocumentName = "Revenue Invoice" Then
                    Dim InvoiceOid As Guid = CType(ExecuteQueryWithParameters("Select Oid from RMISDocHeader where SerialNo = @p0", item.NoteNo.ToString).ResultSet(0).Rows(0).Values(0), Guid)
                    ExecuteQueryWithParameters("Update tblRMISRevenueInvoiceH set EnumProperty = 2,LUDate = GETDATE(),LUUser = @p0 where Oid =@p1", (CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId))).Oid.ToString(), InvoiceOid.ToString)
                ElseIf item.DocumentName = "Openning Voucher" Then
                    ExecuteQueryWithParameters("Update RMIS_STARTING_NOTE_H set InvoiceStatus = 2,LUDate = GETDATE(),LUUser = @p0 where SerialNo = @p1", (CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId))).Oid.ToString(), item.NoteNo.ToString)
                ElseIf item.DocumentName = "Debit Note" Then
                    ExecuteQueryWithParameters("Update tblRMISDebitNoteH set InvoiceStatus = 2,LUDate = GETDATE(),LUUser = @p0 where SerialNo = @p1", (CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId))).Oid.ToString(), item.NoteNo.ToString)
                End If

            End If
            ' Added in every branch, including the over-payment case that changes no status.
            creditvalue += item.AmountToPaid
        Next


        ' Each distribution line produces its own debit note for that line's customer and amount.
        For Each itemd As RMISCustomerBalanceDistributionD In distributionNote.RMISCustomerBalanceDistributionDs

            ' Asks the server for a new GUID so that the header insert, the detail insert, the
            ' lookup and the stored procedure all share one key.
            Dim DebitNoteOid As Guid = CType(CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select NewID()").ResultSet(0).Rows(0).Values(0), Guid)
            Dim debitnotetext As String = distributionNote.SerialNo.ToString & " إشعار مدين صادر عن سند توزيع أرصدة رقم "
            ' Inserts the header as debit note type 3 with InvoiceStatus 1 and the status row
            ' whose SerialNo is 1. SerialNo is computed in SQL as the current maximum plus one: an
            ' empty table gives 1, and a maximum of 12 gives 13.
            ExecuteQueryWithParameters("insert into tblRMISDebitNoteH (Oid,DebitNoteType ,DocDate ,CRDate ,LUDate ,CRUser , LUUser ,tblRMISCustomer ,CustomerID ,tblConfRMISDebitNoteStatus ,SerialNo , Remarks , InvoiceStatus ,TotalAmount  ) values (@p0 , 3,GETDATE(),GETDATE(),GETDATE(),@p1 ,@p2 ,@p3 ,@p4,(Select Oid from tblConfRMISDebitNoteStatus where SerialNo = 1) ,(Select (ISNULL(Max(SerialNo),0)+ 1) from tblRMISDebitNoteH ),@p5,1,@p6)", DebitNoteOid.ToString, CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId)).Oid.ToString(), CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId)).Oid.ToString(), itemd.Customer.Oid.ToString, itemd.Customer.SerialNo.ToString, debitnotetext.ToString, itemd.Amount.ToString)

            ' Loads the row just inserted so that the serial number assigned by SQL can be read
            ' for the detail line and the second procedure.
            Dim debitnote As tblRMISDebitNoteH = CType(ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISDebitNoteH)(CriteriaOperator.Parse("Oid='" & DebitNoteOid.ToString & "'"))


            ' The two inserts differ only in whether the AgreementNo column is filled. Both put
            ' the line amount in crAmount and LocalcrAmount and use the default currency and its
            ' rate.
            If Not IsNothing(itemd.AgreementNo) Then

                ExecuteQueryWithParameters("insert into tblRMISDebitNoteD (Oid ,tblRMISDebitNoteH ,CRUser ,LUUser ,CRDate ,LUDate ,crAmount ,LocalcrAmount ,Currency ,CurrencyRate  ,CrRevenueName ,AgreementNo,NoteNo) values (NEWID(),@p0 ,@p1,@p2 ,GETDATE(),GETDATE(),@p3,@p4,(Select Oid From tblCurrency where RMISDefaultCurrency = 1) ,(Select RMISCurrencyRate From tblCurrency where RMISDefaultCurrency = 1) ,@p5,@p6,@p7)", DebitNoteOid.ToString, CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId)).Oid.ToString(), CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId)).Oid.ToString(), itemd.Amount.ToString, itemd.Amount.ToString, distributionNote.Revenue.Oid.ToString, itemd.AgreementNo.Oid.ToString, debitnote.SerialNo.ToString)

            Else

                ExecuteQueryWithParameters("insert into tblRMISDebitNoteD (Oid ,tblRMISDebitNoteH ,CRUser ,LUUser ,CRDate ,LUDate ,crAmount ,LocalcrAmount ,Currency ,CurrencyRate  ,CrRevenueName ,NoteNo) values (NEWID(),@p0 ,@p1,@p2 ,GETDATE(),GETDATE(),@p3,@p4,(Select Oid From tblCurrency where RMISDefaultCurrency = 1) ,(Select RMISCurrencyRate From tblCurrency where RMISDefaultCurrency = 1) ,@p5,@p6)", DebitNoteOid.ToString, CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId)).Oid.ToString(), CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId)).Oid.ToString(), itemd.Amount.ToString, itemd.Amount.ToString, distributionNote.Revenue.Oid.ToString, debitnote.SerialNo.ToString)

            End If
            ' IDD is the next RMISDBDetail serial. It is recomputed for each debit note because
            ' the procedures below may add rows; a maximum of 57 gives 58.
            Dim IDD As Integer = CType(CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select MAX (SerialNo ) from RMISDBDetail").ResultSet(0).Rows(0).Values(0), Integer)
            IDD = IDD + 1
            ' Procedure arguments are positional, so their order must match the procedure's
            ' parameter list.
            Dim distributionDebitNote As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISCustomerBDistributionDbitNote", New OperandValue(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId)).Oid), New OperandValue(DebitNoteOid), New OperandValue(IDD))

            ' Receives the header's serial, customer and TotalAmount, all taken from the reloaded
            ' object.
            Dim distributionDebitNotec As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISCustomerBDistributionDbitNote1", New OperandValue(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId)).Oid), New OperandValue(debitnote.SerialNo), New OperandValue(debitnote.tblRMISCustomer.Oid), New OperandValue(debitnote.TotalAmount), New OperandValue(IDD))
        Next

        ' A single credit note covers the whole distribution, using a server-generated key as the
        ' debit notes do.
        Dim cridatNote As Guid = CType(CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select NewID()").ResultSet(0).Rows(0).Values(0), Guid)
        Dim cridatenotetext As String = distributionNote.SerialNo.ToString & " إشعار دائن صادر عن سند توزيع أرصدة رقم "
        ' The credit line is posted to the account flagged IntermediateAccountRMIS = 1 and to the
        ' fund whose SerialNo is 1.
        Dim Intermediate As tblAccount = CType(ObjectSpace, XPObjectSpace).Session.FindObject(Of tblAccount)(CriteriaOperator.Parse("IntermediateAccountRMIS = 1"))
        Dim Inter As tblFund = CType(ObjectSpace, XPObjectSpace).Session.FindObject(Of tblFund)(CriteriaOperator.Parse("SerialNo = 1"))
        ' The header is raised for the note's own customer. DBSummation and CDSummation are both
        ' set to creditvalue, and SaveVal is 1.
        ExecuteQueryWithParameters("insert into tblRMISCreditNoteH (Oid ,CreditDate ,CRDate ,LUDate ,CRUser , LUUser ,tblRMISCustomer ,CustomerID ,tblConfRMISCreditNoteStatus ,SerialNo , Remarks,SaveVal,DBSummation,CDSummation  ) values (@p0,GETDATE(),GETDATE(),GETDATE(),@p1 ,@p2 ,@p3 ,@p4,(Select Oid from tblConfRMISCreditNoteStatus where SerialNo = 1) ,(Select (ISNULL(Max(SerialNo),0)+ 1) from tblRMISCreditNoteH ),@p5,1,@p6,@p7)", cridatNote.ToString, CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId)).Oid.ToString(), CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId)).Oid.ToString(), distributionNote.Customer.Oid.ToString, distributionNote.Customer.SerialNo.ToString, cridatenotetext.ToString, creditvalue.ToString, creditvalue.ToString)
        ' Writes one detail line with SerialNo 1 that carries the full creditvalue.
        ExecuteQueryWithParameters("insert into tblRMISCreditNoteD (Oid ,tblRMISCreditNoteH,SerialNo  ,CRDate ,LUDate ,CRUser , LUUser ,Account , Fund ,Currency, CurrencyRate,Amount) values (NEWID(),@p0,1,GETDATE(),GETDATE(),@p1 ,@p2  ,@p3,@p4,(Select Oid From tblCurrency where RMISDefaultCurrency = 1) ,(Select RMISCurrencyRate From tblCurrency where RMISDefaultCurrency = 1),@p5)", cridatNote.ToString, CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId)).Oid.ToString(), CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId)).Oid.ToString(), Intermediate.Oid.ToString, Inter.Oid.ToString, creditvalue.ToString)

        ' Writes link rows between the credit note and each distributed detail line. They must
        ' exist before the credit note is loaded, so that its RMISDBDetails collection includes
        ' them.
        For Each item As RMISDBDetail In distributionNote.RMISDBDetails
            ExecuteQueryWithParameters("insert into tblRMISCreditNoteHtblRMISCreditNoteHs_RMISDBDetailRMISDBDetails (RMISDBDetails,tblRMISCreditNoteHs,Oid) values(@p0,@p1,NEWID())", item.Oid.ToString, cridatNote.ToString)
        Next

        ' Loads the credit note with its linked details and detail lines, which were all inserted
        ' with raw SQL.
        Dim creditnoteObj As tblRMISCreditNoteH = CType(ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISCreditNoteH)(CriteriaOperator.Parse("Oid ='" & cridatNote.ToString & "'"))

        ' IDD1 is computed once and shared by every procedure call for this credit note.
        Dim IDD1 As Integer = CType(CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select MAX (SerialNo ) from RMISDBDetail").ResultSet(0).Rows(0).Values(0), Integer)
        IDD1 = IDD1 + 1
        For Each item As RMISDBDetail In creditnoteObj.RMISDBDetails
            ' The earlier raw UPDATEs bypassed the session, so the cached detail is reloaded. This
            ' makes InvoiceStatus and the other values sent below reflect the new status.
            CType(ObjectSpace, XPObjectSpace).Session.Reload(item)

            ' Detail lines with an agreement use the procedure variant that also takes
            ' AGREEMENT_ID.
            If Not IsNothing(item.AgreementNo) Then
                Dim distributionCredit1 As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISCustomerBDistributionCreditNote1", New OperandValue(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId)).Oid), New OperandValue(creditnoteObj.tblRMISCustomer.Oid), New OperandValue(item.NoteDate), New OperandValue(item.InvoiceStatus), New OperandValue(item.RevenueName.Oid), New OperandValue(item.AgreementNo.AGREEMENT_ID), New OperandValue(item.tblCurrency.Oid), New OperandValue(item.tblCurrency.RMISCurrencyRate), New OperandValue(item.NoteNo), New OperandValue(item.DocumentName), New OperandValue(creditnoteObj.SerialNo), New OperandValue(item.AmountToPaid), New OperandValue(IDD1))
            Else
                Dim distributionCredit2 As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISCustomerBDistributionCreditNote2", New OperandValue(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId)).Oid), New OperandValue(creditnoteObj.tblRMISCustomer.Oid), New OperandValue(item.NoteDate), New OperandValue(item.InvoiceStatus), New OperandValue(item.RevenueName.Oid), New OperandValue(item.tblCurrency.Oid), New OperandValue(item.tblCurrency.RMISCurrencyRate), New OperandValue(item.NoteNo), New OperandValue(item.DocumentName), New OperandValue(creditnoteObj.SerialNo), New OperandValue(item.AmountToPaid), New OperandValue(IDD1))
            End If


        Next

        ' Iterates the credit note's detail lines, including the one inserted above, and passes
        ' each line's amount, currency and account to the third procedure.
        For Each itemz As tblRMISCreditNoteD In creditnoteObj.tblRMISCreditNoteDs
            Dim distributionCredit3 As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISCustomerBDistributionCerditNote3", New OperandValue(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)((DevExpress.ExpressApp.SecuritySystem.CurrentUserId)).Oid), New OperandValue(itemz.Amount), New OperandValue(itemz.Currency.Oid), New OperandValue(itemz.Currency.RMISCurrencyRate), New OperandValue(creditnoteObj.SerialNo), New OperandValue(itemz.Account.Oid), New OperandValue(creditnoteObj.tblRMISCustomer.Oid), New OperandValue(IDD1))
        Next

    End Sub

    Private Function ExecuteQueryWithParameters(ByVal sql As String, ByVal ParamArray values As Object()) As SelectedData
        Dim names(values.Length - 1) As String
        Dim parameters As New QueryParameterCollection()
        For i As Integer = 0 To values.Length - 1
            names(i) = "@p" & i.ToString()
            parameters.Add(New OperandValue(values(i)))
        Next
        Return CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(sql, parameters, names)
    End Function

End Class
