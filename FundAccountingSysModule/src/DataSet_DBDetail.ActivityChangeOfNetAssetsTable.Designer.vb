Partial Public Class DataSet_DBDetail
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_Activity_ChangeOfNetAssets_ReportDataTable
        Inherits Global.System.Data.TypedTableBase(Of SP_Activity_ChangeOfNetAssets_ReportRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SP_Activity_ChangeOfNetAssets_ReportRowChanging As SP_Activity_ChangeOfNetAssets_ReportRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SP_Activity_ChangeOfNetAssets_ReportRowChanged As SP_Activity_ChangeOfNetAssets_ReportRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SP_Activity_ChangeOfNetAssets_ReportRowDeleting As SP_Activity_ChangeOfNetAssets_ReportRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SP_Activity_ChangeOfNetAssets_ReportRowDeleted As SP_Activity_ChangeOfNetAssets_ReportRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalAmount_CapitalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalAmount_Capital
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TotalAmount_ExpensesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalAmount_Expenses
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TotalAmount_ServicesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalAmount_Services
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TotalAmount_OperetionalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalAmount_Operetional
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TotalAmount_CapitalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalAmount_Capital
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RvenuesExpensesFromInvestementsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRvenuesExpensesFromInvestements
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NetOfAssestsInitialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetOfAssestsInitial
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_Activity_ChangeOfNetAssets_ReportRow
            Get
                Return CType(Me.Rows(index),SP_Activity_ChangeOfNetAssets_ReportRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddSP_Activity_ChangeOfNetAssets_ReportRow(ByVal row As SP_Activity_ChangeOfNetAssets_ReportRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSP_Activity_ChangeOfNetAssets_ReportRow( _
                    ByVal ActivitySerialNO As Long,  _
                    ByVal ActivityName As String,  _
                    ByVal LocalAmount As Double,  _
                    ByVal ActivitySub As String,  _
                    ByVal ActivitySubSerialNo As Long,  _
                    ByVal ActivityMainSerialNo As Long,  _
                    ByVal ActivityMainName As String,  _
                    ByVal LocalAmount_Expenses As Double,  _
                    ByVal LocalAmount_Services As Double,  _
                    ByVal LocalAmount_Operetional As Double,  _
                    ByVal LocalAmount_Capital As Double,  _
                    ByVal TotalAmount_Expenses As Double,  _
                    ByVal TotalAmount_Services As Double,  _
                    ByVal TotalAmount_Operetional As Double,  _
                    ByVal TotalAmount_Capital As Double,  _
                    ByVal Oid As Global.System.Guid,  _
                    ByVal RvenuesExpensesFromInvestements As Double,  _
                    ByVal NetOfAssestsInitial As Double) As SP_Activity_ChangeOfNetAssets_ReportRow
            Dim rowSP_Activity_ChangeOfNetAssets_ReportRow As SP_Activity_ChangeOfNetAssets_ReportRow = CType(Me.NewRow,SP_Activity_ChangeOfNetAssets_ReportRow)
            Dim columnValuesArray() As Object = New Object() {ActivitySerialNO, ActivityName, LocalAmount, ActivitySub, ActivitySubSerialNo, ActivityMainSerialNo, ActivityMainName, LocalAmount_Expenses, LocalAmount_Services, LocalAmount_Operetional, LocalAmount_Capital, TotalAmount_Expenses, TotalAmount_Services, TotalAmount_Operetional, TotalAmount_Capital, Oid, RvenuesExpensesFromInvestements, NetOfAssestsInitial}
            rowSP_Activity_ChangeOfNetAssets_ReportRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_Activity_ChangeOfNetAssets_ReportRow)
            Return rowSP_Activity_ChangeOfNetAssets_ReportRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_Activity_ChangeOfNetAssets_ReportDataTable = CType(MyBase.Clone,SP_Activity_ChangeOfNetAssets_ReportDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_Activity_ChangeOfNetAssets_ReportDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnActivitySerialNO = MyBase.Columns("ActivitySerialNO")
            Me.columnActivityName = MyBase.Columns("ActivityName")
            Me.columnLocalAmount = MyBase.Columns("LocalAmount")
            Me.columnActivitySub = MyBase.Columns("ActivitySub")
            Me.columnActivitySubSerialNo = MyBase.Columns("ActivitySubSerialNo")
            Me.columnActivityMainSerialNo = MyBase.Columns("ActivityMainSerialNo")
            Me.columnActivityMainName = MyBase.Columns("ActivityMainName")
            Me.columnLocalAmount_Expenses = MyBase.Columns("LocalAmount_Expenses")
            Me.columnLocalAmount_Services = MyBase.Columns("LocalAmount_Services")
            Me.columnLocalAmount_Operetional = MyBase.Columns("LocalAmount_Operetional")
            Me.columnLocalAmount_Capital = MyBase.Columns("LocalAmount_Capital")
            Me.columnTotalAmount_Expenses = MyBase.Columns("TotalAmount_Expenses")
            Me.columnTotalAmount_Services = MyBase.Columns("TotalAmount_Services")
            Me.columnTotalAmount_Operetional = MyBase.Columns("TotalAmount_Operetional")
            Me.columnTotalAmount_Capital = MyBase.Columns("TotalAmount_Capital")
            Me.columnOid = MyBase.Columns("Oid")
            Me.columnRvenuesExpensesFromInvestements = MyBase.Columns("RvenuesExpensesFromInvestements")
            Me.columnNetOfAssestsInitial = MyBase.Columns("NetOfAssestsInitial")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnActivitySerialNO = New Global.System.Data.DataColumn("ActivitySerialNO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActivitySerialNO)
            Me.columnActivityName = New Global.System.Data.DataColumn("ActivityName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActivityName)
            Me.columnLocalAmount = New Global.System.Data.DataColumn("LocalAmount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalAmount)
            Me.columnActivitySub = New Global.System.Data.DataColumn("ActivitySub", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActivitySub)
            Me.columnActivitySubSerialNo = New Global.System.Data.DataColumn("ActivitySubSerialNo", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActivitySubSerialNo)
            Me.columnActivityMainSerialNo = New Global.System.Data.DataColumn("ActivityMainSerialNo", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActivityMainSerialNo)
            Me.columnActivityMainName = New Global.System.Data.DataColumn("ActivityMainName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActivityMainName)
            Me.columnLocalAmount_Expenses = New Global.System.Data.DataColumn("LocalAmount_Expenses", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalAmount_Expenses)
            Me.columnLocalAmount_Services = New Global.System.Data.DataColumn("LocalAmount_Services", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalAmount_Services)
            Me.columnLocalAmount_Operetional = New Global.System.Data.DataColumn("LocalAmount_Operetional", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalAmount_Operetional)
            Me.columnLocalAmount_Capital = New Global.System.Data.DataColumn("LocalAmount_Capital", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalAmount_Capital)
            Me.columnTotalAmount_Expenses = New Global.System.Data.DataColumn("TotalAmount_Expenses", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalAmount_Expenses)
            Me.columnTotalAmount_Services = New Global.System.Data.DataColumn("TotalAmount_Services", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalAmount_Services)
            Me.columnTotalAmount_Operetional = New Global.System.Data.DataColumn("TotalAmount_Operetional", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalAmount_Operetional)
            Me.columnTotalAmount_Capital = New Global.System.Data.DataColumn("TotalAmount_Capital", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalAmount_Capital)
            Me.columnOid = New Global.System.Data.DataColumn("Oid", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOid)
            Me.columnRvenuesExpensesFromInvestements = New Global.System.Data.DataColumn("RvenuesExpensesFromInvestements", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRvenuesExpensesFromInvestements)
            Me.columnNetOfAssestsInitial = New Global.System.Data.DataColumn("NetOfAssestsInitial", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNetOfAssestsInitial)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnOid}, false))
            Me.columnActivityName.MaxLength = 100
            Me.columnLocalAmount.ReadOnly = true
            Me.columnActivitySub.MaxLength = 100
            Me.columnActivityMainName.MaxLength = 100
            Me.columnLocalAmount_Expenses.ReadOnly = true
            Me.columnLocalAmount_Services.ReadOnly = true
            Me.columnLocalAmount_Operetional.ReadOnly = true
            Me.columnLocalAmount_Capital.ReadOnly = true
            Me.columnTotalAmount_Expenses.ReadOnly = true
            Me.columnTotalAmount_Services.ReadOnly = true
            Me.columnTotalAmount_Operetional.ReadOnly = true
            Me.columnTotalAmount_Capital.ReadOnly = true
            Me.columnOid.Unique = true
            Me.columnRvenuesExpensesFromInvestements.ReadOnly = true
            Me.columnNetOfAssestsInitial.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewSP_Activity_ChangeOfNetAssets_ReportRow() As SP_Activity_ChangeOfNetAssets_ReportRow
            Return CType(Me.NewRow,SP_Activity_ChangeOfNetAssets_ReportRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_Activity_ChangeOfNetAssets_ReportRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_Activity_ChangeOfNetAssets_ReportRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SP_Activity_ChangeOfNetAssets_ReportRowChanged(Me, New SP_Activity_ChangeOfNetAssets_ReportRowChangeEvent(CType(e.Row,SP_Activity_ChangeOfNetAssets_ReportRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SP_Activity_ChangeOfNetAssets_ReportRowChanging(Me, New SP_Activity_ChangeOfNetAssets_ReportRowChangeEvent(CType(e.Row,SP_Activity_ChangeOfNetAssets_ReportRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SP_Activity_ChangeOfNetAssets_ReportRowDeleted(Me, New SP_Activity_ChangeOfNetAssets_ReportRowChangeEvent(CType(e.Row,SP_Activity_ChangeOfNetAssets_ReportRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SP_Activity_ChangeOfNetAssets_ReportRowDeleting(Me, New SP_Activity_ChangeOfNetAssets_ReportRowChangeEvent(CType(e.Row,SP_Activity_ChangeOfNetAssets_ReportRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveSP_Activity_ChangeOfNetAssets_ReportRow(ByVal row As SP_Activity_ChangeOfNetAssets_ReportRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DataSet_DBDetail = New DataSet_DBDetail()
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
            attribute2.FixedValue = "SP_Activity_ChangeOfNetAssets_ReportDataTable"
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
    
End Class
