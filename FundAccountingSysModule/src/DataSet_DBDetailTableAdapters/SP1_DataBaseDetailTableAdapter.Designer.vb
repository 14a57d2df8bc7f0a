Namespace DataSet_DBDetailTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class SP1_DataBaseDetailTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _transaction As Global.System.Data.SqlClient.SqlTransaction
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                Me._connection = value
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
            Get
                Return Me._transaction
            End Get
            Set
                Me._transaction = value
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    Me.CommandCollection(i).Transaction = Me._transaction
                    i = (i + 1)
                Loop
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.DeleteCommand) Is Nothing)) Then
                    Me.Adapter.DeleteCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.InsertCommand) Is Nothing)) Then
                    Me.Adapter.InsertCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.UpdateCommand) Is Nothing)) Then
                    Me.Adapter.UpdateCommand.Transaction = Me._transaction
                End If
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "SP1_DataBaseDetail"
            tableMapping.ColumnMappings.Add("Oid", "Oid")
            tableMapping.ColumnMappings.Add("VoucherName", "VoucherName")
            tableMapping.ColumnMappings.Add("VoucherForigenName", "VoucherForigenName")
            tableMapping.ColumnMappings.Add("BVoucherType", "BVoucherType")
            tableMapping.ColumnMappings.Add("JVoucherType", "JVoucherType")
            tableMapping.ColumnMappings.Add("TransTypeofBankVoucher", "TransTypeofBankVoucher")
            tableMapping.ColumnMappings.Add("FundName", "FundName")
            tableMapping.ColumnMappings.Add("FundForigenName", "FundForigenName")
            tableMapping.ColumnMappings.Add("FundSourceName", "FundSourceName")
            tableMapping.ColumnMappings.Add("FundSourceForigenName", "FundSourceForigenName")
            tableMapping.ColumnMappings.Add("ActivityName", "ActivityName")
            tableMapping.ColumnMappings.Add("ActivityForigenName", "ActivityForigenName")
            tableMapping.ColumnMappings.Add("CostCenterName", "CostCenterName")
            tableMapping.ColumnMappings.Add("CostCenterForigenName", "CostCenterForigenName")
            tableMapping.ColumnMappings.Add("ProjectName", "ProjectName")
            tableMapping.ColumnMappings.Add("ProjectForigenName", "ProjectForigenName")
            tableMapping.ColumnMappings.Add("SectorName", "SectorName")
            tableMapping.ColumnMappings.Add("SectorForigenName", "SectorForigenName")
            tableMapping.ColumnMappings.Add("AccountName", "AccountName")
            tableMapping.ColumnMappings.Add("AccountForigenName", "AccountForigenName")
            tableMapping.ColumnMappings.Add("TransactionType", "TransactionType")
            tableMapping.ColumnMappings.Add("Amount", "Amount")
            tableMapping.ColumnMappings.Add("CurrencyName", "CurrencyName")
            tableMapping.ColumnMappings.Add("CurrencyForigenName", "CurrencyForigenName")
            tableMapping.ColumnMappings.Add("localAmount", "localAmount")
            tableMapping.ColumnMappings.Add("EmployeeName", "EmployeeName")
            tableMapping.ColumnMappings.Add("EmployeeForigenName", "EmployeeForigenName")
            tableMapping.ColumnMappings.Add("PayerName", "PayerName")
            tableMapping.ColumnMappings.Add("PayerForigenName", "PayerForigenName")
            tableMapping.ColumnMappings.Add("PreparatorName", "PreparatorName")
            tableMapping.ColumnMappings.Add("PreparatorForigenName", "PreparatorForigenName")
            tableMapping.ColumnMappings.Add("PreperatingDate", "PreperatingDate")
            tableMapping.ColumnMappings.Add("AuditerName", "AuditerName")
            tableMapping.ColumnMappings.Add("AuditerForigenName", "AuditerForigenName")
            tableMapping.ColumnMappings.Add("AduitingDate", "AduitingDate")
            tableMapping.ColumnMappings.Add("PosterName", "PosterName")
            tableMapping.ColumnMappings.Add("PosterForigenName", "PosterForigenName")
            tableMapping.ColumnMappings.Add("PostingDate", "PostingDate")
            tableMapping.ColumnMappings.Add("TransDate", "TransDate")
            tableMapping.ColumnMappings.Add("PaymentMethod", "PaymentMethod")
            tableMapping.ColumnMappings.Add("ChequeRef", "ChequeRef")
            tableMapping.ColumnMappings.Add("ChequeNo", "ChequeNo")
            tableMapping.ColumnMappings.Add("TransferNo", "TransferNo")
            tableMapping.ColumnMappings.Add("ChequeTransferDate", "ChequeTransferDate")
            tableMapping.ColumnMappings.Add("SupplierBankNO", "SupplierBankNO")
            tableMapping.ColumnMappings.Add("BankForigenName", "BankForigenName")
            tableMapping.ColumnMappings.Add("BankBranchNo", "BankBranchNo")
            tableMapping.ColumnMappings.Add("BankBranchName", "BankBranchName")
            tableMapping.ColumnMappings.Add("BankBranchForigenName", "BankBranchForigenName")
            tableMapping.ColumnMappings.Add("BankName", "BankName")
            tableMapping.ColumnMappings.Add("ChequeSource", "ChequeSource")
            tableMapping.ColumnMappings.Add("Description", "Description")
            tableMapping.ColumnMappings.Add("ShortDescription", "ShortDescription")
            tableMapping.ColumnMappings.Add("ManualRef", "ManualRef")
            tableMapping.ColumnMappings.Add("LineDescription", "LineDescription")
            tableMapping.ColumnMappings.Add("InvoiceNumber", "InvoiceNumber")
            tableMapping.ColumnMappings.Add("PurchaseReqNumber", "PurchaseReqNumber")
            tableMapping.ColumnMappings.Add("LOANumber", "LOANumber")
            tableMapping.ColumnMappings.Add("CouncilNo", "CouncilNo")
            tableMapping.ColumnMappings.Add("StoreNoteNumber", "StoreNoteNumber")
            tableMapping.ColumnMappings.Add("InvoiceDate", "InvoiceDate")
            tableMapping.ColumnMappings.Add("PurchaseReqDate", "PurchaseReqDate")
            tableMapping.ColumnMappings.Add("LOADate", "LOADate")
            tableMapping.ColumnMappings.Add("CouncilDate", "CouncilDate")
            tableMapping.ColumnMappings.Add("StoreNoteDate", "StoreNoteDate")
            tableMapping.ColumnMappings.Add("InvoiceCurrency", "InvoiceCurrency")
            tableMapping.ColumnMappings.Add("CurrencyRate", "CurrencyRate")
            tableMapping.ColumnMappings.Add("InvoiceAmount", "InvoiceAmount")
            tableMapping.ColumnMappings.Add("InvoiceEQUAmount", "InvoiceEQUAmount")
            tableMapping.ColumnMappings.Add("PaymentVoucherNo", "PaymentVoucherNo")
            tableMapping.ColumnMappings.Add("OppositeVoucherNo", "OppositeVoucherNo")
            tableMapping.ColumnMappings.Add("OppositeVoucherDate", "OppositeVoucherDate")
            tableMapping.ColumnMappings.Add("GoodsDeliveryNo", "GoodsDeliveryNo")
            tableMapping.ColumnMappings.Add("GoodsDeliveryDate", "GoodsDeliveryDate")
            tableMapping.ColumnMappings.Add("ItemNo", "ItemNo")
            tableMapping.ColumnMappings.Add("Quantity", "Quantity")
            tableMapping.ColumnMappings.Add("Credit", "Credit")
            tableMapping.ColumnMappings.Add("CreditLocal", "CreditLocal")
            tableMapping.ColumnMappings.Add("Debit", "Debit")
            tableMapping.ColumnMappings.Add("DebitLocal", "DebitLocal")
            tableMapping.ColumnMappings.Add("PriceAverage", "PriceAverage")
            tableMapping.ColumnMappings.Add("NeedReason", "NeedReason")
            tableMapping.ColumnMappings.Add("VehicleNo", "VehicleNo")
            tableMapping.ColumnMappings.Add("FundID", "FundID")
            tableMapping.ColumnMappings.Add("BankID", "BankID")
            tableMapping.ColumnMappings.Add("CurrencyID", "CurrencyID")
            tableMapping.ColumnMappings.Add("SectorID", "SectorID")
            tableMapping.ColumnMappings.Add("ProjectID", "ProjectID")
            tableMapping.ColumnMappings.Add("CostCenterID", "CostCenterID")
            tableMapping.ColumnMappings.Add("ActivityID", "ActivityID")
            tableMapping.ColumnMappings.Add("FundSourceID", "FundSourceID")
            tableMapping.ColumnMappings.Add("AccountID", "AccountID")
            tableMapping.ColumnMappings.Add("EmployeeID", "EmployeeID")
            tableMapping.ColumnMappings.Add("SupplierID", "SupplierID")
            tableMapping.ColumnMappings.Add("AccountRef", "AccountRef")
            tableMapping.ColumnMappings.Add("AccountRefNativeName", "AccountRefNativeName")
            tableMapping.ColumnMappings.Add("AccountRefForigenName", "AccountRefForigenName")
            tableMapping.ColumnMappings.Add("tblCheques", "tblCheques")
            tableMapping.ColumnMappings.Add("Applied", "Applied")
            tableMapping.ColumnMappings.Add("Treated", "Treated")
            tableMapping.ColumnMappings.Add("Automatic", "Automatic")
            tableMapping.ColumnMappings.Add("OptimisticLockField", "OptimisticLockField")
            tableMapping.ColumnMappings.Add("GCRecord", "GCRecord")
            tableMapping.ColumnMappings.Add("IsDownPayment", "IsDownPayment")
            tableMapping.ColumnMappings.Add("IsHeader", "IsHeader")
            tableMapping.ColumnMappings.Add("AssetID", "AssetID")
            tableMapping.ColumnMappings.Add("IsInverted", "IsInverted")
            tableMapping.ColumnMappings.Add("SerialNoDLine", "SerialNoDLine")
            tableMapping.ColumnMappings.Add("serialNo", "serialNo")
            tableMapping.ColumnMappings.Add("SerialNo", "SerialNo")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = Global.FundAccountingSys.Module.UpdaterConnectionString.ConnectionStr
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "dbo.SP1_DataBaseDetail"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.StoredProcedure
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RETURN_VALUE", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.ReturnValue, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ReportType", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EndDate", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 23, 3, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@StartDate", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 23, 3, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AccountId", Global.System.Data.SqlDbType.NVarChar, 200, Global.System.Data.ParameterDirection.Input, 0, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As DataSet_DBDetail.SP1_DataBaseDetailDataTable, ByVal ReportType As Global.System.Nullable(Of Integer), ByVal EndDate As Global.System.Nullable(Of Date), ByVal StartDate As Global.System.Nullable(Of Date), ByVal AccountId As String) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (ReportType.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(ReportType.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            If (EndDate.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(2).Value = CType(EndDate.Value,Date)
            Else
                Me.Adapter.SelectCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (StartDate.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(3).Value = CType(StartDate.Value,Date)
            Else
                Me.Adapter.SelectCommand.Parameters(3).Value = Global.System.DBNull.Value
            End If
            If (AccountId Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(4).Value = CType(AccountId,String)
            End If
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData(ByVal ReportType As Global.System.Nullable(Of Integer), ByVal EndDate As Global.System.Nullable(Of Date), ByVal StartDate As Global.System.Nullable(Of Date), ByVal AccountId As String) As DataSet_DBDetail.SP1_DataBaseDetailDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (ReportType.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(ReportType.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            If (EndDate.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(2).Value = CType(EndDate.Value,Date)
            Else
                Me.Adapter.SelectCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (StartDate.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(3).Value = CType(StartDate.Value,Date)
            Else
                Me.Adapter.SelectCommand.Parameters(3).Value = Global.System.DBNull.Value
            End If
            If (AccountId Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(4).Value = CType(AccountId,String)
            End If
            Dim dataTable As DataSet_DBDetail.SP1_DataBaseDetailDataTable = New DataSet_DBDetail.SP1_DataBaseDetailDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
    End Class
    
End Namespace
