Option Strict Off
Option Explicit On

Partial Public Class SalarySlip_DS_SP
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SalarySlipSPRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SalaryItem() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SalaryItemColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SalaryItem' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SalaryItemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TransAmount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.TransAmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TransAmount' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.TransAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TransType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.TransTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TransType' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.TransTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SerialNo2() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SerialNo2Column),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SerialNo2' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SerialNo2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NativeName2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.NativeName2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NativeName2' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.NativeName2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ForigenName2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.ForigenName2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ForigenName2' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.ForigenName2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CRDate2() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CRDate2Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CRDate2' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CRDate2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CRUser2() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CRUser2Column),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CRUser2' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CRUser2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LUDate2() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.LUDate2Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LUDate2' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.LUDate2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LUUser2() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.LUUser2Column),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LUUser2' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.LUUser2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property [Order]() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.OrderColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Order' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.OrderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CostCenter1() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CostCenter1Column),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CostCenter1' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CostCenter1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Project1() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.Project1Column),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Project1' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.Project1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Fund1() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.Fund1Column),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fund1' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.Fund1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Activity1() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.Activity1Column),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Activity1' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.Activity1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Currency2() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.Currency2Column),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Currency2' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.Currency2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Account1() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.Account1Column),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Account1' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.Account1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NoteRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.NoteRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NoteRef' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.NoteRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SalaryGroup() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SalaryGroupColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SalaryGroup' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SalaryGroupColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ItemType() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.ItemTypeColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ItemType' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.ItemTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ItemSerialNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.ItemSerialNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ItemSerialNo' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.ItemSerialNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OptimisticLockField2() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.OptimisticLockField2Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OptimisticLockField2' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.OptimisticLockField2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GCRecord2() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.GCRecord2Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GCRecord2' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.GCRecord2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CalculatingRetirement() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CalculatingRetirementColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CalculatingRetirement' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CalculatingRetirementColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AccountRef() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.AccountRefColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AccountRef' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.AccountRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FundSource() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.FundSourceColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FundSource' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.FundSourceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DoesNotDependOnTheAccountOfEmployee() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.DoesNotDependOnTheAccountOfEmployeeColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DoesNotDependOnTheAccountOfEmployee' in table 'SalarySlipSP' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.DoesNotDependOnTheAccountOfEmployeeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Unit() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.UnitColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Unit' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.UnitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GeneralNotes() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.GeneralNotesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GeneralNotes' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.GeneralNotesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TenureDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.TenureDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TenureDate' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.TenureDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property jobtitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.jobtitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'jobtitle' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.jobtitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSalaryMonthNull() As Boolean
            Return Me.IsNull(Me.tableSalarySlipSP.SalaryMonthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSalaryMonthNull()
            Me(Me.tableSalarySlipSP.SalaryMonthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCalculatedDateNull() As Boolean
            Return Me.IsNull(Me.tableSalarySlipSP.CalculatedDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCalculatedDateNull()
            Me(Me.tableSalarySlipSP.CalculatedDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPrintedNull() As Boolean
            Return Me.IsNull(Me.tableSalarySlipSP.PrintedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPrintedNull()
            Me(Me.tableSalarySlipSP.PrintedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNoDayWorkingNull() As Boolean
            Return Me.IsNull(Me.tableSalarySlipSP.NoDayWorkingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNoDayWorkingNull()
            Me(Me.tableSalarySlipSP.NoDayWorkingColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsApprovedNull() As Boolean
            Return Me.IsNull(Me.tableSalarySlipSP.ApprovedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetApprovedNull()
            Me(Me.tableSalarySlipSP.ApprovedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsApprovedByNull() As Boolean
            Return Me.IsNull(Me.tableSalarySlipSP.ApprovedByColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetApprovedByNull()
            Me(Me.tableSalarySlipSP.ApprovedByColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
