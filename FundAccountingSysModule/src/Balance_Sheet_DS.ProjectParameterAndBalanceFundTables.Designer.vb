Option Strict Off
Option Explicit On

Partial Public Class Balance_Sheet_DS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Project_ParameterDataTable
        Inherits Global.System.Data.TypedTableBase(Of Project_ParameterRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveProject_ParameterRow(ByVal row As Project_ParameterRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Balance_Sheet_DS = New Balance_Sheet_DS()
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
            attribute2.FixedValue = "Project_ParameterDataTable"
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
    Partial Public Class SP_Balance_FundDataTable
        Inherits Global.System.Data.TypedTableBase(Of SP_Balance_FundRow)
        
        Private columnrAccountID As Global.System.Data.DataColumn
        
        Private columnAccountsSerialNo As Global.System.Data.DataColumn
        
        Private columnAccountsNativeName As Global.System.Data.DataColumn
        
        Private columnrFundId As Global.System.Data.DataColumn
        
        Private columnFundSerialNo As Global.System.Data.DataColumn
        
        Private columnFundNativeName As Global.System.Data.DataColumn
        
        Private columnAccountRefSerialNo As Global.System.Data.DataColumn
        
        Private columnAccountRefNativeName As Global.System.Data.DataColumn
        
        Private columnAccountGroupSerialNo As Global.System.Data.DataColumn
        
        Private columnAccountGroupNativeName As Global.System.Data.DataColumn
        
        Private columnAccountTypeSerialNo As Global.System.Data.DataColumn
        
        Private columnAccountTypeNativeName As Global.System.Data.DataColumn
        
        Private columnAccountClassSerialNo As Global.System.Data.DataColumn
        
        Private columnAccountClassNativeName As Global.System.Data.DataColumn
        
        Private columnPrevAmount As Global.System.Data.DataColumn
        
        Private columnCredit As Global.System.Data.DataColumn
        
        Private columnDebit As Global.System.Data.DataColumn
        
        Private columnAmount As Global.System.Data.DataColumn
        
        Private columnNetAmount As Global.System.Data.DataColumn
        
        Private columnrAccountRef As Global.System.Data.DataColumn
        
        Private columnNumberOfAccountRef As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_Balance_Fund"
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
        Public ReadOnly Property rAccountIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrAccountID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AccountsSerialNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountsSerialNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AccountsNativeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountsNativeName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rFundIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrFundId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FundSerialNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFundSerialNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FundNativeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFundNativeName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AccountRefSerialNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountRefSerialNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AccountRefNativeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountRefNativeName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AccountGroupSerialNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountGroupSerialNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AccountGroupNativeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountGroupNativeName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AccountTypeSerialNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountTypeSerialNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AccountTypeNativeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountTypeNativeName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AccountClassSerialNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountClassSerialNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AccountClassNativeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountClassNativeName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PrevAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrevAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CreditColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCredit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DebitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDebit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NetAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rAccountRefColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrAccountRef
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NumberOfAccountRefColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumberOfAccountRef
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_Balance_FundRow
            Get
                Return CType(Me.Rows(index),SP_Balance_FundRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SP_Balance_FundRowChanging As SP_Balance_FundRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SP_Balance_FundRowChanged As SP_Balance_FundRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SP_Balance_FundRowDeleting As SP_Balance_FundRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SP_Balance_FundRowDeleted As SP_Balance_FundRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddSP_Balance_FundRow(ByVal row As SP_Balance_FundRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSP_Balance_FundRow(ByVal rAccountID As System.Guid, ByVal AccountsSerialNo As Long, ByVal AccountsNativeName As String, ByVal rFundId As System.Guid, ByVal FundSerialNo As Long, ByVal FundNativeName As String, ByVal AccountRefSerialNo As Long, ByVal AccountRefNativeName As String, ByVal AccountGroupSerialNo As Long, ByVal AccountGroupNativeName As String, ByVal AccountTypeSerialNo As Long, ByVal AccountTypeNativeName As String, ByVal AccountClassSerialNo As Long, ByVal AccountClassNativeName As String, ByVal PrevAmount As Double, ByVal Credit As Double, ByVal Debit As Double, ByVal Amount As Double, ByVal NetAmount As Double, ByVal rAccountRef As System.Guid, ByVal NumberOfAccountRef As Long) As SP_Balance_FundRow
            Dim rowSP_Balance_FundRow As SP_Balance_FundRow = CType(Me.NewRow,SP_Balance_FundRow)
            Dim columnValuesArray() As Object = New Object() {rAccountID, AccountsSerialNo, AccountsNativeName, rFundId, FundSerialNo, FundNativeName, AccountRefSerialNo, AccountRefNativeName, AccountGroupSerialNo, AccountGroupNativeName, AccountTypeSerialNo, AccountTypeNativeName, AccountClassSerialNo, AccountClassNativeName, PrevAmount, Credit, Debit, Amount, NetAmount, rAccountRef, NumberOfAccountRef}
            rowSP_Balance_FundRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_Balance_FundRow)
            Return rowSP_Balance_FundRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_Balance_FundDataTable = CType(MyBase.Clone,SP_Balance_FundDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_Balance_FundDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnrAccountID = MyBase.Columns("rAccountID")
            Me.columnAccountsSerialNo = MyBase.Columns("AccountsSerialNo")
            Me.columnAccountsNativeName = MyBase.Columns("AccountsNativeName")
            Me.columnrFundId = MyBase.Columns("rFundId")
            Me.columnFundSerialNo = MyBase.Columns("FundSerialNo")
            Me.columnFundNativeName = MyBase.Columns("FundNativeName")
            Me.columnAccountRefSerialNo = MyBase.Columns("AccountRefSerialNo")
            Me.columnAccountRefNativeName = MyBase.Columns("AccountRefNativeName")
            Me.columnAccountGroupSerialNo = MyBase.Columns("AccountGroupSerialNo")
            Me.columnAccountGroupNativeName = MyBase.Columns("AccountGroupNativeName")
            Me.columnAccountTypeSerialNo = MyBase.Columns("AccountTypeSerialNo")
            Me.columnAccountTypeNativeName = MyBase.Columns("AccountTypeNativeName")
            Me.columnAccountClassSerialNo = MyBase.Columns("AccountClassSerialNo")
            Me.columnAccountClassNativeName = MyBase.Columns("AccountClassNativeName")
            Me.columnPrevAmount = MyBase.Columns("PrevAmount")
            Me.columnCredit = MyBase.Columns("Credit")
            Me.columnDebit = MyBase.Columns("Debit")
            Me.columnAmount = MyBase.Columns("Amount")
            Me.columnNetAmount = MyBase.Columns("NetAmount")
            Me.columnrAccountRef = MyBase.Columns("rAccountRef")
            Me.columnNumberOfAccountRef = MyBase.Columns("NumberOfAccountRef")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnrAccountID = New Global.System.Data.DataColumn("rAccountID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrAccountID)
            Me.columnAccountsSerialNo = New Global.System.Data.DataColumn("AccountsSerialNo", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountsSerialNo)
            Me.columnAccountsNativeName = New Global.System.Data.DataColumn("AccountsNativeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountsNativeName)
            Me.columnrFundId = New Global.System.Data.DataColumn("rFundId", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrFundId)
            Me.columnFundSerialNo = New Global.System.Data.DataColumn("FundSerialNo", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFundSerialNo)
            Me.columnFundNativeName = New Global.System.Data.DataColumn("FundNativeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFundNativeName)
            Me.columnAccountRefSerialNo = New Global.System.Data.DataColumn("AccountRefSerialNo", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountRefSerialNo)
            Me.columnAccountRefNativeName = New Global.System.Data.DataColumn("AccountRefNativeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountRefNativeName)
            Me.columnAccountGroupSerialNo = New Global.System.Data.DataColumn("AccountGroupSerialNo", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountGroupSerialNo)
            Me.columnAccountGroupNativeName = New Global.System.Data.DataColumn("AccountGroupNativeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountGroupNativeName)
            Me.columnAccountTypeSerialNo = New Global.System.Data.DataColumn("AccountTypeSerialNo", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountTypeSerialNo)
            Me.columnAccountTypeNativeName = New Global.System.Data.DataColumn("AccountTypeNativeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountTypeNativeName)
            Me.columnAccountClassSerialNo = New Global.System.Data.DataColumn("AccountClassSerialNo", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountClassSerialNo)
            Me.columnAccountClassNativeName = New Global.System.Data.DataColumn("AccountClassNativeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountClassNativeName)
            Me.columnPrevAmount = New Global.System.Data.DataColumn("PrevAmount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrevAmount)
            Me.columnCredit = New Global.System.Data.DataColumn("Credit", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCredit)
            Me.columnDebit = New Global.System.Data.DataColumn("Debit", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDebit)
            Me.columnAmount = New Global.System.Data.DataColumn("Amount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmount)
            Me.columnNetAmount = New Global.System.Data.DataColumn("NetAmount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNetAmount)
            Me.columnrAccountRef = New Global.System.Data.DataColumn("rAccountRef", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrAccountRef)
            Me.columnNumberOfAccountRef = New Global.System.Data.DataColumn("NumberOfAccountRef", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumberOfAccountRef)
            Me.columnAccountsNativeName.MaxLength = 100
            Me.columnFundNativeName.MaxLength = 100
            Me.columnAccountRefNativeName.MaxLength = 100
            Me.columnAccountGroupNativeName.MaxLength = 100
            Me.columnAccountTypeNativeName.MaxLength = 100
            Me.columnAccountClassNativeName.MaxLength = 100
        End Sub
        
    End Class
    
End Class
