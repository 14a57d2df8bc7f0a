Option Strict Off
Option Explicit On

Partial Public Class DataSet_DBDetail
    Inherits Global.System.Data.DataSet
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class SP_Activity_ChangeOfNetAssets_ReportDataTable
        Inherits Global.System.Data.TypedTableBase(Of SP_Activity_ChangeOfNetAssets_ReportRow)
        
        Private columnActivitySerialNO As Global.System.Data.DataColumn
        
        Private columnActivityName As Global.System.Data.DataColumn
        
        Private columnLocalAmount As Global.System.Data.DataColumn
        
        Private columnActivitySub As Global.System.Data.DataColumn
        
        Private columnActivitySubSerialNo As Global.System.Data.DataColumn
        
        Private columnActivityMainSerialNo As Global.System.Data.DataColumn
        
        Private columnActivityMainName As Global.System.Data.DataColumn
        
        Private columnLocalAmount_Expenses As Global.System.Data.DataColumn
        
        Private columnLocalAmount_Services As Global.System.Data.DataColumn
        
        Private columnLocalAmount_Operetional As Global.System.Data.DataColumn
        
        Private columnLocalAmount_Capital As Global.System.Data.DataColumn
        
        Private columnTotalAmount_Expenses As Global.System.Data.DataColumn
        
        Private columnTotalAmount_Services As Global.System.Data.DataColumn
        
        Private columnTotalAmount_Operetional As Global.System.Data.DataColumn
        
        Private columnTotalAmount_Capital As Global.System.Data.DataColumn
        
        Private columnOid As Global.System.Data.DataColumn
        
        Private columnRvenuesExpensesFromInvestements As Global.System.Data.DataColumn
        
        Private columnNetOfAssestsInitial As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_Activity_ChangeOfNetAssets_Report"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ActivitySerialNOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActivitySerialNO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ActivityNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActivityName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ActivitySubColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActivitySub
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ActivitySubSerialNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActivitySubSerialNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ActivityMainSerialNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActivityMainSerialNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ActivityMainNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActivityMainName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalAmount_ExpensesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalAmount_Expenses
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalAmount_ServicesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalAmount_Services
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalAmount_OperetionalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalAmount_Operetional
            End Get
        End Property
        
    End Class
    
    Partial Public Class SP_ChangeOfNetAssets_ReportDataTable
        Inherits Global.System.Data.TypedTableBase(Of SP_ChangeOfNetAssets_ReportRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SP_ChangeOfNetAssets_ReportRowChanging As SP_ChangeOfNetAssets_ReportRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SP_ChangeOfNetAssets_ReportRowChanged As SP_ChangeOfNetAssets_ReportRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SP_ChangeOfNetAssets_ReportRowDeleting As SP_ChangeOfNetAssets_ReportRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SP_ChangeOfNetAssets_ReportRowDeleted As SP_ChangeOfNetAssets_ReportRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddSP_ChangeOfNetAssets_ReportRow(ByVal row As SP_ChangeOfNetAssets_ReportRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSP_ChangeOfNetAssets_ReportRow( _
                    ByVal DefaultCurrency As String,  _
                    ByVal MainNativeName As String,  _
                    ByVal NetOFAssetsNativeName As String,  _
                    ByVal SubNativeName As String,  _
                    ByVal FIRST_FUNDLocalAmount As Double,  _
                    ByVal FIRST_FUND_name As String,  _
                    ByVal SECOND_FUNDLocalAmount As Double,  _
                    ByVal Second_FUND_name As String,  _
                    ByVal Third_FUNDLocalAmount As Double,  _
                    ByVal ErrorMessage As String) As SP_ChangeOfNetAssets_ReportRow
            Dim rowSP_ChangeOfNetAssets_ReportRow As SP_ChangeOfNetAssets_ReportRow = CType(Me.NewRow,SP_ChangeOfNetAssets_ReportRow)
            Dim columnValuesArray() As Object = New Object() {DefaultCurrency, MainNativeName, NetOFAssetsNativeName, SubNativeName, FIRST_FUNDLocalAmount, FIRST_FUND_name, SECOND_FUNDLocalAmount, Second_FUND_name, Third_FUNDLocalAmount, ErrorMessage}
            rowSP_ChangeOfNetAssets_ReportRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_ChangeOfNetAssets_ReportRow)
            Return rowSP_ChangeOfNetAssets_ReportRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_ChangeOfNetAssets_ReportDataTable = CType(MyBase.Clone,SP_ChangeOfNetAssets_ReportDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_ChangeOfNetAssets_ReportDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnDefaultCurrency = MyBase.Columns("DefaultCurrency")
            Me.columnMainNativeName = MyBase.Columns("MainNativeName")
            Me.columnNetOFAssetsNativeName = MyBase.Columns("NetOFAssetsNativeName")
            Me.columnSubNativeName = MyBase.Columns("SubNativeName")
            Me.columnFIRST_FUNDLocalAmount = MyBase.Columns("FIRST_FUNDLocalAmount")
            Me.columnFIRST_FUND_name = MyBase.Columns("FIRST_FUND_name")
            Me.columnSECOND_FUNDLocalAmount = MyBase.Columns("SECOND_FUNDLocalAmount")
            Me.columnSecond_FUND_name = MyBase.Columns("Second_FUND_name")
            Me.columnThird_FUNDLocalAmount = MyBase.Columns("Third_FUNDLocalAmount")
            Me.columnErrorMessage = MyBase.Columns("ErrorMessage")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnDefaultCurrency = New Global.System.Data.DataColumn("DefaultCurrency", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDefaultCurrency)
            Me.columnMainNativeName = New Global.System.Data.DataColumn("MainNativeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMainNativeName)
            Me.columnNetOFAssetsNativeName = New Global.System.Data.DataColumn("NetOFAssetsNativeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNetOFAssetsNativeName)
            Me.columnSubNativeName = New Global.System.Data.DataColumn("SubNativeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubNativeName)
            Me.columnFIRST_FUNDLocalAmount = New Global.System.Data.DataColumn("FIRST_FUNDLocalAmount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIRST_FUNDLocalAmount)
            Me.columnFIRST_FUND_name = New Global.System.Data.DataColumn("FIRST_FUND_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIRST_FUND_name)
            Me.columnSECOND_FUNDLocalAmount = New Global.System.Data.DataColumn("SECOND_FUNDLocalAmount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSECOND_FUNDLocalAmount)
            Me.columnSecond_FUND_name = New Global.System.Data.DataColumn("Second_FUND_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSecond_FUND_name)
            Me.columnThird_FUNDLocalAmount = New Global.System.Data.DataColumn("Third_FUNDLocalAmount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThird_FUNDLocalAmount)
            Me.columnErrorMessage = New Global.System.Data.DataColumn("ErrorMessage", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnErrorMessage)
            Me.columnDefaultCurrency.ReadOnly = true
            Me.columnDefaultCurrency.MaxLength = 100
            Me.columnMainNativeName.MaxLength = 100
            Me.columnNetOFAssetsNativeName.MaxLength = 100
            Me.columnSubNativeName.MaxLength = 100
            Me.columnFIRST_FUNDLocalAmount.ReadOnly = true
            Me.columnFIRST_FUND_name.ReadOnly = true
            Me.columnFIRST_FUND_name.MaxLength = 100
            Me.columnSECOND_FUNDLocalAmount.ReadOnly = true
            Me.columnSecond_FUND_name.ReadOnly = true
            Me.columnSecond_FUND_name.MaxLength = 100
            Me.columnThird_FUNDLocalAmount.ReadOnly = true
            Me.columnErrorMessage.ReadOnly = true
            Me.columnErrorMessage.MaxLength = 2147483647
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewSP_ChangeOfNetAssets_ReportRow() As SP_ChangeOfNetAssets_ReportRow
            Return CType(Me.NewRow,SP_ChangeOfNetAssets_ReportRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_ChangeOfNetAssets_ReportRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_ChangeOfNetAssets_ReportRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SP_ChangeOfNetAssets_ReportRowChanged(Me, New SP_ChangeOfNetAssets_ReportRowChangeEvent(CType(e.Row,SP_ChangeOfNetAssets_ReportRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SP_ChangeOfNetAssets_ReportRowChanging(Me, New SP_ChangeOfNetAssets_ReportRowChangeEvent(CType(e.Row,SP_ChangeOfNetAssets_ReportRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SP_ChangeOfNetAssets_ReportRowDeleted(Me, New SP_ChangeOfNetAssets_ReportRowChangeEvent(CType(e.Row,SP_ChangeOfNetAssets_ReportRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SP_ChangeOfNetAssets_ReportRowDeleting(Me, New SP_ChangeOfNetAssets_ReportRowChangeEvent(CType(e.Row,SP_ChangeOfNetAssets_ReportRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveSP_ChangeOfNetAssets_ReportRow(ByVal row As SP_ChangeOfNetAssets_ReportRow)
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
            attribute2.FixedValue = "SP_ChangeOfNetAssets_ReportDataTable"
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
