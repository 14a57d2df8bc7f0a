' Two event handlers of this controller create revenue bills for the current RMIS_CREATE_BILLS
' object by sending SQL and stored-procedure calls straight through the XPO session.
' MemStudInvoices_Created walks the selected payers. For each one it reserves a GUID and the next
' serial number, then inserts a document header, an invoice header typed by the payer's numbers,
' and one detail line shaped by which sub-revenues are set. Munic_Invoices first checks whether
' detail rows for the chosen revenue already have a current-year date. If none do, it passes bill
' creation for all areas or one area to a stored procedure. Both handlers need REVENUE to be
' chosen first.
Imports System
Imports System.Linq

Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base.ReportsV2
Imports DevExpress.Utils
Imports DevExpress.Xpo.DB

Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Model

Partial Public Class ObjectSaved_ViewController
    Inherits ViewController

    ''' <summary>
    ''' Handler that turns each selected payer into one invoice header and one detail line. The rows
    ''' written for a payer are tied together by one GUID, OIDD. Nothing is written when REVENUE is
    ''' empty.
    ''' </summary>
    Private Sub MemStudInvoices_Created(ByVal sender As Object, ByVal e As EventArgs)

        ' The current object's REVENUE, SubRevenue, SubSubRevenue and payer collection drive every
        ' insert below.
        Dim DT As RMIS_CREATE_BILLS = TryCast(Me.View.CurrentObject, RMIS_CREATE_BILLS)
        If Not IsNothing(DT.REVENUE) Then
            Dim BillsCreated As Boolean = False

            If Not IsNothing(DT.DomainObjss) Then
                For Each dm As DomainObj In DT.DomainObjss
                    If dm.Selected = True Then
                        ' Payers with both a non-zero student number and a non-zero member number
                        ' are skipped, so only payers with at least one zero number are billed.
                        If dm.Customer.StudentNo <> 0 And dm.Customer.MemberNo <> 0 Then Continue For

                        ' A fresh GUID from the server's NEWID() becomes the document header key
                        ' and the invoice header key, and it is also the detail line's link to its
                        ' header.
                        Dim OIDD As Guid = CType(TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select NEWID() ").ResultSet(0).Rows(0).Values(0), Guid)
                        ' The next serial number is the current maximum plus one, read again for
                        ' each payer. For example, a maximum of 41 gives 42 for this payer and 43
                        ' for the next, because the insert below raises the maximum.
                        Dim Sr_No As Long = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select MAX(SerialNo) From RMISDocHeader").ResultSet(0).Rows(0).Values(0)
                        Sr_No = Sr_No + 1
                        Dim INV_STATUS As tblConfRMISRevenueInvoiceStatus = TryCast(ObjectSpace, XPObjectSpace).Session.FindObject(Of tblConfRMISRevenueInvoiceStatus)(CriteriaOperator.Parse("SerialNo = 1"))
                        Dim CrUser As SecuritySystemUser = TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                        ' The default currency supplies the currency key and rate written into
                        ' both header and detail. With a rate of 1.5, an amount of 100 gives a
                        ' local amount of 150 below.
                        Dim CU As FundAccountingSys.Module.tblCurrency = TryCast(ObjectSpace, XPObjectSpace).Session.FindObject(Of FundAccountingSys.Module.tblCurrency)(CriteriaOperator.Parse("isDefault = 1"))
                        Dim CrrRate As Double = CU.CurrencyRate

                        ' The document header must exist with OIDD before the invoice header
                        ' reuses the same GUID as its own oid.
                        TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into RMISDocHeader (OID,SerialNo) values ('" + OIDD.ToString + "','" + Sr_No.ToString + "')")

                        ' A payer with StudentNo 0 gets RInvoiceType 3, even if MemberNo is also
                        ' 0. Otherwise a payer with MemberNo 0 gets type 4. A payer with both
                        ' numbers non-zero was skipped above.
                        If dm.Customer.StudentNo = 0 Then
                            ' Fixed values written here are EnumProperty 1, TranferStatus 1,
                            ' SaveVal 1 and RInvoiceType 3. The creating and last-updating user
                            ' are both the current user, and all three dates come from the server
                            ' clock.
                            TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into tblRMISRevenueInvoiceH (oid,InvoiceDate " + _
                                                                                   " ,EnumProperty " + _
                                                                                   ",TotalAmount  " + _
                                                                                   " ,tblRMISCustomer " + _
                                                                                   " ,CRDate " + _
                                                                                   ",LUDate " + _
                                                                                   ",CRUser,LUUser " + _
                                                                                   ",Currency " + _
                                                                                   " ,CurrencyRate " + _
                                                                                   ",TranferStatus,SaveVal,RInvoiceType" + _
                                                                                   ")" + _
                                                                                   " values('" + OIDD.ToString + "',GETDATE(),1,'" + dm.Amount.ToString + "','" + dm.Customer.Oid.ToString + "',GETDATE(),GETDATE(),'" + CrUser.Oid.ToString + "','" + CrUser.Oid.ToString + "','" + CU.Oid.ToString + "','" + CrrRate.ToString + "',1,1,3)")

                            ' The procedure gets the same GUID, amount, payer and current user as
                            ' the header insert, so both stay keyed to OIDD. Its result is not
                            ' read.
                            Dim PERInvH As SelectedData = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISInsertPeriodicInvoiceH", New OperandValue() {New OperandValue(OIDD), New OperandValue(dm.Amount), New OperandValue(dm.Customer.Oid), New OperandValue(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid)})

                        ElseIf dm.Customer.MemberNo = 0 Then
                            ' Same insert as the branch above except that RInvoiceType is 4.
                            TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into tblRMISRevenueInvoiceH (oid,InvoiceDate " + _
                                                                                   " ,EnumProperty " + _
                                                                                   ",TotalAmount  " + _
                                                                                   " ,tblRMISCustomer " + _
                                                                                   " ,CRDate " + _
                                                                                   ",LUDate " + _
                                                                                   ",CRUser,LUUser " + _
                                                                                   ",Currency " + _
                                                                                   " ,CurrencyRate " + _
                                                                                   ",TranferStatus,SaveVal,RInvoiceType" + _
                                                                                   ")" + _
                                                                                   " values('" + OIDD.ToString + "',GETDATE(),1,'" + dm.Amount.ToString + "','" + dm.Customer.Oid.ToString + "',GETDATE(),GETDATE(),'" + CrUser.Oid.ToString + "','" + CrUser.Oid.ToString + "','" + CU.Oid.ToString + "','" + CrrRate.ToString + "',1,1,4)")

                            Dim PERInvH As SelectedData = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISInsertPeriodicInvoiceH", New OperandValue() {New OperandValue(OIDD), New OperandValue(dm.Amount), New OperandValue(dm.Customer.Oid), New OperandValue(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid)})
                        End If
                        ' The detail line's SerialNo is the count of detail rows already linked to
                        ' this header plus one. With no rows yet, the count is 0 and the line gets
                        ' 1.
                        Dim REVINVCOUNT As Integer = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(" select Count(SerialNo) from tblRMISRevenueInvoiced  where tblRMISRevenueInvoiceH = '" + OIDD.ToString + "'").ResultSet(0).Rows(0).Values(0)
                        REVINVCOUNT = REVINVCOUNT + 1

                        ' The detail's shape follows which sub-revenue levels are set: both,
                        ' SubRevenue only, or neither. A SubSubRevenue set without a SubRevenue
                        ' falls to the last branch, so neither sub column is written.
                        If Not IsNothing(DT.SubRevenue) And Not IsNothing(DT.SubSubRevenue) Then
                            TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into tblRMISRevenueInvoiced (oid,RevenueTotalAmount,RevenueName " + _
                                                                               ",Currency " + _
                                                                               ",tblRMISRevenueInvoiceH " + _
                                                                               ",tblRMISCustomer  " + _
                                                                               ",RevenueStatus ,RevenueDate," + _
                                                                               "SubRevenue ,SubSubRevenue ," + _
                                                                               "SerialNo   ,LUDate ,CRDate ,LUUser ,CRUser,CurrencyRate ,LocalCrAmount  " + _
                                                                               ")values (NEWID(),'" + _
                                                                               dm.Amount.ToString + "' ,'" + DT.REVENUE.Oid.ToString + "','" + CU.Oid.ToString + "','" + OIDD.ToString + "' ,'" + dm.Customer.Oid.ToString + "',1,GETDATE() ,'" + DT.SubRevenue.Oid.ToString + "','" + DT.SubSubRevenue.Oid.ToString + "','" + REVINVCOUNT.ToString + "', GETDATE(),GETDATE(),'" + CrUser.Oid.ToString + "','" + CrUser.Oid.ToString + "','" + CU.CurrencyRate.ToString + "' ,'" + (dm.Amount * CU.CurrencyRate).ToString + "')")

                            ' This procedure receives both sub-revenue keys but neither the header
                            ' GUID nor the serial number.
                            Dim PERIODICD As SelectedData = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISInsertPeriodicInvoiceD", New OperandValue() {New OperandValue(dm.Customer.Oid), New OperandValue(DT.REVENUE.Oid), New OperandValue(DT.SubRevenue.Oid), New OperandValue(DT.SubSubRevenue.Oid), New OperandValue(dm.Amount), New OperandValue(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid)})
                        ElseIf Not IsNothing(DT.SubRevenue) Then
                            TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into tblRMISRevenueInvoiced (oid,RevenueTotalAmount,RevenueName " + _
                                                                              ",Currency " + _
                                                                              ",tblRMISRevenueInvoiceH " + _
                                                                              ",tblRMISCustomer  " + _
                                                                              ",RevenueStatus ,RevenueDate," + _
                                                                              "SubRevenue  " + _
                                                                              ",SerialNo   ,LUDate ,CRDate ,LUUser ,CRUser,CurrencyRate ,LocalCrAmount  " + _
                                                                              ")values (NEWID(),'" + _
                                                                              dm.Amount.ToString + "' ,'" + DT.REVENUE.Oid.ToString + "','" + CU.Oid.ToString + "','" + OIDD.ToString + "' ,'" + dm.Customer.Oid.ToString + "',1,GETDATE() ,'" + DT.SubRevenue.Oid.ToString + "','" + REVINVCOUNT.ToString + "', GETDATE(),GETDATE(),'" + CrUser.Oid.ToString + "','" + CrUser.Oid.ToString + "','" + CU.CurrencyRate.ToString + "' ,'" + (dm.Amount * CU.CurrencyRate).ToString + "')")
                            ' Unlike the two-level procedure, this one also receives Sr_No, the
                            ' serial number reserved for the document header.
                            Dim PERIODICD As SelectedData = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISInsertPeriodicInvoiceD1", New OperandValue() {New OperandValue(dm.Customer.Oid), New OperandValue(DT.REVENUE.Oid), New OperandValue(DT.SubRevenue.Oid), New OperandValue(dm.Amount), New OperandValue(Sr_No), New OperandValue(TryCast(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid)})
                        Else
                            ' Only the revenue itself is recorded here, and no periodic-detail
                            ' procedure runs for this case.
                            TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into tblRMISRevenueInvoiced (oid,RevenueTotalAmount,RevenueName " + _
                                                                              ",Currency " + _
                                                                              ",tblRMISRevenueInvoiceH " + _
                                                                              ",tblRMISCustomer  " + _
                                                                              ",RevenueStatus ,RevenueDate  " + _
                                                                              ",SerialNo   ,LUDate ,CRDate ,LUUser ,CRUser,CurrencyRate ,LocalCrAmount  " + _
                                                                              ")values (NEWID(),'" + _
                                                                              dm.Amount.ToString + "' ,'" + DT.REVENUE.Oid.ToString + "','" + CU.Oid.ToString + "','" + OIDD.ToString + "' ,'" + dm.Customer.Oid.ToString + "',1,GETDATE() ,'" + REVINVCOUNT.ToString + "', GETDATE(),GETDATE(),'" + CrUser.Oid.ToString + "','" + CrUser.Oid.ToString + "','" + CU.CurrencyRate.ToString + "' ,'" + (dm.Amount * CU.CurrencyRate).ToString + "')")
                        End If
                        ' Set for each billed payer. It stays False if every payer was unselected
                        ' or was skipped for having both numbers.
                        BillsCreated = True

                    End If
                Next
            Else
                ' Shown when the payer collection is Nothing. The check below then skips its own
                ' prompt, so the user sees it only once.
                XtraMessageBox.Show("الرجاء اختيار مكلف واحد على الأقل")
            End If

            ' The success message runs only when at least one payer's bills were written.
            If BillsCreated Then
                XtraMessageBox.Show("تم إنشاء الفواتير")
            ElseIf Not IsNothing(DT.DomainObjss) Then
                ' Reached when payers exist but none were billed, either because none were
                ' selected or because all were skipped. It is the same prompt as the
                ' empty-collection case.
                XtraMessageBox.Show("الرجاء اختيار مكلف واحد على الأقل")
            End If

        Else
            ' Same prompt that Munic_Invoices shows when no revenue is chosen.
            XtraMessageBox.Show("الرجاء اختيار الإيراد اولاً")
        End If
    End Sub
    ''' <summary>
    ''' Handler that creates periodic bills for the chosen revenue at most once per calendar year.
    ''' It leaves the bill work to a stored procedure chosen by area scope.
    ''' </summary>
    Private Sub Munic_Invoices(ByVal sender As Object, ByVal e As EventArgs)
        Dim INV As RMIS_CREATE_BILLS = TryCast(Me.View.CurrentObject, RMIS_CREATE_BILLS)
        ' The year comes from the local machine's date, while CRDate values written by the other
        ' handler come from the server's GETDATE().
        Dim CRUR_YEAR As Integer = Today.Year
        If IsNothing(INV.REVENUE) Then
            XtraMessageBox.Show("الرجاء اختيار الإيراد اولاً")
            Exit Sub
        End If

        ' INV.REVENUE is checked above before its Oid is read here.
        Dim YEARS As SelectStatementResult = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select CRDate from tblRMISRevenueInvoiceD where RevenueName ='" + INV.REVENUE.Oid.ToString + "'").ResultSet(0)
        ' A Visual Basic array bound is the upper index, so this array holds Rows.Length + 1
        ' dates. The spare last slot keeps the default Date, whose year 1 never matches the
        ' current year.
        Dim CURRENT_YEARS(YEARS.Rows.Length) As Date
        Dim cnts As Integer = 0

        For Each YR As SelectStatementResultRow In YEARS.Rows
            ' Each row's CRDate is copied into the array in query order.
            CURRENT_YEARS(cnts) = CType(YR.Values(0), Date)
            cnts = cnts + 1
        Next
        Dim CHECK_YEARS As Integer = 0
        If Not IsNothing(CURRENT_YEARS) Then
            For Each CR As Date In CURRENT_YEARS
                ' One current-year date is enough to set the flag. For example, rows dated in an
                ' earlier year and in the current year set it to 1, and the rest of the loop
                ' changes nothing.
                If CR.Year = CRUR_YEAR Then
                    CHECK_YEARS = 1
                End If
            Next

        End If
        If CHECK_YEARS = 0 Then
            ' The number of sub-revenues under the chosen revenue is passed to whichever procedure
            ' runs.
            Dim Count_SubREV As Integer = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select Count(Oid) From RMISRevenueSub Where tblRMISRevenue = '" + INV.REVENUE.Oid.ToString + "'").ResultSet(0).Rows(0).Values(0)
            ' ALL_AREA takes precedence over AreaName. When neither is set, the handler exits with
            ' no message and SAVE_VAL is left unchanged.
            If INV.ALL_AREA = True Then
                Dim DIDMSR As SelectedData = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISCreatePeriodicBillsAllAreas", New OperandValue() {New OperandValue(INV.REVENUE.Oid), New OperandValue(INV.ALL_AREA), New OperandValue(Count_SubREV), New OperandValue(INV.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid)})
            ElseIf Not IsNothing(INV.AreaName) Then
                ' The parameter order differs from the all-areas call: here the user key comes
                ' before the sub-revenue count. The area is passed by its AreaName value.
                Dim DDD As SelectedData = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISCreatePeriodicBillsOneAreas", New OperandValue() {New OperandValue(INV.REVENUE.Oid), New OperandValue(INV.AreaName.AreaName), New OperandValue(INV.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid), New OperandValue(Count_SubREV)})
            Else
                Exit Sub
            End If
            ' This message appears only after one of the procedures ran.
            XtraMessageBox.Show("تم إنشاء الفواتير بنجاح")
            ' Flags the current object once a procedure has run. The flag is set only on the
            ' in-memory object here.
            INV.SAVE_VAL = True

        Else
            ' Shown instead of creating bills when a detail row for this revenue already has a
            ' current-year date.
            XtraMessageBox.Show("تم إنشاء فواتير للإيراد المختار")
        End If
    End Sub
End Class
