Partial Public Class SalarySlip_DS_SP
    Inherits Global.System.Data.DataSet
    
    Partial Public Class EmployeeMonthlyWorkingReportDataTable
        Inherits Global.System.Data.TypedTableBase(Of EmployeeMonthlyWorkingReportRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddEmployeeMonthlyWorkingReportRow(ByVal EmployeeCardNo As Long, ByVal EmployeeName As String, ByVal DepartmentName As String, ByVal LossMin As String, ByVal OverMin As String, ByVal LeaveMin As String, ByVal AbsenceDay As Long, ByVal VacationBalanceForCurrentYear As Double, ByVal VacationBalanceForPrevYear As Double, ByVal SickLeaveBalance As Double) As EmployeeMonthlyWorkingReportRow
            Dim rowEmployeeMonthlyWorkingReportRow As EmployeeMonthlyWorkingReportRow = CType(Me.NewRow,EmployeeMonthlyWorkingReportRow)
            Dim columnValuesArray() As Object = New Object() {EmployeeCardNo, EmployeeName, DepartmentName, LossMin, OverMin, LeaveMin, AbsenceDay, VacationBalanceForCurrentYear, VacationBalanceForPrevYear, SickLeaveBalance}
            rowEmployeeMonthlyWorkingReportRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowEmployeeMonthlyWorkingReportRow)
            Return rowEmployeeMonthlyWorkingReportRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As EmployeeMonthlyWorkingReportDataTable = CType(MyBase.Clone,EmployeeMonthlyWorkingReportDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New EmployeeMonthlyWorkingReportDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnEmployeeCardNo = MyBase.Columns("EmployeeCardNo")
            Me.columnEmployeeName = MyBase.Columns("EmployeeName")
            Me.columnDepartmentName = MyBase.Columns("DepartmentName")
            Me.columnLossMin = MyBase.Columns("LossMin")
            Me.columnOverMin = MyBase.Columns("OverMin")
            Me.columnLeaveMin = MyBase.Columns("LeaveMin")
            Me.columnAbsenceDay = MyBase.Columns("AbsenceDay")
            Me.columnVacationBalanceForCurrentYear = MyBase.Columns("VacationBalanceForCurrentYear")
            Me.columnVacationBalanceForPrevYear = MyBase.Columns("VacationBalanceForPrevYear")
            Me.columnSickLeaveBalance = MyBase.Columns("SickLeaveBalance")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnEmployeeCardNo = New Global.System.Data.DataColumn("EmployeeCardNo", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmployeeCardNo)
            Me.columnEmployeeName = New Global.System.Data.DataColumn("EmployeeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmployeeName)
            Me.columnDepartmentName = New Global.System.Data.DataColumn("DepartmentName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepartmentName)
            Me.columnLossMin = New Global.System.Data.DataColumn("LossMin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLossMin)
            Me.columnOverMin = New Global.System.Data.DataColumn("OverMin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOverMin)
            Me.columnLeaveMin = New Global.System.Data.DataColumn("LeaveMin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLeaveMin)
            Me.columnAbsenceDay = New Global.System.Data.DataColumn("AbsenceDay", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAbsenceDay)
            Me.columnVacationBalanceForCurrentYear = New Global.System.Data.DataColumn("VacationBalanceForCurrentYear", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVacationBalanceForCurrentYear)
            Me.columnVacationBalanceForPrevYear = New Global.System.Data.DataColumn("VacationBalanceForPrevYear", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVacationBalanceForPrevYear)
            Me.columnSickLeaveBalance = New Global.System.Data.DataColumn("SickLeaveBalance", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSickLeaveBalance)
            Me.columnEmployeeName.MaxLength = 100
            Me.columnDepartmentName.MaxLength = 100
            Me.columnLossMin.ReadOnly = true
            Me.columnLossMin.MaxLength = 100
            Me.columnOverMin.ReadOnly = true
            Me.columnOverMin.MaxLength = 100
            Me.columnLeaveMin.ReadOnly = true
            Me.columnLeaveMin.MaxLength = 100
            Me.columnAbsenceDay.ReadOnly = true
            Me.columnVacationBalanceForCurrentYear.ReadOnly = true
            Me.columnVacationBalanceForPrevYear.ReadOnly = true
            Me.columnSickLeaveBalance.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewEmployeeMonthlyWorkingReportRow() As EmployeeMonthlyWorkingReportRow
            Return CType(Me.NewRow,EmployeeMonthlyWorkingReportRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New EmployeeMonthlyWorkingReportRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(EmployeeMonthlyWorkingReportRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.EmployeeMonthlyWorkingReportRowChangedEvent) Is Nothing) Then
                RaiseEvent EmployeeMonthlyWorkingReportRowChanged(Me, New EmployeeMonthlyWorkingReportRowChangeEvent(CType(e.Row,EmployeeMonthlyWorkingReportRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.EmployeeMonthlyWorkingReportRowChangingEvent) Is Nothing) Then
                RaiseEvent EmployeeMonthlyWorkingReportRowChanging(Me, New EmployeeMonthlyWorkingReportRowChangeEvent(CType(e.Row,EmployeeMonthlyWorkingReportRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.EmployeeMonthlyWorkingReportRowDeletedEvent) Is Nothing) Then
                RaiseEvent EmployeeMonthlyWorkingReportRowDeleted(Me, New EmployeeMonthlyWorkingReportRowChangeEvent(CType(e.Row,EmployeeMonthlyWorkingReportRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.EmployeeMonthlyWorkingReportRowDeletingEvent) Is Nothing) Then
                RaiseEvent EmployeeMonthlyWorkingReportRowDeleting(Me, New EmployeeMonthlyWorkingReportRowChangeEvent(CType(e.Row,EmployeeMonthlyWorkingReportRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveEmployeeMonthlyWorkingReportRow(ByVal row As EmployeeMonthlyWorkingReportRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As SalarySlip_DS_SP = New SalarySlip_DS_SP()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "EmployeeMonthlyWorkingReportDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class SalarySlipSPRow
        Inherits Global.System.Data.DataRow
        
        Private tableSalarySlipSP As SalarySlipSPDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSalarySlipSP = CType(Me.Table,SalarySlipSPDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Oid() As System.Guid
            Get
                Return CType(Me(Me.tableSalarySlipSP.OidColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableSalarySlipSP.OidColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SalaryMonth() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SalaryMonthColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SalaryMonth' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SalaryMonthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CalculatedDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CalculatedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CalculatedDate' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CalculatedDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Printed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.PrintedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Printed' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.PrintedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NoDayWorking() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.NoDayWorkingColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NoDayWorking' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.NoDayWorkingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Approved() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.ApprovedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Approved' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.ApprovedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ApprovedBy() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.ApprovedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ApprovedBy' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.ApprovedByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ApprovedDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.ApprovedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ApprovedDate' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.ApprovedDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Selected() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SelectedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Selected' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SelectedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CurrencyNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CurrencyNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrencyNo' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CurrencyNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CurrencyName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CurrencyNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrencyName' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CurrencyNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CurrencyRate() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CurrencyRateColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrencyRate' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CurrencyRateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SecondCurrencyNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SecondCurrencyNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SecondCurrencyNo' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SecondCurrencyNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SecondCurrencyName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SecondCurrencyNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SecondCurrencyName' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SecondCurrencyNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SecondCurrencyRate() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SecondCurrencyRateColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SecondCurrencyRate' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SecondCurrencyRateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TaxLow() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.TaxLowColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TaxLow' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.TaxLowColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SerialNo() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.SerialNoColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SerialNo' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.SerialNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NativeName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.NativeNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NativeName' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.NativeNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ForigenName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.ForigenNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ForigenName' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.ForigenNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CRDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSalarySlipSP.CRDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CRDate' in table 'SalarySlipSP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalarySlipSP.CRDateColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
