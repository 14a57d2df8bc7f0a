Option Strict Off
Option Explicit On

Partial Public Class DataSet_DBDetail
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP1_DataBaseDetailDataTable
        Inherits Global.System.Data.TypedTableBase(Of SP1_DataBaseDetailRow)
        
        Private columnOid As Global.System.Data.DataColumn
        
        Private columnSerialNo As Global.System.Data.DataColumn
        
        Private columnVoucherName As Global.System.Data.DataColumn
        
        Private columnVoucherForigenName As Global.System.Data.DataColumn
        
        Private columnBVoucherType As Global.System.Data.DataColumn
        
        Private columnJVoucherType As Global.System.Data.DataColumn
        
        Private columnTransTypeofBankVoucher As Global.System.Data.DataColumn
        
        Private columnFundName As Global.System.Data.DataColumn
        
        Private columnFundForigenName As Global.System.Data.DataColumn
        
        Private columnFundSourceName As Global.System.Data.DataColumn
        
        Private columnFundSourceForigenName As Global.System.Data.DataColumn
        
        Private columnActivityName As Global.System.Data.DataColumn
        
        Private columnActivityForigenName As Global.System.Data.DataColumn
        
        Private columnCostCenterName As Global.System.Data.DataColumn
        
        Private columnCostCenterForigenName As Global.System.Data.DataColumn
        
        Private columnProjectName As Global.System.Data.DataColumn
        
        Private columnProjectForigenName As Global.System.Data.DataColumn
        
        Private columnSectorName As Global.System.Data.DataColumn
        
        Private columnSectorForigenName As Global.System.Data.DataColumn
        
        Private columnAccountName As Global.System.Data.DataColumn
        
        Private columnAccountForigenName As Global.System.Data.DataColumn
        
        Private columnTransactionType As Global.System.Data.DataColumn
        
        Private columnAmount As Global.System.Data.DataColumn
        
        Private columnCurrencyName As Global.System.Data.DataColumn
        
        Private columnCurrencyForigenName As Global.System.Data.DataColumn
        
        Private columnlocalAmount As Global.System.Data.DataColumn
        
        Private columnEmployeeName As Global.System.Data.DataColumn
        
        Private columnEmployeeForigenName As Global.System.Data.DataColumn
        
        Private columnPayerName As Global.System.Data.DataColumn
        
        Private columnPayerForigenName As Global.System.Data.DataColumn
        
        Private columnPreparatorName As Global.System.Data.DataColumn
        
        Private columnPreparatorForigenName As Global.System.Data.DataColumn
        
        Private columnPreperatingDate As Global.System.Data.DataColumn
        
        Private columnAuditerName As Global.System.Data.DataColumn
        
        Private columnAuditerForigenName As Global.System.Data.DataColumn
        
        Private columnAduitingDate As Global.System.Data.DataColumn
        
        Private columnPosterName As Global.System.Data.DataColumn
        
        Private columnPosterForigenName As Global.System.Data.DataColumn
        
        Private columnPostingDate As Global.System.Data.DataColumn
        
        Private columnTransDate As Global.System.Data.DataColumn
        
        Private columnPaymentMethod As Global.System.Data.DataColumn
        
        Private columnChequeRef As Global.System.Data.DataColumn
        
        Private columnChequeNo As Global.System.Data.DataColumn
        
        Private columnTransferNo As Global.System.Data.DataColumn
        
        Private columnChequeTransferDate As Global.System.Data.DataColumn
        
        Private columnSupplierBankNO As Global.System.Data.DataColumn
        
        Private columnBankForigenName As Global.System.Data.DataColumn
        
        Private columnBankBranchNo As Global.System.Data.DataColumn
        
        Private columnBankBranchName As Global.System.Data.DataColumn
        
        Private columnBankBranchForigenName As Global.System.Data.DataColumn
        
        Private columnBankName As Global.System.Data.DataColumn
        
        Private columnChequeSource As Global.System.Data.DataColumn
        
        Private columnDescription As Global.System.Data.DataColumn
        
        Private columnShortDescription As Global.System.Data.DataColumn
        
        Private columnManualRef As Global.System.Data.DataColumn
        
        Private columnLineDescription As Global.System.Data.DataColumn
        
        Private columnInvoiceNumber As Global.System.Data.DataColumn
        
        Private columnPurchaseReqNumber As Global.System.Data.DataColumn
        
        Private columnLOANumber As Global.System.Data.DataColumn
        
        Private columnCouncilNo As Global.System.Data.DataColumn
        
        Private columnStoreNoteNumber As Global.System.Data.DataColumn
        
        Private columnInvoiceDate As Global.System.Data.DataColumn
        
        Private columnPurchaseReqDate As Global.System.Data.DataColumn
        
        Private columnLOADate As Global.System.Data.DataColumn
        
        Private columnCouncilDate As Global.System.Data.DataColumn
        
        Private columnStoreNoteDate As Global.System.Data.DataColumn
        
        Private columnInvoiceCurrency As Global.System.Data.DataColumn
        
        Private columnCurrencyRate As Global.System.Data.DataColumn
        
        Private columnInvoiceAmount As Global.System.Data.DataColumn
        
        Private columnInvoiceEQUAmount As Global.System.Data.DataColumn
        
        Private columnPaymentVoucherNo As Global.System.Data.DataColumn
        
        Private columnOppositeVoucherNo As Global.System.Data.DataColumn
        
        Private columnOppositeVoucherDate As Global.System.Data.DataColumn
        
        Private columnGoodsDeliveryNo As Global.System.Data.DataColumn
        
        Private columnGoodsDeliveryDate As Global.System.Data.DataColumn
        
        Private columnItemNo As Global.System.Data.DataColumn
        
        Private columnQuantity As Global.System.Data.DataColumn
        
        Private columnCredit As Global.System.Data.DataColumn
        
        Private columnCreditLocal As Global.System.Data.DataColumn
        
        Private columnDebit As Global.System.Data.DataColumn
        
        Private columnDebitLocal As Global.System.Data.DataColumn
        
        Private columnPriceAverage As Global.System.Data.DataColumn
        
        Private columnNeedReason As Global.System.Data.DataColumn
        
        Private columnVehicleNo As Global.System.Data.DataColumn
        
        Private columnFundID As Global.System.Data.DataColumn
        
        Private columnBankID As Global.System.Data.DataColumn
        
        Private columnCurrencyID As Global.System.Data.DataColumn
        
        Private columnSectorID As Global.System.Data.DataColumn
        
        Private columnProjectID As Global.System.Data.DataColumn
        
        Private columnCostCenterID As Global.System.Data.DataColumn
        
        Private columnActivityID As Global.System.Data.DataColumn
        
        Private columnFundSourceID As Global.System.Data.DataColumn
        
        Private columnAccountID As Global.System.Data.DataColumn
        
        Private columnEmployeeID As Global.System.Data.DataColumn
        
        Private columnSupplierID As Global.System.Data.DataColumn
        
        Private columnAccountRef As Global.System.Data.DataColumn
        
        Private columnAccountRefNativeName As Global.System.Data.DataColumn
        
        Private columnAccountRefForigenName As Global.System.Data.DataColumn
        
        Private columntblCheques As Global.System.Data.DataColumn
        
        Private columnApplied As Global.System.Data.DataColumn
        
        Private columnTreated As Global.System.Data.DataColumn
        
        Private columnAutomatic As Global.System.Data.DataColumn
        
        Private columnOptimisticLockField As Global.System.Data.DataColumn
        
        Private columnGCRecord As Global.System.Data.DataColumn
        
        Private columnIsDownPayment As Global.System.Data.DataColumn
        
        Private columnIsHeader As Global.System.Data.DataColumn
        
        Private columnAssetID As Global.System.Data.DataColumn
        
        Private columnIsInverted As Global.System.Data.DataColumn
        
        Private columnSerialNoDLine As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSP1_DataBaseDetailRow( _
                    ByVal Oid As System.Guid,  _
                    ByVal SerialNo As Long,  _
                    ByVal VoucherName As String,  _
                    ByVal VoucherForigenName As String,  _
                    ByVal BVoucherType As System.Guid,  _
                    ByVal JVoucherType As System.Guid,  _
                    ByVal TransTypeofBankVoucher As String,  _
                    ByVal FundName As String,  _
                    ByVal FundForigenName As String,  _
                    ByVal FundSourceName As String,  _
                    ByVal FundSourceForigenName As String,  _
                    ByVal ActivityName As String,  _
                    ByVal ActivityForigenName As String,  _
                    ByVal CostCenterName As String,  _
                    ByVal CostCenterForigenName As String,  _
                    ByVal ProjectName As String,  _
                    ByVal ProjectForigenName As String,  _
                    ByVal SectorName As String,  _
                    ByVal SectorForigenName As String,  _
                    ByVal AccountName As String,  _
                    ByVal AccountForigenName As String,  _
                    ByVal TransactionType As String,  _
                    ByVal Amount As Double,  _
                    ByVal CurrencyName As String,  _
                    ByVal CurrencyForigenName As String,  _
                    ByVal localAmount As Double,  _
                    ByVal EmployeeName As String,  _
                    ByVal EmployeeForigenName As String,  _
                    ByVal PayerName As String,  _
                    ByVal PayerForigenName As String,  _
                    ByVal PreparatorName As String,  _
                    ByVal PreparatorForigenName As String,  _
                    ByVal PreperatingDate As Date,  _
                    ByVal AuditerName As String,  _
                    ByVal AuditerForigenName As String,  _
                    ByVal AduitingDate As Date,  _
                    ByVal PosterName As String,  _
                    ByVal PosterForigenName As String,  _
                    ByVal PostingDate As Date,  _
                    ByVal TransDate As Date,  _
                    ByVal PaymentMethod As System.Guid,  _
                    ByVal ChequeRef As Long,  _
                    ByVal ChequeNo As Long,  _
                    ByVal TransferNo As Long,  _
                    ByVal ChequeTransferDate As Date,  _
                    ByVal SupplierBankNO As Long,  _
                    ByVal BankForigenName As String,  _
                    ByVal BankBranchNo As Long,  _
                    ByVal BankBranchName As String,  _
                    ByVal BankBranchForigenName As String,  _
                    ByVal BankName As String,  _
                    ByVal ChequeSource As String,  _
                    ByVal Description As String,  _
                    ByVal ShortDescription As String,  _
                    ByVal ManualRef As String,  _
                    ByVal LineDescription As String,  _
                    ByVal InvoiceNumber As Long,  _
                    ByVal PurchaseReqNumber As Long,  _
                    ByVal LOANumber As Long,  _
                    ByVal CouncilNo As Long,  _
                    ByVal StoreNoteNumber As Long,  _
                    ByVal InvoiceDate As Date,  _
                    ByVal PurchaseReqDate As Date,  _
                    ByVal LOADate As Date,  _
                    ByVal CouncilDate As Date,  _
                    ByVal StoreNoteDate As Date,  _
                    ByVal InvoiceCurrency As System.Guid,  _
                    ByVal CurrencyRate As Double,  _
                    ByVal InvoiceAmount As Double,  _
                    ByVal InvoiceEQUAmount As Double,  _
                    ByVal PaymentVoucherNo As Long,  _
                    ByVal OppositeVoucherNo As Long,  _
                    ByVal OppositeVoucherDate As Date,  _
                    ByVal GoodsDeliveryNo As Long,  _
                    ByVal GoodsDeliveryDate As Date,  _
                    ByVal ItemNo As Long,  _
                    ByVal Quantity As Double,  _
                    ByVal Credit As Double,  _
                    ByVal CreditLocal As Double,  _
                    ByVal Debit As Double,  _
                    ByVal DebitLocal As Double,  _
                    ByVal PriceAverage As Double,  _
                    ByVal NeedReason As String,  _
                    ByVal VehicleNo As Long,  _
                    ByVal FundID As System.Guid,  _
                    ByVal BankID As System.Guid,  _
                    ByVal CurrencyID As System.Guid,  _
                    ByVal SectorID As System.Guid,  _
                    ByVal ProjectID As System.Guid,  _
                    ByVal CostCenterID As System.Guid,  _
                    ByVal ActivityID As System.Guid,  _
                    ByVal FundSourceID As System.Guid,  _
                    ByVal AccountID As System.Guid,  _
                    ByVal EmployeeID As System.Guid,  _
                    ByVal SupplierID As System.Guid,  _
                    ByVal AccountRef As System.Guid,  _
                    ByVal AccountRefNativeName As String,  _
                    ByVal AccountRefForigenName As String,  _
                    ByVal tblCheques As System.Guid,  _
                    ByVal Applied As Boolean,  _
                    ByVal Treated As Boolean,  _
                    ByVal Automatic As Boolean,  _
                    ByVal OptimisticLockField As Integer,  _
                    ByVal GCRecord As Integer,  _
                    ByVal IsDownPayment As Boolean,  _
                    ByVal IsHeader As Boolean,  _
                    ByVal AssetID As System.Guid,  _
                    ByVal IsInverted As Boolean,  _
                    ByVal SerialNoDLine As Long) As SP1_DataBaseDetailRow
            Dim rowSP1_DataBaseDetailRow As SP1_DataBaseDetailRow = CType(Me.NewRow,SP1_DataBaseDetailRow)
            Dim columnValuesArray() As Object = New Object() {Oid, SerialNo, VoucherName, VoucherForigenName, BVoucherType, JVoucherType, TransTypeofBankVoucher, FundName, FundForigenName, FundSourceName, FundSourceForigenName, ActivityName, ActivityForigenName, CostCenterName, CostCenterForigenName, ProjectName, ProjectForigenName, SectorName, SectorForigenName, AccountName, AccountForigenName, TransactionType, Amount, CurrencyName, CurrencyForigenName, localAmount, EmployeeName, EmployeeForigenName, PayerName, PayerForigenName, PreparatorName, PreparatorForigenName, PreperatingDate, AuditerName, AuditerForigenName, AduitingDate, PosterName, PosterForigenName, PostingDate, TransDate, PaymentMethod, ChequeRef, ChequeNo, TransferNo, ChequeTransferDate, SupplierBankNO, BankForigenName, BankBranchNo, BankBranchName, BankBranchForigenName, BankName, ChequeSource, Description, ShortDescription, ManualRef, LineDescription, InvoiceNumber, PurchaseReqNumber, LOANumber, CouncilNo, StoreNoteNumber, InvoiceDate, PurchaseReqDate, LOADate, CouncilDate, StoreNoteDate, InvoiceCurrency, CurrencyRate, InvoiceAmount, InvoiceEQUAmount, PaymentVoucherNo, OppositeVoucherNo, OppositeVoucherDate, GoodsDeliveryNo, GoodsDeliveryDate, ItemNo, Quantity, Credit, CreditLocal, Debit, DebitLocal, PriceAverage, NeedReason, VehicleNo, FundID, BankID, CurrencyID, SectorID, ProjectID, CostCenterID, ActivityID, FundSourceID, AccountID, EmployeeID, SupplierID, AccountRef, AccountRefNativeName, AccountRefForigenName, tblCheques, Applied, Treated, Automatic, OptimisticLockField, GCRecord, IsDownPayment, IsHeader, AssetID, IsInverted, SerialNoDLine}
            rowSP1_DataBaseDetailRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP1_DataBaseDetailRow)
            Return rowSP1_DataBaseDetailRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByOid(ByVal Oid As System.Guid) As SP1_DataBaseDetailRow
            Return CType(Me.Rows.Find(New Object() {Oid}),SP1_DataBaseDetailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP1_DataBaseDetailDataTable = CType(MyBase.Clone,SP1_DataBaseDetailDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP1_DataBaseDetailDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnOid = MyBase.Columns("Oid")
            Me.columnSerialNo = MyBase.Columns("SerialNo")
            Me.columnVoucherName = MyBase.Columns("VoucherName")
            Me.columnVoucherForigenName = MyBase.Columns("VoucherForigenName")
            Me.columnBVoucherType = MyBase.Columns("BVoucherType")
            Me.columnJVoucherType = MyBase.Columns("JVoucherType")
            Me.columnTransTypeofBankVoucher = MyBase.Columns("TransTypeofBankVoucher")
            Me.columnFundName = MyBase.Columns("FundName")
            Me.columnFundForigenName = MyBase.Columns("FundForigenName")
            Me.columnFundSourceName = MyBase.Columns("FundSourceName")
            Me.columnFundSourceForigenName = MyBase.Columns("FundSourceForigenName")
            Me.columnActivityName = MyBase.Columns("ActivityName")
            Me.columnActivityForigenName = MyBase.Columns("ActivityForigenName")
            Me.columnCostCenterName = MyBase.Columns("CostCenterName")
            Me.columnCostCenterForigenName = MyBase.Columns("CostCenterForigenName")
            Me.columnProjectName = MyBase.Columns("ProjectName")
            Me.columnProjectForigenName = MyBase.Columns("ProjectForigenName")
            Me.columnSectorName = MyBase.Columns("SectorName")
            Me.columnSectorForigenName = MyBase.Columns("SectorForigenName")
            Me.columnAccountName = MyBase.Columns("AccountName")
            Me.columnAccountForigenName = MyBase.Columns("AccountForigenName")
            Me.columnTransactionType = MyBase.Columns("TransactionType")
            Me.columnAmount = MyBase.Columns("Amount")
            Me.columnCurrencyName = MyBase.Columns("CurrencyName")
            Me.columnCurrencyForigenName = MyBase.Columns("CurrencyForigenName")
            Me.columnlocalAmount = MyBase.Columns("localAmount")
            Me.columnEmployeeName = MyBase.Columns("EmployeeName")
            Me.columnEmployeeForigenName = MyBase.Columns("EmployeeForigenName")
            Me.columnPayerName = MyBase.Columns("PayerName")
            Me.columnPayerForigenName = MyBase.Columns("PayerForigenName")
            Me.columnPreparatorName = MyBase.Columns("PreparatorName")
            Me.columnPreparatorForigenName = MyBase.Columns("PreparatorForigenName")
            Me.columnPreperatingDate = MyBase.Columns("PreperatingDate")
            Me.columnAuditerName = MyBase.Columns("AuditerName")
            Me.columnAuditerForigenName = MyBase.Columns("AuditerForigenName")
            Me.columnAduitingDate = MyBase.Columns("AduitingDate")
            Me.columnPosterName = MyBase.Columns("PosterName")
            Me.columnPosterForigenName = MyBase.Columns("PosterForigenName")
            Me.columnPostingDate = MyBase.Columns("PostingDate")
            Me.columnTransDate = MyBase.Columns("TransDate")
            Me.columnPaymentMethod = MyBase.Columns("PaymentMethod")
            Me.columnChequeRef = MyBase.Columns("ChequeRef")
            Me.columnChequeNo = MyBase.Columns("ChequeNo")
            Me.columnTransferNo = MyBase.Columns("TransferNo")
            Me.columnChequeTransferDate = MyBase.Columns("ChequeTransferDate")
            Me.columnSupplierBankNO = MyBase.Columns("SupplierBankNO")
            Me.columnBankForigenName = MyBase.Columns("BankForigenName")
            Me.columnBankBranchNo = MyBase.Columns("BankBranchNo")
            Me.columnBankBranchName = MyBase.Columns("BankBranchName")
            Me.columnBankBranchForigenName = MyBase.Columns("BankBranchForigenName")
            Me.columnBankName = MyBase.Columns("BankName")
            Me.columnChequeSource = MyBase.Columns("ChequeSource")
            Me.columnDescription = MyBase.Columns("Description")
            Me.columnShortDescription = MyBase.Columns("ShortDescription")
            Me.columnManualRef = MyBase.Columns("ManualRef")
            Me.columnLineDescription = MyBase.Columns("LineDescription")
            Me.columnInvoiceNumber = MyBase.Columns("InvoiceNumber")
            Me.columnPurchaseReqNumber = MyBase.Columns("PurchaseReqNumber")
            Me.columnLOANumber = MyBase.Columns("LOANumber")
            Me.columnCouncilNo = MyBase.Columns("CouncilNo")
            Me.columnStoreNoteNumber = MyBase.Columns("StoreNoteNumber")
            Me.columnInvoiceDate = MyBase.Columns("InvoiceDate")
            Me.columnPurchaseReqDate = MyBase.Columns("PurchaseReqDate")
            Me.columnLOADate = MyBase.Columns("LOADate")
            Me.columnCouncilDate = MyBase.Columns("CouncilDate")
            Me.columnStoreNoteDate = MyBase.Columns("StoreNoteDate")
            Me.columnInvoiceCurrency = MyBase.Columns("InvoiceCurrency")
            Me.columnCurrencyRate = MyBase.Columns("CurrencyRate")
            Me.columnInvoiceAmount = MyBase.Columns("InvoiceAmount")
            Me.columnInvoiceEQUAmount = MyBase.Columns("InvoiceEQUAmount")
            Me.columnPaymentVoucherNo = MyBase.Columns("PaymentVoucherNo")
            Me.columnOppositeVoucherNo = MyBase.Columns("OppositeVoucherNo")
            Me.columnOppositeVoucherDate = MyBase.Columns("OppositeVoucherDate")
            Me.columnGoodsDeliveryNo = MyBase.Columns("GoodsDeliveryNo")
            Me.columnGoodsDeliveryDate = MyBase.Columns("GoodsDeliveryDate")
            Me.columnItemNo = MyBase.Columns("ItemNo")
            Me.columnQuantity = MyBase.Columns("Quantity")
            Me.columnCredit = MyBase.Columns("Credit")
            Me.columnCreditLocal = MyBase.Columns("CreditLocal")
            Me.columnDebit = MyBase.Columns("Debit")
            Me.columnDebitLocal = MyBase.Columns("DebitLocal")
            Me.columnPriceAverage = MyBase.Columns("PriceAverage")
            Me.columnNeedReason = MyBase.Columns("NeedReason")
            Me.columnVehicleNo = MyBase.Columns("VehicleNo")
            Me.columnFundID = MyBase.Columns("FundID")
            Me.columnBankID = MyBase.Columns("BankID")
            Me.columnCurrencyID = MyBase.Columns("CurrencyID")
            Me.columnSectorID = MyBase.Columns("SectorID")
            Me.columnProjectID = MyBase.Columns("ProjectID")
            Me.columnCostCenterID = MyBase.Columns("CostCenterID")
            Me.columnActivityID = MyBase.Columns("ActivityID")
            Me.columnFundSourceID = MyBase.Columns("FundSourceID")
            Me.columnAccountID = MyBase.Columns("AccountID")
            Me.columnEmployeeID = MyBase.Columns("EmployeeID")
            Me.columnSupplierID = MyBase.Columns("SupplierID")
            Me.columnAccountRef = MyBase.Columns("AccountRef")
            Me.columnAccountRefNativeName = MyBase.Columns("AccountRefNativeName")
            Me.columnAccountRefForigenName = MyBase.Columns("AccountRefForigenName")
            Me.columntblCheques = MyBase.Columns("tblCheques")
            Me.columnApplied = MyBase.Columns("Applied")
            Me.columnTreated = MyBase.Columns("Treated")
            Me.columnAutomatic = MyBase.Columns("Automatic")
            Me.columnOptimisticLockField = MyBase.Columns("OptimisticLockField")
            Me.columnGCRecord = MyBase.Columns("GCRecord")
            Me.columnIsDownPayment = MyBase.Columns("IsDownPayment")
            Me.columnIsHeader = MyBase.Columns("IsHeader")
            Me.columnAssetID = MyBase.Columns("AssetID")
            Me.columnIsInverted = MyBase.Columns("IsInverted")
            Me.columnSerialNoDLine = MyBase.Columns("SerialNoDLine")
        End Sub
        
    End Class
    
End Class
