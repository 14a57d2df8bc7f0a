Option Strict Off
Option Explicit On

Partial Public Class SalarySlip_DS_SP
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SalarySlipSPRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CRUser() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CRUserColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CRUser' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CRUserColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LUDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.LUDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LUDate' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.LUDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LUUser() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.LUUserColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LUUser' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.LUUserColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SecondCurrency() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SecondCurrencyColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SecondCurrency' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SecondCurrencyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AllowCNew() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.AllowCNewColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AllowCNew' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.AllowCNewColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Currency() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CurrencyColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Currency' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CurrencyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CalculateCurrencyDifference() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CalculateCurrencyDifferenceColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CalculateCurrencyDifference' in table 'SalarySlipSP' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CalculateCurrencyDifferenceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CurrencyDifference() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CurrencyDifferenceColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrencyDifference' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CurrencyDifferenceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RatioOfCurrencyDifference() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.RatioOfCurrencyDifferenceColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RatioOfCurrencyDifference' in table 'SalarySlipSP' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.RatioOfCurrencyDifferenceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CreatedVoucher() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CreatedVoucherColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CreatedVoucher' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CreatedVoucherColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OptimisticLockField() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.OptimisticLockFieldColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OptimisticLockField' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.OptimisticLockFieldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GCRecord() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.GCRecordColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GCRecord' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.GCRecordColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HasMonthlyVariables() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.HasMonthlyVariablesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HasMonthlyVariables' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.HasMonthlyVariablesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ObligationCreated() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.ObligationCreatedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ObligationCreated' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.ObligationCreatedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BankOfRetirement() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.BankOfRetirementColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BankOfRetirement' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.BankOfRetirementColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RetirementAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.RetirementAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RetirementAmount' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.RetirementAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CanceledApproved() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CanceledApprovedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CanceledApproved' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CanceledApprovedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Oid1() As Global.System.Guid
            Get
                Return CType(Me(Me.tableSalarySlipSP.Oid1Column),Global.System.Guid)
            End Get
            Set
                Me(Me.tableSalarySlipSP.Oid1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EmployeeSalaryH() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.EmployeeSalaryHColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmployeeSalaryH' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.EmployeeSalaryHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MaritalNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.MaritalNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MaritalNo' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.MaritalNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ParentsNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.ParentsNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ParentsNo' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.ParentsNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property UniversityStudentsNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.UniversityStudentsNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UniversityStudentsNo' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.UniversityStudentsNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ChildrensNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.ChildrensNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChildrensNo' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.ChildrensNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Notes() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.NotesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Notes' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.NotesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EmployeeNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.EmployeeNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmployeeNo' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.EmployeeNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EmployeeName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.EmployeeNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmployeeName' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.EmployeeNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Rent() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.RentColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Rent' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.RentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CadreNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CadreNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CadreNo' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CadreNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Qualification() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.QualificationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Qualification' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.QualificationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DepartmentName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.DepartmentNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DepartmentName' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.DepartmentNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SupDepartmentName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SupDepartmentNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SupDepartmentName' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SupDepartmentNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BankName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.BankNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BankName' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.BankNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BankAccountNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.BankAccountNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BankAccountNo' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.BankAccountNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TaxStatus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.TaxStatusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TaxStatus' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.TaxStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EmployeeSalaryType() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.EmployeeSalaryTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmployeeSalaryType' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.EmployeeSalaryTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SavingFundAccountNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SavingFundAccountNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SavingFundAccountNo' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SavingFundAccountNoColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
