Option Strict Off
Option Explicit On

Partial Public Class DataSet_DBDetail
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP1_DataBaseDetailRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GoodsDeliveryDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.GoodsDeliveryDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GoodsDeliveryDate' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.GoodsDeliveryDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ItemNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.ItemNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ItemNo' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.ItemNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Quantity() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.QuantityColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Quantity' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.QuantityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Credit() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.CreditColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Credit' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.CreditColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CreditLocal() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.CreditLocalColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CreditLocal' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.CreditLocalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Debit() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.DebitColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Debit' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.DebitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DebitLocal() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.DebitLocalColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DebitLocal' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.DebitLocalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PriceAverage() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.PriceAverageColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PriceAverage' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.PriceAverageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NeedReason() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.NeedReasonColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NeedReason' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.NeedReasonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VehicleNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.VehicleNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VehicleNo' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.VehicleNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FundID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.FundIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FundID' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.FundIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BankID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.BankIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BankID' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.BankIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CurrencyID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.CurrencyIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrencyID' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.CurrencyIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SectorID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.SectorIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SectorID' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.SectorIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProjectID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.ProjectIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectID' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.ProjectIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CostCenterID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.CostCenterIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostCenterID' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.CostCenterIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ActivityID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.ActivityIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ActivityID' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.ActivityIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FundSourceID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.FundSourceIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FundSourceID' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.FundSourceIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AccountID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.AccountIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AccountID' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.AccountIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EmployeeID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.EmployeeIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmployeeID' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.EmployeeIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SupplierID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.SupplierIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SupplierID' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.SupplierIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AccountRef() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.AccountRefColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AccountRef' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.AccountRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AccountRefNativeName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.AccountRefNativeNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AccountRefNativeName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.AccountRefNativeNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AccountRefForigenName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.AccountRefForigenNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AccountRefForigenName' in table 'SP1_DataBaseDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.AccountRefForigenNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property tblCheques() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.tblChequesColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tblCheques' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.tblChequesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Applied() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.AppliedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Applied' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.AppliedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Treated() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.TreatedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Treated' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.TreatedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Automatic() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.AutomaticColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Automatic' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.AutomaticColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OptimisticLockField() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.OptimisticLockFieldColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OptimisticLockField' in table 'SP1_DataBaseDetail' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.OptimisticLockFieldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GCRecord() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.GCRecordColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GCRecord' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.GCRecordColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property IsDownPayment() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.IsDownPaymentColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsDownPayment' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.IsDownPaymentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property IsHeader() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.IsHeaderColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsHeader' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.IsHeaderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AssetID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.AssetIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AssetID' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.AssetIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property IsInverted() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.IsInvertedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsInverted' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.IsInvertedColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
