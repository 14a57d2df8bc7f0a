Option Strict Off
Option Explicit On

Partial Public Class SalarySlip_DS_SP
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SalarySlipSPRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CurrencyNo1() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CurrencyNo1Column),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrencyNo1' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CurrencyNo1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CurrencyName1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CurrencyName1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrencyName1' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CurrencyName1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CurrencyRate1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CurrencyRate1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrencyRate1' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CurrencyRate1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SerialNo1() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SerialNo1Column),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SerialNo1' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SerialNo1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NativeName1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.NativeName1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NativeName1' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.NativeName1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ForigenName1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.ForigenName1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ForigenName1' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.ForigenName1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CRDate1() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CRDate1Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CRDate1' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CRDate1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CRUser1() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CRUser1Column),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CRUser1' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CRUser1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LUDate1() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.LUDate1Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LUDate1' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.LUDate1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LUUser1() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.LUUser1Column),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LUUser1' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.LUUser1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HrEmployee() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.HrEmployeeColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HrEmployee' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.HrEmployeeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EmployeeId() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.EmployeeIdColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmployeeId' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.EmployeeIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AccountNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.AccountNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AccountNo' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.AccountNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TotalSalary() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.TotalSalaryColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalSalary' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.TotalSalaryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NetSalary() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.NetSalaryColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NetSalary' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.NetSalaryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TaxAmount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.TaxAmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TaxAmount' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.TaxAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FundSavingAmount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.FundSavingAmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FundSavingAmount' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.FundSavingAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CurrentLoans() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CurrentLoansColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrentLoans' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CurrentLoansColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property StalledLoans() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.StalledLoansColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StalledLoans' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.StalledLoansColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SavingFundBalance() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SavingFundBalanceColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SavingFundBalance' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SavingFundBalanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Account() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.AccountColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Account' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.AccountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CostCenter() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CostCenterColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostCenter' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CostCenterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Project() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.ProjectColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Project' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.ProjectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Fund() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.FundColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fund' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.FundColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Activity() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.ActivityColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Activity' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.ActivityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BankAccountNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.BankAccountNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BankAccountNumber' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.BankAccountNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VoucherAmount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.VoucherAmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VoucherAmount' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.VoucherAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Currency1() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.Currency1Column),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Currency1' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.Currency1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Bank() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.BankColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Bank' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.BankColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VacationBalanceForCurrentYear() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.VacationBalanceForCurrentYearColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VacationBalanceForCurrentYear' in table 'SalarySlipSP' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.VacationBalanceForCurrentYearColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VacationBalanceForCurrentMonth() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.VacationBalanceForCurrentMonthColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VacationBalanceForCurrentMonth' in table 'SalarySlipSP' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.VacationBalanceForCurrentMonthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SavingFundForMonth() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SavingFundForMonthColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SavingFundForMonth' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SavingFundForMonthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Cadre() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CadreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Cadre' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CadreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Degree() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.DegreeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Degree' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.DegreeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Year() As Short
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.YearColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Year' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.YearColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OptimisticLockField1() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.OptimisticLockField1Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OptimisticLockField1' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.OptimisticLockField1Column) = value
            End Set
        End Property
        
    End Class
    
End Class
