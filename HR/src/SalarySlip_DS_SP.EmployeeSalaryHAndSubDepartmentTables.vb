' Defines two strongly typed tables nested in the SalarySlip_DS_SP DataSet: EmployeeSalaryH, with
' a Long SalaryMonth column and a required, unique Guid Oid key, and SubDepartment, which exposes
' Oid and NativeName columns. A table builds its columns during construction, then keeps column
' references in fields that InitVars re-binds by name after cloning or deserialization, because
' those paths create columns without running InitClass. Row lifecycle notifications from DataTable
' are raised again as typed events that carry the typed row and the action. GetTypedTableSchema
' supplies the XML schema used in serialization, and it adds the DataSet's schema to the caller's
' set unless a copy it compares as identical is already there.
Option Strict Off
Option Explicit On

Partial Public Class SalarySlip_DS_SP
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Table of salary header rows keyed by Oid; the XmlSchemaProvider attribute makes the XML
    ''' serializer call GetTypedTableSchema for this type's schema instead of reflecting over its
    ''' members.
    ''' </summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class EmployeeSalaryHDataTable
        Inherits Global.System.Data.TypedTableBase(Of EmployeeSalaryHRow)
        
        ''' <summary>
        ''' Cached column reference returned by SalaryMonthColumn; InitClass sets it on construction
        ''' and InitVars sets it after clone or deserialization, leaving Nothing if no column named
        ''' SalaryMonth exists.
        ''' </summary>
        Private columnSalaryMonth As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Key column; InitClass makes it non-null, unique and the primary key, which is what
        ''' FindByOid depends on.
        ''' </summary>
        Private columnOid As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' The name is set before InitClass runs, so the columns and the Oid key are added to a
            ' table already named EmployeeSalaryH, between BeginInit and EndInit.
            Me.TableName = "EmployeeSalaryH"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are set only when they differ from the parent
            ' DataSet, so values equal to the DataSet's keep following it instead of being pinned.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture names; for example, a table and DataSet both
            ' on en-US leave Locale untouched.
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
            ' The base constructor restores the columns from the serialized data, and InitVars
            ' then re-binds the cached column fields by name, since InitClass is not run on this
            ' path.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SalaryMonthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSalaryMonth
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Same value as Rows.Count; hidden from designers by the Browsable(false)
                ' attribute.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As EmployeeSalaryHRow
            Get
                ' The cast holds because NewRowFromBuilder makes every row of this table an
                ' EmployeeSalaryHRow; an index outside 0 to Count-1 throws from Rows.
                Return CType(Me.Rows(index),EmployeeSalaryHRow)
            End Get
        End Property
        
        ''' <summary>
        ''' These typed events are raised by the OnRow overrides below, each after the matching base
        ''' event.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event EmployeeSalaryHRowChanging As EmployeeSalaryHRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event EmployeeSalaryHRowChanged As EmployeeSalaryHRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event EmployeeSalaryHRowDeleting As EmployeeSalaryHRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event EmployeeSalaryHRowDeleted As EmployeeSalaryHRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddEmployeeSalaryHRow(ByVal row As EmployeeSalaryHRow)
            ' Adds a row made by NewEmployeeSalaryHRow; a null Oid or one already present throws
            ' from the column and key rules set in InitClass.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddEmployeeSalaryHRow(ByVal SalaryMonth As Long, ByVal Oid As System.Guid) As EmployeeSalaryHRow
            ' NewRow returns a detached row; it joins the table only at Rows.Add.
            Dim rowEmployeeSalaryHRow As EmployeeSalaryHRow = CType(Me.NewRow,EmployeeSalaryHRow)
            ' Values go in by column position, SalaryMonth first and then Oid, so changing the
            ' column order in InitClass requires changing this array too.
            Dim columnValuesArray() As Object = New Object() {SalaryMonth, Oid}
            rowEmployeeSalaryHRow.ItemArray = columnValuesArray
            ' A duplicate Oid throws here and the row stays detached, so the table is unchanged.
            Me.Rows.Add(rowEmployeeSalaryHRow)
            Return rowEmployeeSalaryHRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByOid(ByVal Oid As System.Guid) As EmployeeSalaryHRow
            ' Rows.Find searches on the primary key set by the constraint in InitClass and returns
            ' Nothing when no row has this Oid.
            Return CType(Me.Rows.Find(New Object() {Oid}),EmployeeSalaryHRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone copies the columns into a new instance from CreateInstance, but that
            ' copy's cached column fields start as Nothing, so InitVars binds them before the
            ' clone is used.
            Dim cln As EmployeeSalaryHDataTable = CType(MyBase.Clone,EmployeeSalaryHDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Makes Clone and Copy produce this typed table rather than a plain DataTable.
            Return New EmployeeSalaryHDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            ' Lookups by column name; a name missing from the collection yields Nothing for the
            ' field.
            Me.columnSalaryMonth = MyBase.Columns("SalaryMonth")
            Me.columnOid = MyBase.Columns("Oid")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' MappingType.Element makes the column serialize as a child element of each row in
            ' XML.
            Me.columnSalaryMonth = New Global.System.Data.DataColumn("SalaryMonth", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSalaryMonth)
            Me.columnOid = New Global.System.Data.DataColumn("Oid", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOid)
            ' The final True makes this unique constraint the table's primary key, enabling
            ' Rows.Find in FindByOid.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnOid}, true))
            ' With DBNull refused, every row needs an Oid value before Rows.Add accepts it.
            Me.columnOid.AllowDBNull = false
            Me.columnOid.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewEmployeeSalaryHRow() As EmployeeSalaryHRow
            ' Returns a detached row with the table's schema; fill it in and pass it to
            ' AddEmployeeSalaryHRow to store it.
            Return CType(Me.NewRow,EmployeeSalaryHRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' DataTable calls this to create each row, which is why the casts to
            ' EmployeeSalaryHRow elsewhere in the class succeed.
            Return New EmployeeSalaryHRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Tells the base class the concrete row type, for example when it creates row arrays.
            Return GetType(EmployeeSalaryHRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base call raises the untyped RowChanged event first, so its handlers run before
            ' typed ones.
            MyBase.OnRowChanged(e)
            ' EmployeeSalaryHRowChangedEvent is the event's backing delegate; checking it for
            ' Nothing skips creating the argument object when no handler is attached.
            If (Not (Me.EmployeeSalaryHRowChangedEvent) Is Nothing) Then
                RaiseEvent EmployeeSalaryHRowChanged(Me, New EmployeeSalaryHRowChangeEvent(CType(e.Row,EmployeeSalaryHRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised before a change is committed, so a handler sees the row while the proposed
            ' change is still pending.
            MyBase.OnRowChanging(e)
            If (Not (Me.EmployeeSalaryHRowChangingEvent) Is Nothing) Then
                RaiseEvent EmployeeSalaryHRowChanging(Me, New EmployeeSalaryHRowChangeEvent(CType(e.Row,EmployeeSalaryHRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.EmployeeSalaryHRowDeletedEvent) Is Nothing) Then
                RaiseEvent EmployeeSalaryHRowDeleted(Me, New EmployeeSalaryHRowChangeEvent(CType(e.Row,EmployeeSalaryHRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised before removal, while the row's values can still be read.
            MyBase.OnRowDeleting(e)
            If (Not (Me.EmployeeSalaryHRowDeletingEvent) Is Nothing) Then
                RaiseEvent EmployeeSalaryHRowDeleting(Me, New EmployeeSalaryHRowChangeEvent(CType(e.Row,EmployeeSalaryHRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveEmployeeSalaryHRow(ByVal row As EmployeeSalaryHRow)
            ' Rows.Remove takes the row out of the table at once, unlike DataRow.Delete, so no
            ' Deleted row stays behind for a later update.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A fresh DataSet is created only to read its Namespace and its serializable schema.
            Dim ds As SalarySlip_DS_SP = New SalarySlip_DS_SP()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how XmlSchemaParticle expresses an unbounded maxOccurs.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MaxOccurs is left at its default of 1, so exactly one diffgram element is expected.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "EmployeeSalaryHDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' When the caller's set already holds schemas for this target namespace, each one is
            ' serialized and compared with this DataSet's schema to avoid adding a duplicate.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' s1 holds this DataSet's schema bytes once; s2 is reused for each candidate.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' Truncating s2 keeps the bytes of an earlier candidate from mixing into
                        ' the next comparison.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Candidates of different length are skipped without a byte scan; for
                        ' example, lengths 1200 and 1200 go on to the scan, while 1200 and 1180 do
                        ' not.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Both streams advance together one byte per test, and the loop stops
                            ' at the end of s1 or after reading a pair of bytes that differ.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end of s1 is taken as a match, so the type is returned
                            ' and the set is left unchanged.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' Runs on every exit, including the early Return inside the loop, so both
                    ' memory streams are closed.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when the namespace is absent or no candidate matched; the DataSet schema is
            ' added so the returned type's context is present in the set.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class SubDepartmentDataTable
        Inherits Global.System.Data.TypedTableBase(Of SubDepartmentRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            ' As in EmployeeSalaryH, the name is set first and InitClass runs between BeginInit
            ' and EndInit.
            Me.TableName = "SubDepartment"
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
            ' After the base restores the columns, InitVars re-binds the cached column fields that
            ' the properties below return.
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OidColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the cached field, which is Nothing until InitClass or InitVars binds it.
                Return Me.columnOid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NativeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNativeName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Same value as Rows.Count, hidden from designers.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As SubDepartmentRow
            Get
                ' The cast assumes the table creates SubDepartmentRow instances; an out-of-range
                ' index throws from Rows.
                Return CType(Me.Rows(index),SubDepartmentRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Typed notification for a pending change to a SubDepartment row, raised alongside
        ''' RowChanging.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SubDepartmentRowChanging As SubDepartmentRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SubDepartmentRowChanged As SubDepartmentRowChangeEventHandler
        
    End Class
    
End Class
