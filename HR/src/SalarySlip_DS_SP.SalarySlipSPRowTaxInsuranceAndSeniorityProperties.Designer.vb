Option Strict Off
Option Explicit On

Partial Public Class SalarySlip_DS_SP
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SalarySlipSPRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GCRecord1() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.GCRecord1Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GCRecord1' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.GCRecord1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TotalSalaryForTax() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.TotalSalaryForTaxColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalSalaryForTax' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.TotalSalaryForTaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HealthInsuranceFromCompany() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.HealthInsuranceFromCompanyColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HealthInsuranceFromCompany' in table 'SalarySlipSP' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.HealthInsuranceFromCompanyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HealthInsuranceFromEmployee() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.HealthInsuranceFromEmployeeColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HealthInsuranceFromEmployee' in table 'SalarySlipSP' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.HealthInsuranceFromEmployeeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NetSalaryForTax() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.NetSalaryForTaxColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NetSalaryForTax' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.NetSalaryForTaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Seniority() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SeniorityColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Seniority' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SeniorityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WorkDays() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.WorkDaysColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WorkDays' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.WorkDaysColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Major() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.MajorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Major' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.MajorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SeniorityMonth() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SeniorityMonthColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SeniorityMonth' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SeniorityMonthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SeniorityDay() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SeniorityDayColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SeniorityDay' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SeniorityDayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BasicSalary() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.BasicSalaryColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BasicSalary' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.BasicSalaryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Deductions() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.DeductionsColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Deductions' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.DeductionsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Bonuses() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.BonusesColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Bonuses' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.BonusesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VacationBalanceForCurrentMonthHours() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.VacationBalanceForCurrentMonthHoursColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VacationBalanceForCurrentMonthHours' in table 'SalarySlipSP"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.VacationBalanceForCurrentMonthHoursColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VacationBalanceForCurrentMonthMinutes() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.VacationBalanceForCurrentMonthMinutesColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VacationBalanceForCurrentMonthMinutes' in table 'SalarySlipS"& _ 
                            "P' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.VacationBalanceForCurrentMonthMinutesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VacationBalanceForCurrentYearMinutes() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.VacationBalanceForCurrentYearMinutesColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VacationBalanceForCurrentYearMinutes' in table 'SalarySlipSP"& _ 
                            "' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.VacationBalanceForCurrentYearMinutesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VacationBalanceForCurrentYearHours() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.VacationBalanceForCurrentYearHoursColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VacationBalanceForCurrentYearHours' in table 'SalarySlipSP' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.VacationBalanceForCurrentYearHoursColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Supervisor() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SupervisorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Supervisor' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SupervisorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MaritalStatus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.MaritalStatusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MaritalStatus' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.MaritalStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Role() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.RoleColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Role' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.RoleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EmployeeType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.EmployeeTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmployeeType' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.EmployeeTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Category() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CategoryColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Category' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CategoryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property JobStatus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.JobStatusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'JobStatus' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.JobStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HealthInsurance() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.HealthInsuranceColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HealthInsurance' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.HealthInsuranceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Division() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.DivisionColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Division' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.DivisionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SalryBeforeUpdate() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SalryBeforeUpdateColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SalryBeforeUpdate' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SalryBeforeUpdateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CalculateHealthInsurance() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CalculateHealthInsuranceColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CalculateHealthInsurance' in table 'SalarySlipSP' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CalculateHealthInsuranceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Oid2() As Global.System.Guid
            Get
                Return CType(Me(Me.tableSalarySlipSP.Oid2Column),Global.System.Guid)
            End Get
            Set
                Me(Me.tableSalarySlipSP.Oid2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EmployeeSalaryD() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.EmployeeSalaryDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmployeeSalaryD' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.EmployeeSalaryDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CadreType() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CadreTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CadreType' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CadreTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TaxStatus1() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.TaxStatus1Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TaxStatus1' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.TaxStatus1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Note() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.NoteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Note' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.NoteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Amount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.AmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Amount' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.AmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CurrencyNo2() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CurrencyNo2Column),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrencyNo2' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CurrencyNo2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CurrencyName2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CurrencyName2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrencyName2' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CurrencyName2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CurrencyRate2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CurrencyRate2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrencyRate2' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CurrencyRate2Column) = value
            End Set
        End Property
        
    End Class
    
End Class
