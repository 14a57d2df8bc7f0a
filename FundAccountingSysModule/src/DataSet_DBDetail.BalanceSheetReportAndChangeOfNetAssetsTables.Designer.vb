Partial Public Class DataSet_DBDetail
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_BalanceSheet_ReportDataTable
        Inherits Global.System.Data.TypedTableBase(Of SP_BalanceSheet_ReportRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SP_BalanceSheet_ReportRowDeleting As SP_BalanceSheet_ReportRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SP_BalanceSheet_ReportRowDeleted As SP_BalanceSheet_ReportRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddSP_BalanceSheet_ReportRow(ByVal row As SP_BalanceSheet_ReportRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSP_BalanceSheet_ReportRow(ByVal MainNativeName As String, ByVal BalanceNativeName As String, ByVal SubNativeName As String, ByVal FIRST_FUNDLocalAmount As Double, ByVal SECOND_FUND As Double, ByVal DefaultCurrency As String, ByVal MainSerialNo As Long, ByVal BalanceSerialNo As Long, ByVal SubSerialNo As Long, ByVal Total1 As Double, ByVal FirstGroupTotal As Integer, ByVal SecondGroupTotal As Integer, ByVal FirstDiffTotal As Integer, ByVal FirstDiffTotal1 As Integer, ByVal SecondDiffTotal As Integer, ByVal FirstFundGroup1Total As Double, ByVal FirstFundGroup2Total As Double, ByVal SecondFundGroup1Total As Double, ByVal SecondFundGroup2Total As Double) As SP_BalanceSheet_ReportRow
            Dim rowSP_BalanceSheet_ReportRow As SP_BalanceSheet_ReportRow = CType(Me.NewRow,SP_BalanceSheet_ReportRow)
            Dim columnValuesArray() As Object = New Object() {MainNativeName, BalanceNativeName, SubNativeName, FIRST_FUNDLocalAmount, SECOND_FUND, DefaultCurrency, MainSerialNo, BalanceSerialNo, SubSerialNo, Total1, FirstGroupTotal, SecondGroupTotal, FirstDiffTotal, FirstDiffTotal1, SecondDiffTotal, FirstFundGroup1Total, FirstFundGroup2Total, SecondFundGroup1Total, SecondFundGroup2Total}
            rowSP_BalanceSheet_ReportRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_BalanceSheet_ReportRow)
            Return rowSP_BalanceSheet_ReportRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_BalanceSheet_ReportDataTable = CType(MyBase.Clone,SP_BalanceSheet_ReportDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_BalanceSheet_ReportDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMainNativeName = MyBase.Columns("MainNativeName")
            Me.columnBalanceNativeName = MyBase.Columns("BalanceNativeName")
            Me.columnSubNativeName = MyBase.Columns("SubNativeName")
            Me.columnFIRST_FUNDLocalAmount = MyBase.Columns("FIRST_FUNDLocalAmount")
            Me.columnSECOND_FUND = MyBase.Columns("SECOND_FUND")
            Me.columnDefaultCurrency = MyBase.Columns("DefaultCurrency")
            Me.columnMainSerialNo = MyBase.Columns("MainSerialNo")
            Me.columnBalanceSerialNo = MyBase.Columns("BalanceSerialNo")
            Me.columnSubSerialNo = MyBase.Columns("SubSerialNo")
            Me.columnTotal1 = MyBase.Columns("Total1")
            Me.columnFirstGroupTotal = MyBase.Columns("FirstGroupTotal")
            Me.columnSecondGroupTotal = MyBase.Columns("SecondGroupTotal")
            Me.columnFirstDiffTotal = MyBase.Columns("FirstDiffTotal")
            Me.columnFirstDiffTotal1 = MyBase.Columns("FirstDiffTotal1")
            Me.columnSecondDiffTotal = MyBase.Columns("SecondDiffTotal")
            Me.columnFirstFundGroup1Total = MyBase.Columns("FirstFundGroup1Total")
            Me.columnFirstFundGroup2Total = MyBase.Columns("FirstFundGroup2Total")
            Me.columnSecondFundGroup1Total = MyBase.Columns("SecondFundGroup1Total")
            Me.columnSecondFundGroup2Total = MyBase.Columns("SecondFundGroup2Total")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMainNativeName = New Global.System.Data.DataColumn("MainNativeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMainNativeName)
            Me.columnBalanceNativeName = New Global.System.Data.DataColumn("BalanceNativeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBalanceNativeName)
            Me.columnSubNativeName = New Global.System.Data.DataColumn("SubNativeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubNativeName)
            Me.columnFIRST_FUNDLocalAmount = New Global.System.Data.DataColumn("FIRST_FUNDLocalAmount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIRST_FUNDLocalAmount)
            Me.columnSECOND_FUND = New Global.System.Data.DataColumn("SECOND_FUND", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSECOND_FUND)
            Me.columnDefaultCurrency = New Global.System.Data.DataColumn("DefaultCurrency", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDefaultCurrency)
            Me.columnMainSerialNo = New Global.System.Data.DataColumn("MainSerialNo", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMainSerialNo)
            Me.columnBalanceSerialNo = New Global.System.Data.DataColumn("BalanceSerialNo", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBalanceSerialNo)
            Me.columnSubSerialNo = New Global.System.Data.DataColumn("SubSerialNo", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubSerialNo)
            Me.columnTotal1 = New Global.System.Data.DataColumn("Total1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotal1)
            Me.columnFirstGroupTotal = New Global.System.Data.DataColumn("FirstGroupTotal", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirstGroupTotal)
            Me.columnSecondGroupTotal = New Global.System.Data.DataColumn("SecondGroupTotal", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSecondGroupTotal)
            Me.columnFirstDiffTotal = New Global.System.Data.DataColumn("FirstDiffTotal", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirstDiffTotal)
            Me.columnFirstDiffTotal1 = New Global.System.Data.DataColumn("FirstDiffTotal1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirstDiffTotal1)
            Me.columnSecondDiffTotal = New Global.System.Data.DataColumn("SecondDiffTotal", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSecondDiffTotal)
            Me.columnFirstFundGroup1Total = New Global.System.Data.DataColumn("FirstFundGroup1Total", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirstFundGroup1Total)
            Me.columnFirstFundGroup2Total = New Global.System.Data.DataColumn("FirstFundGroup2Total", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirstFundGroup2Total)
            Me.columnSecondFundGroup1Total = New Global.System.Data.DataColumn("SecondFundGroup1Total", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSecondFundGroup1Total)
            Me.columnSecondFundGroup2Total = New Global.System.Data.DataColumn("SecondFundGroup2Total", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSecondFundGroup2Total)
            Me.columnMainNativeName.MaxLength = 100
            Me.columnBalanceNativeName.MaxLength = 100
            Me.columnSubNativeName.MaxLength = 100
            Me.columnFIRST_FUNDLocalAmount.ReadOnly = true
            Me.columnSECOND_FUND.ReadOnly = true
            Me.columnDefaultCurrency.ReadOnly = true
            Me.columnDefaultCurrency.MaxLength = 100
            Me.columnTotal1.ReadOnly = true
            Me.columnFirstGroupTotal.ReadOnly = true
            Me.columnSecondGroupTotal.ReadOnly = true
            Me.columnFirstDiffTotal.ReadOnly = true
            Me.columnFirstDiffTotal1.ReadOnly = true
            Me.columnSecondDiffTotal.ReadOnly = true
            Me.columnFirstFundGroup1Total.ReadOnly = true
            Me.columnFirstFundGroup2Total.ReadOnly = true
            Me.columnSecondFundGroup1Total.ReadOnly = true
            Me.columnSecondFundGroup2Total.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewSP_BalanceSheet_ReportRow() As SP_BalanceSheet_ReportRow
            Return CType(Me.NewRow,SP_BalanceSheet_ReportRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_BalanceSheet_ReportRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_BalanceSheet_ReportRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_BalanceSheet_ReportRowChangedEvent) Is Nothing) Then
                RaiseEvent SP_BalanceSheet_ReportRowChanged(Me, New SP_BalanceSheet_ReportRowChangeEvent(CType(e.Row,SP_BalanceSheet_ReportRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_BalanceSheet_ReportRowChangingEvent) Is Nothing) Then
                RaiseEvent SP_BalanceSheet_ReportRowChanging(Me, New SP_BalanceSheet_ReportRowChangeEvent(CType(e.Row,SP_BalanceSheet_ReportRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_BalanceSheet_ReportRowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_BalanceSheet_ReportRowDeleted(Me, New SP_BalanceSheet_ReportRowChangeEvent(CType(e.Row,SP_BalanceSheet_ReportRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_BalanceSheet_ReportRowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_BalanceSheet_ReportRowDeleting(Me, New SP_BalanceSheet_ReportRowChangeEvent(CType(e.Row,SP_BalanceSheet_ReportRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveSP_BalanceSheet_ReportRow(ByVal row As SP_BalanceSheet_ReportRow)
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
            attribute2.FixedValue = "SP_BalanceSheet_ReportDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class SP_ChangeOfNetAssets_ReportDataTable
        Inherits Global.System.Data.TypedTableBase(Of SP_ChangeOfNetAssets_ReportRow)
        
        Private columnDefaultCurrency As Global.System.Data.DataColumn
        
        Private columnMainNativeName As Global.System.Data.DataColumn
        
        Private columnNetOFAssetsNativeName As Global.System.Data.DataColumn
        
        Private columnSubNativeName As Global.System.Data.DataColumn
        
        Private columnFIRST_FUNDLocalAmount As Global.System.Data.DataColumn
        
        Private columnFIRST_FUND_name As Global.System.Data.DataColumn
        
        Private columnSECOND_FUNDLocalAmount As Global.System.Data.DataColumn
        
        Private columnSecond_FUND_name As Global.System.Data.DataColumn
        
        Private columnThird_FUNDLocalAmount As Global.System.Data.DataColumn
        
        Private columnErrorMessage As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_ChangeOfNetAssets_Report"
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
        Public ReadOnly Property DefaultCurrencyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDefaultCurrency
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MainNativeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMainNativeName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NetOFAssetsNativeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetOFAssetsNativeName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SubNativeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubNativeName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FIRST_FUNDLocalAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFIRST_FUNDLocalAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FIRST_FUND_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFIRST_FUND_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SECOND_FUNDLocalAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSECOND_FUNDLocalAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Second_FUND_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSecond_FUND_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Third_FUNDLocalAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnThird_FUNDLocalAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ErrorMessageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnErrorMessage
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_ChangeOfNetAssets_ReportRow
            Get
                Return CType(Me.Rows(index),SP_ChangeOfNetAssets_ReportRow)
            End Get
        End Property
        
    End Class
    
End Class
