'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("RVDDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class RVDDataSet
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached typed reference to the table named RMISReceiptVoucherReportSPD. InitVars refreshes it
    ''' after deserialization, cloning, XML reads and table or relation removal. It becomes Nothing
    ''' whenever no table of that name is in Tables, so code reading the public property must allow
    ''' for Nothing.
    ''' </summary>
    Private tableRMISReceiptVoucherReportSPD As RMISReceiptVoucherReportSPDDataTable
    
    ''' <summary>
    ''' Backing store for the overridden SchemaSerializationMode property. It starts as
    ''' IncludeSchema and InitClass assigns the same value again. Clone copies it by hand, because
    ''' this private field is not part of the schema that the base clone copies.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket InitClass so that the table and column additions made
        ' there are treated as one initialization. EndInit must run after InitClass, or the
        ' dataset is left in its initializing state.
        Me.BeginInit
        Me.InitClass
        ' One handler serves both the Tables and the Relations collections. It is attached after
        ' InitClass has added the table, so building the schema never calls it. From then on, any
        ' removal from either collection makes the cached table field be looked up again.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' Passing false asks the base constructor not to rebuild the schema from the serialized
        ' data itself. The branches below then decide how to build the tables, so that the typed
        ' table class is used instead of a plain DataTable.
        MyBase.New(info, context, false)
        ' In binary form the base constructor has already restored the tables as their own
        ' classes. The typed table's own serialization constructor re-binds its columns. So only
        ' the dataset's cached table field is refreshed here, which is why false is passed to skip
        ' the table-level InitVars.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            ' Returning here skips the XML schema handling below. That handling applies only when
            ' the data was serialized as XML.
            Return
        End If
        ' The schema travels as a string under the XmlSchema key. Both XML branches below parse
        ' it, either into a scratch DataSet or straight into this instance.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema, the schema is first read into a plain DataSet. The typed table is
        ' then built from the plain table of the same name, so the result keeps the typed classes
        ' while taking its column layout from the stream.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' If the stream's schema has no table with this name, no typed table is added. The
            ' later InitVars then leaves the cached field and the public property as Nothing.
            If (Not (ds.Tables("RMISReceiptVoucherReportSPD")) Is Nothing) Then
                ' The typed table constructor used here copies only table-level settings such as
                ' name, locale and prefix, not columns. The columns come from the Merge a few
                ' steps later.
                MyBase.Tables.Add(New RMISReceiptVoucherReportSPDDataTable(ds.Tables("RMISReceiptVoucherReportSPD")))
            End If
            ' Dataset-level settings are copied from the parsed schema before the merge. This way
            ' the merge runs under the stream's case sensitivity and constraint settings, not the
            ' defaults.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with preserveChanges False and MissingSchemaAction.Add brings every table and
            ' column described in the stream into this dataset. That includes the columns of the
            ' typed table added above and any tables this class does not know about.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' The columns now exist, so InitVars re-binds the cached table field and, through the
            ' table's InitVars, each cached column field.
            Me.InitVars
        Else
            ' With ExcludeSchema, the schema string is read straight into this instance instead of
            ' going through a scratch DataSet.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after a schema exists, because the rows need the tables and
        ' columns built above to land in.
        Me.GetSerializationData(info, context)
        ' The schema handlers are attached last, so the table additions and merges above never
        ' trigger a re-bind in the middle of construction.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RMISReceiptVoucherReportSPD() As RMISReceiptVoucherReportSPDDataTable
        Get
            ' Returns the cached typed table. It is Nothing when a deserialized or XML-read stream
            ' carried no table of this name, or after that table was removed from Tables.
            Return Me.tableRMISReceiptVoucherReportSPD
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            ' Clone reads this value so that a copy keeps the same mode as its source.
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            ' Shadowed only to change designer serialization visibility. It returns the base
            ' collection unchanged, so adding or removing through it still fires SchemaChanged.
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            ' Like Tables, this is the base collection unchanged. Removing a relation through it
            ' also makes the cached table field be looked up again.
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        ' Rebuilds the typed schema with the same BeginInit, InitClass and EndInit sequence as the
        ' public constructor. Unlike the constructor, it does not attach the SchemaChanged
        ' handler.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base clone copies structure, not rows, and produces an instance of this class, which
        ' is why the cast to RVDDataSet succeeds.
        Dim cln As RVDDataSet = CType(MyBase.Clone,RVDDataSet)
        ' The copy's cached table field is not bound to its own copied table until InitVars looks
        ' the table up by name. Without this call, the clone's typed property would not point at
        ' the clone's table.
        cln.InitVars
        ' The mode lives in a private field that the base clone does not copy, so it is carried
        ' over explicitly.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Reports that the Tables property need not be serialized. The typed table is recreated by
        ' InitClass or restored from the schema instead.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' Relations are likewise left out of property serialization. InitClass defines no
        ' relations, so there is nothing to persist here.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' Runs when the dataset is read through XML serialization. The check on the reader decides
        ' whether an inline schema precedes the data, which selects the same two paths as the XML
        ' deserialization constructor.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears all existing tables, including the typed table built by the
            ' constructor. What follows therefore replaces the schema and rows instead of adding
            ' to them.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' Schema and data are read together into a scratch DataSet. The Merge below then
            ' copies them into the freshly reset typed structure.
            ds.ReadXml(reader)
            If (Not (ds.Tables("RMISReceiptVoucherReportSPD")) Is Nothing) Then
                ' The typed table is rebuilt only when the incoming XML names it. Otherwise the
                ' cached field ends up Nothing after InitVars.
                MyBase.Tables.Add(New RMISReceiptVoucherReportSPDDataTable(ds.Tables("RMISReceiptVoucherReportSPD")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merging after the dataset-level settings are copied means the incoming rows are
            ' checked under the stream's EnforceConstraints and CaseSensitive values.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Without an inline schema, the XML is read into the existing typed tables. InitVars
            ' then re-binds the field and columns, in case reading changed the table collection.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' The schema is written to an in-memory stream and then parsed back as an XmlSchema
        ' object. GetTypedDataSetSchema and GetTypedTableSchema compare and register this object.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        ' Passing Nothing as the encoding makes the writer use its default encoding.
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' The stream is rewound so the reader starts at the first byte the writer produced.
        ' Without this, XmlSchema.Read would start at the end and find no content.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Sub InitVars()
        ' The parameterless form always re-binds the table's columns as well, which is what most
        ' callers need after a structural change.
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Sub InitVars(ByVal initTable As Boolean)
        ' The table is looked up by name. A missing table gives Nothing, and the cast passes
        ' Nothing through. A table of that name that is not the typed class makes the cast throw
        ' InvalidCastException.
        Me.tableRMISReceiptVoucherReportSPD = CType(MyBase.Tables("RMISReceiptVoucherReportSPD"),RMISReceiptVoucherReportSPDDataTable)
        ' When initTable is False, only the dataset field is refreshed. The binary deserialization
        ' path uses this because the table's serialization constructor has already bound its own
        ' columns.
        If (initTable = true) Then
            If (Not (Me.tableRMISReceiptVoucherReportSPD) Is Nothing) Then
                Me.tableRMISReceiptVoucherReportSPD.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        ' The name and namespace set here are the ones written to XML and the schema.
        ' GetTypedDataSetSchema and GetTypedTableSchema take the namespace from a fresh instance
        ' built by this method.
        Me.DataSetName = "RVDDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/RVDDataSet.xsd"
        ' Constraint checking is on by default. InitClass adds no keys or relations, so only
        ' column-level rules such as MaxLength apply to this table.
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' The typed table builds its sixteen columns in its own constructor before it joins the
        ' dataset. Both field and collection then refer to the same table object.
        Me.tableRMISReceiptVoucherReportSPD = New RMISReceiptVoucherReportSPDDataTable()
        MyBase.Tables.Add(Me.tableRMISReceiptVoucherReportSPD)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeRMISReceiptVoucherReportSPD() As Boolean
        ' Keeps the designer from serializing the table property. The table is recreated by
        ' InitClass instead.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals trigger a re-bind. For example,
        ' Tables.Remove("RMISReceiptVoucherReportSPD") makes InitVars find no table, so the
        ' property then returns Nothing. Adding a table of that name back later does not refresh
        ' the field, because Add actions are ignored here.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A throwaway instance is built only to get the namespace and the schema that InitClass
        ' defines. Each call therefore pays for building the full table structure once.
        Dim ds As RVDDataSet = New RVDDataSet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        ' The returned complex type is a sequence holding one wildcard element in the dataset's
        ' namespace. The actual element definitions travel in the schema added to the set below.
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Before adding the schema, any schema already in the set for the same target namespace is
        ' checked for identity. This avoids registering an identical schema twice when several
        ' members point at this dataset.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                ' A namespace can map to several schemas in the set, so every candidate is
                ' compared in turn until one matches byte for byte.
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' s2 is emptied before each candidate is written. Otherwise a later
                    ' candidate's bytes would be appended after the earlier one's, and the lengths
                    ' would never match.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Equal length is checked first as a cheap filter. Only candidates with
                    ' exactly as many serialized bytes as this schema get a byte-by-byte
                    ' comparison.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' The loop advances both streams while their bytes agree. For example,
                        ' with two 100-byte streams that differ at the 40th byte, it stops with
                        ' s1.Position at 40.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' Position reaching Length means every byte matched, so an identical
                        ' schema is already registered. The type is returned without adding a
                        ' duplicate. In the mismatch example, 40 is not 100, so the next candidate
                        ' is tried.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' The Finally block closes both memory streams on every exit path, including the
                ' early Return when a match is found.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when the set had no schema for this namespace or none of them was
        ' byte-identical, so this dataset's schema is registered.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Signature shared by all four typed row events raised by the table. It gives handlers the
    ''' typed row and the action without a cast.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub RMISReceiptVoucherReportSPDRowChangeEventHandler(ByVal sender As Object, ByVal e As RMISReceiptVoucherReportSPDRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class RMISReceiptVoucherReportSPDDataTable
        Inherits Global.System.Data.TypedTableBase(Of RMISReceiptVoucherReportSPDRow)
        
        ''' <summary>
        ''' Each column field caches the DataColumn that InitClass created. InitVars fills it again
        ''' by name after cloning or deserialization, and it is Nothing whenever the table has no
        ''' column of that name.
        ''' </summary>
        Private columnNote As Global.System.Data.DataColumn
        
        Private columnRevenueName As Global.System.Data.DataColumn
        
        Private columnCustomerName As Global.System.Data.DataColumn
        
        Private columnOldAgreementNo As Global.System.Data.DataColumn
        
        Private columnCRDate As Global.System.Data.DataColumn
        
        Private columnCRUser As Global.System.Data.DataColumn
        
        Private columnCurrencyName As Global.System.Data.DataColumn
        
        Private columnCurrencyRate As Global.System.Data.DataColumn
        
        Private columnTotalAmount As Global.System.Data.DataColumn
        
        Private columnRevenueTotalAmount As Global.System.Data.DataColumn
        
        Private columnReceiptNo As Global.System.Data.DataColumn
        
        Private columnPaymentMethod As Global.System.Data.DataColumn
        
        Private columnchequeNo As Global.System.Data.DataColumn
        
        Private columnchequeDate As Global.System.Data.DataColumn
        
        Private columnlocalTotalAmount As Global.System.Data.DataColumn
        
        Private columnTransactionType As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            ' TableName is set before InitClass so the table already carries its final name when
            ' its columns are added and when it joins the dataset.
            MyBase.New
            Me.TableName = "RMISReceiptVoucherReportSPD"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            ' Copies only table-level settings from an untyped table and adds no columns. The
            ' callers add the columns afterwards through Merge. The source table must belong to a
            ' DataSet, because its settings are compared with that DataSet's.
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive is copied only when the source overrides its dataset's value.
            ' Otherwise this table keeps following whatever dataset it joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared through their ToString names. A source table whose locale name
            ' matches its dataset's keeps inheriting instead of pinning a locale.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            ' The namespace is copied only when it differs from the dataset's namespace, on the
            ' same inherit-unless-overridden rule as the two settings above.
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' The base constructor restores the columns from the serialized data. InitVars then
            ' points each cached column field at the restored column, since InitClass is not run
            ' on this path.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NoteColumn() As Global.System.Data.DataColumn
            Get
                ' Like every column property below, this returns the cached column. It is Nothing
                ' if the table was built from a schema lacking a column of this name, and the row
                ' accessors then fail on that column.
                Return Me.columnNote
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RevenueNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRevenueName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CustomerNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomerName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OldAgreementNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOldAgreementNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CRDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCRDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CRUserColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCRUser
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CurrencyNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCurrencyName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CurrencyRateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCurrencyRate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TotalAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RevenueTotalAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRevenueTotalAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ReceiptNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReceiptNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PaymentMethodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPaymentMethod
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property chequeNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnchequeNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property chequeDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnchequeDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property localTotalAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlocalTotalAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TransactionTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTransactionType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every entry in Rows. Rows marked deleted but not yet accepted still
                ' count.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RMISReceiptVoucherReportSPDRow
            Get
                ' The index is zero-based and passed straight to Rows, so an index outside 0 to
                ' Count-1 raises the collection's out-of-range error. The cast succeeds because
                ' NewRowFromBuilder makes every row of this table a typed row.
                Return CType(Me.Rows(index),RMISReceiptVoucherReportSPDRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Raised from OnRowChanging after the base notification, with the typed row and the
        ''' action, for example Add or Change.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event RMISReceiptVoucherReportSPDRowChanging As RMISReceiptVoucherReportSPDRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowChanged once a row change has been applied, after the base RowChanged
        ''' handlers have run.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event RMISReceiptVoucherReportSPDRowChanged As RMISReceiptVoucherReportSPDRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleting before a row is deleted, following the base notification.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event RMISReceiptVoucherReportSPDRowDeleting As RMISReceiptVoucherReportSPDRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleted after a deletion, following the base notification.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event RMISReceiptVoucherReportSPDRowDeleted As RMISReceiptVoucherReportSPDRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddRMISReceiptVoucherReportSPDRow(ByVal row As RMISReceiptVoucherReportSPDRow)
            ' Adds a row created by NewRMISReceiptVoucherReportSPDRow. Rows.Add rejects a row that
            ' already belongs to a table.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddRMISReceiptVoucherReportSPDRow( _
                    ByVal Note As String,  _
                    ByVal RevenueName As String,  _
                    ByVal CustomerName As String,  _
                    ByVal OldAgreementNo As Integer,  _
                    ByVal CRDate As Date,  _
                    ByVal CRUser As String,  _
                    ByVal CurrencyName As String,  _
                    ByVal CurrencyRate As Double,  _
                    ByVal TotalAmount As Double,  _
                    ByVal RevenueTotalAmount As Double,  _
                    ByVal ReceiptNo As Integer,  _
                    ByVal PaymentMethod As String,  _
                    ByVal chequeNo As Integer,  _
                    ByVal chequeDate As Date,  _
                    ByVal localTotalAmount As Double,  _
                    ByVal TransactionType As String) As RMISReceiptVoucherReportSPDRow
            ' NewRow goes through NewRowFromBuilder, so the result is already a typed row and the
            ' cast succeeds.
            Dim rowRMISReceiptVoucherReportSPDRow As RMISReceiptVoucherReportSPDRow = CType(Me.NewRow,RMISReceiptVoucherReportSPDRow)
            ' Values are placed by position, so the array order must match the column order in
            ' InitClass. Swapping CurrencyRate and TotalAmount here would store each in the
            ' other's column without any error, since both are Double.
            Dim columnValuesArray() As Object = New Object() {Note, RevenueName, CustomerName, OldAgreementNo, CRDate, CRUser, CurrencyName, CurrencyRate, TotalAmount, RevenueTotalAmount, ReceiptNo, PaymentMethod, chequeNo, chequeDate, localTotalAmount, TransactionType}
            ' Assigning ItemArray checks each value against its column before the row is added. A
            ' 101-character Note or a two-character TransactionType is rejected here, and the row
            ' never reaches Rows. The Integer, Date and Double parameters cannot carry DBNull, so
            ' null cells need the matching SetXNull call afterwards.
            rowRMISReceiptVoucherReportSPDRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRMISReceiptVoucherReportSPDRow)
            Return rowRMISReceiptVoucherReportSPDRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base clone copies structure only and builds its copy through CreateInstance.
            ' InitVars then re-reads the column fields from the copy's own Columns, so they do not
            ' refer to columns of the source table.
            Dim cln As RMISReceiptVoucherReportSPDDataTable = CType(MyBase.Clone,RMISReceiptVoucherReportSPDDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Lets the base class create copies as this typed class instead of a plain DataTable,
            ' so clones keep the typed columns and rows.
            Return New RMISReceiptVoucherReportSPDDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            ' Each field is found again by exact column name. The names here must stay in step
            ' with those used in InitClass, or the matching field and row accessor get Nothing.
            Me.columnNote = MyBase.Columns("Note")
            Me.columnRevenueName = MyBase.Columns("RevenueName")
            Me.columnCustomerName = MyBase.Columns("CustomerName")
            Me.columnOldAgreementNo = MyBase.Columns("OldAgreementNo")
            Me.columnCRDate = MyBase.Columns("CRDate")
            Me.columnCRUser = MyBase.Columns("CRUser")
            Me.columnCurrencyName = MyBase.Columns("CurrencyName")
            Me.columnCurrencyRate = MyBase.Columns("CurrencyRate")
            Me.columnTotalAmount = MyBase.Columns("TotalAmount")
            Me.columnRevenueTotalAmount = MyBase.Columns("RevenueTotalAmount")
            Me.columnReceiptNo = MyBase.Columns("ReceiptNo")
            Me.columnPaymentMethod = MyBase.Columns("PaymentMethod")
            Me.columnchequeNo = MyBase.Columns("chequeNo")
            Me.columnchequeDate = MyBase.Columns("chequeDate")
            Me.columnlocalTotalAmount = MyBase.Columns("localTotalAmount")
            Me.columnTransactionType = MyBase.Columns("TransactionType")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' MappingType.Element makes the column appear as a child element in XML. The Nothing
            ' expression makes it a plain stored column rather than a computed one.
            Me.columnNote = New Global.System.Data.DataColumn("Note", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNote)
            Me.columnRevenueName = New Global.System.Data.DataColumn("RevenueName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRevenueName)
            Me.columnCustomerName = New Global.System.Data.DataColumn("CustomerName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomerName)
            ' Value-type columns such as this Integer column hold DBNull when empty. That is why
            ' each has an IsXNull check and a SetXNull method on the row.
            Me.columnOldAgreementNo = New Global.System.Data.DataColumn("OldAgreementNo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOldAgreementNo)
            Me.columnCRDate = New Global.System.Data.DataColumn("CRDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCRDate)
            Me.columnCRUser = New Global.System.Data.DataColumn("CRUser", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCRUser)
            Me.columnCurrencyName = New Global.System.Data.DataColumn("CurrencyName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrencyName)
            Me.columnCurrencyRate = New Global.System.Data.DataColumn("CurrencyRate", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrencyRate)
            Me.columnTotalAmount = New Global.System.Data.DataColumn("TotalAmount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalAmount)
            Me.columnRevenueTotalAmount = New Global.System.Data.DataColumn("RevenueTotalAmount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRevenueTotalAmount)
            Me.columnReceiptNo = New Global.System.Data.DataColumn("ReceiptNo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReceiptNo)
            Me.columnPaymentMethod = New Global.System.Data.DataColumn("PaymentMethod", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPaymentMethod)
            Me.columnchequeNo = New Global.System.Data.DataColumn("chequeNo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnchequeNo)
            Me.columnchequeDate = New Global.System.Data.DataColumn("chequeDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnchequeDate)
            Me.columnlocalTotalAmount = New Global.System.Data.DataColumn("localTotalAmount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlocalTotalAmount)
            Me.columnTransactionType = New Global.System.Data.DataColumn("TransactionType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTransactionType)
            ' Note is limited to 100 characters. Assigning a longer string through the row
            ' property or ItemArray is rejected.
            Me.columnNote.MaxLength = 100
            ' These string columns use the largest Integer value as MaxLength, which leaves their
            ' length in effect unlimited.
            Me.columnRevenueName.MaxLength = 2147483647
            Me.columnCustomerName.MaxLength = 2147483647
            Me.columnCRUser.MaxLength = 2147483647
            Me.columnCurrencyName.MaxLength = 2147483647
            Me.columnPaymentMethod.MaxLength = 2147483647
            ' TransactionType holds at most one character. For example, "R" is accepted and "RV"
            ' is rejected on assignment.
            Me.columnTransactionType.MaxLength = 1
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewRMISReceiptVoucherReportSPDRow() As RMISReceiptVoucherReportSPDRow
            ' The row returned is detached. It is not in Rows until
            ' AddRMISReceiptVoucherReportSPDRow(row) is called, and its values can be set before
            ' that.
            Return CType(Me.NewRow,RMISReceiptVoucherReportSPDRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Every row this table creates comes from here. That guarantees the typed casts in
            ' Item, the row events and the typed add method succeed.
            Return New RMISReceiptVoucherReportSPDRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Tells the base class which row class this table holds. The typed table base uses
            ' this to enumerate rows as RMISReceiptVoucherReportSPDRow.
            Return GetType(RMISReceiptVoucherReportSPDRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handler runs first, so untyped RowChanged subscribers see the change before
            ' subscribers to the typed event.
            MyBase.OnRowChanged(e)
            ' A new event object wrapping the typed row and the action is made for each
            ' notification, so handlers may keep it without it being reused.
            RaiseEvent RMISReceiptVoucherReportSPDRowChanged(Me, New RMISReceiptVoucherReportSPDRowChangeEvent(CType(e.Row,RMISReceiptVoucherReportSPDRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            ' Raised before the change is applied. Handlers that throw here stop the change, just
            ' as the base RowChanging event does.
            RaiseEvent RMISReceiptVoucherReportSPDRowChanging(Me, New RMISReceiptVoucherReportSPDRowChangeEvent(CType(e.Row,RMISReceiptVoucherReportSPDRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            ' The row passed here is in the deleted state, so its current values can no longer be
            ' read through the typed properties.
            RaiseEvent RMISReceiptVoucherReportSPDRowDeleted(Me, New RMISReceiptVoucherReportSPDRowChangeEvent(CType(e.Row,RMISReceiptVoucherReportSPDRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            ' Raised while the row is still readable, which makes this the place to inspect values
            ' before they disappear.
            RaiseEvent RMISReceiptVoucherReportSPDRowDeleting(Me, New RMISReceiptVoucherReportSPDRowChangeEvent(CType(e.Row,RMISReceiptVoucherReportSPDRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveRMISReceiptVoucherReportSPDRow(ByVal row As RMISReceiptVoucherReportSPDRow)
            ' Rows.Remove takes the row out of the table at once, unlike Delete, which only marks
            ' it. The row therefore leaves no deleted entry for later change tracking.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' Describes the table for XML serialization as a sequence of an optional inline schema
            ' followed by a diffgram holding the rows, plus two fixed attributes that name the
            ' dataset namespace and the typed table class.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A full dataset is built only to take its namespace and schema, so each call builds
            ' the whole typed structure once.
            Dim ds As RVDDataSet = New RVDDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' The first wildcard accepts any number of elements, including none, from the XML
            ' Schema namespace. This lets an inline schema precede the data, and Lax validates it
            ' only where a definition is known.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' The second wildcard stands for the diffgram element. MinOccurs 1 makes it required,
            ' so the serialized table always carries its rows in this form.
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' Fixing the attribute to the dataset's namespace ties the serialized table to this
            ' dataset's schema.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "RMISReceiptVoucherReportSPDDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The dataset schema, not a separate table schema, is registered. Its definitions
            ' cover the table's columns.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Same duplicate check as the dataset-level provider. A byte-identical schema already
            ' in the set under this namespace is not added again.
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
                        ' Only candidates whose serialized length equals this schema's length are
                        ' compared byte by byte.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' A full pass without a mismatch means the schema is already present,
                            ' so the type is returned without adding it.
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
            ' Registers the dataset schema when no identical copy was found under its target
            ' namespace.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class RMISReceiptVoucherReportSPDRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Caches the owning typed table so that each accessor can reach its column through a typed
        ''' property without casting Table every time.
        ''' </summary>
        Private tableRMISReceiptVoucherReportSPD As RMISReceiptVoucherReportSPDDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Table has already been set by the base constructor from the builder. The cast holds
            ' because this constructor is called from the typed table's NewRowFromBuilder.
            Me.tableRMISReceiptVoucherReportSPD = CType(Me.Table,RMISReceiptVoucherReportSPDDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Note() As String
            Get
                Try 
                    ' Reading a DBNull cell makes the cast throw InvalidCastException. That is
                    ' rewrapped as a StrongTypingException naming the column, with the cast error
                    ' as inner exception. Callers should check IsNoteNull first.
                    Return CType(Me(Me.tableRMISReceiptVoucherReportSPD.NoteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Note' in table 'RMISReceiptVoucherReportSPD' is DBNull.", e)
                End Try
            End Get
            Set
                ' The assignment goes through the row indexer, so the column's 100-character
                ' MaxLength applies and the table's row change events fire.
                Me(Me.tableRMISReceiptVoucherReportSPD.NoteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RevenueName() As String
            Get
                Try 
                    ' A null RevenueName cell throws StrongTypingException instead of returning an
                    ' empty or default string, so IsRevenueNameNull must be checked first.
                    Return CType(Me(Me.tableRMISReceiptVoucherReportSPD.RevenueNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RevenueName' in table 'RMISReceiptVoucherReportSPD' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRMISReceiptVoucherReportSPD.RevenueNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CustomerName() As String
            Get
                Try 
                    ' Same null rule as the other string accessors: a DBNull cell throws, and
                    ' there is no fallback value.
                    Return CType(Me(Me.tableRMISReceiptVoucherReportSPD.CustomerNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomerName' in table 'RMISReceiptVoucherReportSPD' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRMISReceiptVoucherReportSPD.CustomerNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OldAgreementNo() As Integer
            Get
                Try 
                    ' The Integer accessor has no default for an empty cell. A DBNull
                    ' OldAgreementNo throws instead of returning 0.
                    Return CType(Me(Me.tableRMISReceiptVoucherReportSPD.OldAgreementNoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OldAgreementNo' in table 'RMISReceiptVoucherReportSPD' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRMISReceiptVoucherReportSPD.OldAgreementNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CRDate() As Date
            Get
                Try 
                    ' An empty CRDate cell throws instead of producing a default date, so callers
                    ' must test IsCRDateNull.
                    Return CType(Me(Me.tableRMISReceiptVoucherReportSPD.CRDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CRDate' in table 'RMISReceiptVoucherReportSPD' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRMISReceiptVoucherReportSPD.CRDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CRUser() As String
            Get
                Try 
                    Return CType(Me(Me.tableRMISReceiptVoucherReportSPD.CRUserColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CRUser' in table 'RMISReceiptVoucherReportSPD' is DBNull.", e)
                End Try
            End Get
            Set
                ' The value set here goes to the CRUser column unchanged. Its length is in effect
                ' unlimited.
                Me(Me.tableRMISReceiptVoucherReportSPD.CRUserColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CurrencyName() As String
            Get
                Try 
                    Return CType(Me(Me.tableRMISReceiptVoucherReportSPD.CurrencyNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrencyName' in table 'RMISReceiptVoucherReportSPD' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRMISReceiptVoucherReportSPD.CurrencyNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CurrencyRate() As Double
            Get
                Try 
                    ' An empty CurrencyRate cell throws StrongTypingException. No rate of 0 or 1
                    ' is assumed.
                    Return CType(Me(Me.tableRMISReceiptVoucherReportSPD.CurrencyRateColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrencyRate' in table 'RMISReceiptVoucherReportSPD' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRMISReceiptVoucherReportSPD.CurrencyRateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TotalAmount() As Double
            Get
                Try 
                    ' TotalAmount, RevenueTotalAmount and localTotalAmount are separate Double
                    ' columns, each read on its own. This accessor computes nothing from the other
                    ' two.
                    Return CType(Me(Me.tableRMISReceiptVoucherReportSPD.TotalAmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalAmount' in table 'RMISReceiptVoucherReportSPD' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRMISReceiptVoucherReportSPD.TotalAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RevenueTotalAmount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRMISReceiptVoucherReportSPD.RevenueTotalAmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RevenueTotalAmount' in table 'RMISReceiptVoucherReportSPD'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRMISReceiptVoucherReportSPD.RevenueTotalAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ReceiptNo() As Integer
            Get
                Try 
                    ' A DBNull ReceiptNo throws, so rows loaded with a missing receipt number must
                    ' be checked with IsReceiptNoNull before reading.
                    Return CType(Me(Me.tableRMISReceiptVoucherReportSPD.ReceiptNoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReceiptNo' in table 'RMISReceiptVoucherReportSPD' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRMISReceiptVoucherReportSPD.ReceiptNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PaymentMethod() As String
            Get
                Try 
                    Return CType(Me(Me.tableRMISReceiptVoucherReportSPD.PaymentMethodColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PaymentMethod' in table 'RMISReceiptVoucherReportSPD' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRMISReceiptVoucherReportSPD.PaymentMethodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property chequeNo() As Integer
            Get
                Try 
                    ' chequeNo and chequeDate are read independently. A row may have one empty and
                    ' the other filled, so each needs its own null check.
                    Return CType(Me(Me.tableRMISReceiptVoucherReportSPD.chequeNoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'chequeNo' in table 'RMISReceiptVoucherReportSPD' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRMISReceiptVoucherReportSPD.chequeNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property chequeDate() As Date
            Get
                Try 
                    ' An empty chequeDate throws StrongTypingException instead of returning a
                    ' default date.
                    Return CType(Me(Me.tableRMISReceiptVoucherReportSPD.chequeDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'chequeDate' in table 'RMISReceiptVoucherReportSPD' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRMISReceiptVoucherReportSPD.chequeDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property localTotalAmount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRMISReceiptVoucherReportSPD.localTotalAmountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'localTotalAmount' in table 'RMISReceiptVoucherReportSPD' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRMISReceiptVoucherReportSPD.localTotalAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TransactionType() As String
            Get
                Try 
                    ' The value read is at most one character, because the column's MaxLength is
                    ' 1.
                    Return CType(Me(Me.tableRMISReceiptVoucherReportSPD.TransactionTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TransactionType' in table 'RMISReceiptVoucherReportSPD' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                ' A string longer than one character is rejected by the column on assignment, and
                ' the cell keeps its old value.
                Me(Me.tableRMISReceiptVoucherReportSPD.TransactionTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNoteNull() As Boolean
            ' True when the cell holds DBNull. This is the check that keeps the Note getter from
            ' throwing.
            Return Me.IsNull(Me.tableRMISReceiptVoucherReportSPD.NoteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNoteNull()
            ' Stores DBNull in the cell. This is the only way to empty a cell through the typed
            ' API, and it raises the table's change events like any other assignment.
            Me(Me.tableRMISReceiptVoucherReportSPD.NoteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRevenueNameNull() As Boolean
            Return Me.IsNull(Me.tableRMISReceiptVoucherReportSPD.RevenueNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRevenueNameNull()
            Me(Me.tableRMISReceiptVoucherReportSPD.RevenueNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCustomerNameNull() As Boolean
            Return Me.IsNull(Me.tableRMISReceiptVoucherReportSPD.CustomerNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCustomerNameNull()
            Me(Me.tableRMISReceiptVoucherReportSPD.CustomerNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOldAgreementNoNull() As Boolean
            ' Must be checked before reading OldAgreementNo, since the Integer getter throws on
            ' DBNull.
            Return Me.IsNull(Me.tableRMISReceiptVoucherReportSPD.OldAgreementNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOldAgreementNoNull()
            ' Clears OldAgreementNo to DBNull. The Integer setter cannot express an empty value.
            Me(Me.tableRMISReceiptVoucherReportSPD.OldAgreementNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCRDateNull() As Boolean
            Return Me.IsNull(Me.tableRMISReceiptVoucherReportSPD.CRDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCRDateNull()
            ' CRDate is a value type, so emptying it needs this method instead of assigning
            ' through the property.
            Me(Me.tableRMISReceiptVoucherReportSPD.CRDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCRUserNull() As Boolean
            Return Me.IsNull(Me.tableRMISReceiptVoucherReportSPD.CRUserColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCRUserNull()
            Me(Me.tableRMISReceiptVoucherReportSPD.CRUserColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCurrencyNameNull() As Boolean
            Return Me.IsNull(Me.tableRMISReceiptVoucherReportSPD.CurrencyNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCurrencyNameNull()
            Me(Me.tableRMISReceiptVoucherReportSPD.CurrencyNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCurrencyRateNull() As Boolean
            ' Checks for an empty CurrencyRate before that Double is read, which avoids the
            ' StrongTypingException.
            Return Me.IsNull(Me.tableRMISReceiptVoucherReportSPD.CurrencyRateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCurrencyRateNull()
            Me(Me.tableRMISReceiptVoucherReportSPD.CurrencyRateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsTotalAmountNull() As Boolean
            Return Me.IsNull(Me.tableRMISReceiptVoucherReportSPD.TotalAmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetTotalAmountNull()
            Me(Me.tableRMISReceiptVoucherReportSPD.TotalAmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRevenueTotalAmountNull() As Boolean
            Return Me.IsNull(Me.tableRMISReceiptVoucherReportSPD.RevenueTotalAmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRevenueTotalAmountNull()
            Me(Me.tableRMISReceiptVoucherReportSPD.RevenueTotalAmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsReceiptNoNull() As Boolean
            ' Checks for an empty ReceiptNo. The Integer getter would otherwise throw.
            Return Me.IsNull(Me.tableRMISReceiptVoucherReportSPD.ReceiptNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetReceiptNoNull()
            Me(Me.tableRMISReceiptVoucherReportSPD.ReceiptNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPaymentMethodNull() As Boolean
            Return Me.IsNull(Me.tableRMISReceiptVoucherReportSPD.PaymentMethodColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPaymentMethodNull()
            Me(Me.tableRMISReceiptVoucherReportSPD.PaymentMethodColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IschequeNoNull() As Boolean
            Return Me.IsNull(Me.tableRMISReceiptVoucherReportSPD.chequeNoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetchequeNoNull()
            ' Empties chequeNo. The Integer setter cannot clear the cell, and the typed add method
            ' always supplies a number.
            Me(Me.tableRMISReceiptVoucherReportSPD.chequeNoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IschequeDateNull() As Boolean
            Return Me.IsNull(Me.tableRMISReceiptVoucherReportSPD.chequeDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetchequeDateNull()
            ' Empties chequeDate. The typed add method always supplies a Date, so rows without a
            ' cheque date need this call after they are added.
            Me(Me.tableRMISReceiptVoucherReportSPD.chequeDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IslocalTotalAmountNull() As Boolean
            Return Me.IsNull(Me.tableRMISReceiptVoucherReportSPD.localTotalAmountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetlocalTotalAmountNull()
            Me(Me.tableRMISReceiptVoucherReportSPD.localTotalAmountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsTransactionTypeNull() As Boolean
            ' Checks TransactionType for DBNull. An empty string is not DBNull and passes this
            ' check as non-null.
            Return Me.IsNull(Me.tableRMISReceiptVoucherReportSPD.TransactionTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetTransactionTypeNull()
            Me(Me.tableRMISReceiptVoucherReportSPD.TransactionTypeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class RMISReceiptVoucherReportSPDRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The typed row the notification concerns, passed in by the table's OnRow overrides.
        ''' </summary>
        Private eventRow As RMISReceiptVoucherReportSPDRow
        
        ''' <summary>
        ''' The action reported by the base event arguments, such as Add, Change or Delete, passed
        ''' through unchanged.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As RMISReceiptVoucherReportSPDRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' Both values are stored as given and exposed read-only, so a handler cannot swap the
            ' row or action seen by later handlers.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As RMISReceiptVoucherReportSPDRow
            Get
                ' For the deleted events, this row is in the deleted state, and reading its typed
                ' properties then fails.
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' Lets one handler attached to several of the typed events tell the kinds of
                ' change apart.
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
