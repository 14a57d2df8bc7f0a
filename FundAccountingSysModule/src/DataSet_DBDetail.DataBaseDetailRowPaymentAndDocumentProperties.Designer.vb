Option Strict Off
Option Explicit On

Partial Public Class DataSet_DBDetail
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP1_DataBaseDetailRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TransDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.TransDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TransDate' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.TransDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PaymentMethod() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.PaymentMethodColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PaymentMethod' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.PaymentMethodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ChequeRef() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.ChequeRefColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChequeRef' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.ChequeRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ChequeNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.ChequeNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChequeNo' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.ChequeNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TransferNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.TransferNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TransferNo' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.TransferNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ChequeTransferDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.ChequeTransferDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChequeTransferDate' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.ChequeTransferDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SupplierBankNO() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.SupplierBankNOColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SupplierBankNO' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.SupplierBankNOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BankForigenName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.BankForigenNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BankForigenName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.BankForigenNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BankBranchNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.BankBranchNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BankBranchNo' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.BankBranchNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BankBranchName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.BankBranchNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BankBranchName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.BankBranchNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BankBranchForigenName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.BankBranchForigenNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BankBranchForigenName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.BankBranchForigenNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BankName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.BankNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BankName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.BankNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ChequeSource() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.ChequeSourceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChequeSource' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.ChequeSourceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Description' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ShortDescription() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.ShortDescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShortDescription' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.ShortDescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ManualRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.ManualRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ManualRef' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.ManualRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LineDescription() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.LineDescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LineDescription' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.LineDescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InvoiceNumber() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.InvoiceNumberColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvoiceNumber' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.InvoiceNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PurchaseReqNumber() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.PurchaseReqNumberColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PurchaseReqNumber' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.PurchaseReqNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LOANumber() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.LOANumberColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LOANumber' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.LOANumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CouncilNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.CouncilNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CouncilNo' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.CouncilNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property StoreNoteNumber() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.StoreNoteNumberColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StoreNoteNumber' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.StoreNoteNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InvoiceDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.InvoiceDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvoiceDate' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.InvoiceDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PurchaseReqDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.PurchaseReqDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PurchaseReqDate' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.PurchaseReqDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LOADate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.LOADateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LOADate' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.LOADateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CouncilDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.CouncilDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CouncilDate' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.CouncilDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property StoreNoteDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.StoreNoteDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StoreNoteDate' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.StoreNoteDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InvoiceCurrency() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.InvoiceCurrencyColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvoiceCurrency' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.InvoiceCurrencyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CurrencyRate() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.CurrencyRateColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrencyRate' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.CurrencyRateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InvoiceAmount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.InvoiceAmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvoiceAmount' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.InvoiceAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InvoiceEQUAmount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.InvoiceEQUAmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvoiceEQUAmount' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.InvoiceEQUAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PaymentVoucherNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.PaymentVoucherNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PaymentVoucherNo' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.PaymentVoucherNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OppositeVoucherNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.OppositeVoucherNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OppositeVoucherNo' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.OppositeVoucherNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OppositeVoucherDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.OppositeVoucherDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OppositeVoucherDate' in table 'SP1_DataBaseDetail' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.OppositeVoucherDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GoodsDeliveryNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.GoodsDeliveryNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GoodsDeliveryNo' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.GoodsDeliveryNoColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
