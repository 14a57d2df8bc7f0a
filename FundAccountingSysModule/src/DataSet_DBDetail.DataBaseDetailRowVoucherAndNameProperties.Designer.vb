Option Strict Off
Option Explicit On

Partial Public Class DataSet_DBDetail
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP1_DataBaseDetailRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VoucherForigenName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.VoucherForigenNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VoucherForigenName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.VoucherForigenNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BVoucherType() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.BVoucherTypeColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BVoucherType' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.BVoucherTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JVoucherType() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.JVoucherTypeColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'JVoucherType' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.JVoucherTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TransTypeofBankVoucher() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.TransTypeofBankVoucherColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TransTypeofBankVoucher' in table 'SP1_DataBaseDetail' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.TransTypeofBankVoucherColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FundName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.FundNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FundName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.FundNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FundForigenName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.FundForigenNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FundForigenName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.FundForigenNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FundSourceName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.FundSourceNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FundSourceName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.FundSourceNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FundSourceForigenName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.FundSourceForigenNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FundSourceForigenName' in table 'SP1_DataBaseDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.FundSourceForigenNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ActivityName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.ActivityNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ActivityName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.ActivityNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ActivityForigenName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.ActivityForigenNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ActivityForigenName' in table 'SP1_DataBaseDetail' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.ActivityForigenNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CostCenterName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.CostCenterNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostCenterName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.CostCenterNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CostCenterForigenName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.CostCenterForigenNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostCenterForigenName' in table 'SP1_DataBaseDetail' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.CostCenterForigenNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProjectName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.ProjectNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.ProjectNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProjectForigenName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.ProjectForigenNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectForigenName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.ProjectForigenNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SectorName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.SectorNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SectorName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.SectorNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SectorForigenName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.SectorForigenNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SectorForigenName' in table 'SP1_DataBaseDetail' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.SectorForigenNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AccountName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.AccountNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AccountName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.AccountNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AccountForigenName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.AccountForigenNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AccountForigenName' in table 'SP1_DataBaseDetail' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.AccountForigenNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TransactionType() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.TransactionTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TransactionType' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.TransactionTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Amount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.AmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Amount' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CurrencyName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.CurrencyNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrencyName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.CurrencyNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CurrencyForigenName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.CurrencyForigenNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrencyForigenName' in table 'SP1_DataBaseDetail' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.CurrencyForigenNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property localAmount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.localAmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'localAmount' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.localAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EmployeeName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.EmployeeNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmployeeName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.EmployeeNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EmployeeForigenName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.EmployeeForigenNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmployeeForigenName' in table 'SP1_DataBaseDetail' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.EmployeeForigenNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PayerName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.PayerNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PayerName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.PayerNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PayerForigenName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.PayerForigenNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PayerForigenName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.PayerForigenNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PreparatorName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.PreparatorNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PreparatorName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.PreparatorNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PreparatorForigenName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.PreparatorForigenNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PreparatorForigenName' in table 'SP1_DataBaseDetail' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.PreparatorForigenNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PreperatingDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.PreperatingDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PreperatingDate' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.PreperatingDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AuditerName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.AuditerNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuditerName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.AuditerNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AuditerForigenName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.AuditerForigenNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuditerForigenName' in table 'SP1_DataBaseDetail' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.AuditerForigenNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AduitingDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.AduitingDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AduitingDate' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.AduitingDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PosterName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.PosterNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PosterName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.PosterNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PosterForigenName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.PosterForigenNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PosterForigenName' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.PosterForigenNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PostingDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSP1_DataBaseDetail.PostingDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PostingDate' in table 'SP1_DataBaseDetail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP1_DataBaseDetail.PostingDateColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
