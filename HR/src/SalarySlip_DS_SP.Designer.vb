Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("SalarySlip_DS_SP"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class SalarySlip_DS_SP
    Inherits Global.System.Data.DataSet
    
    Private tableSalarySlipSP As SalarySlipSPDataTable
    
    Private tabletblEmployee As tblEmployeeDataTable
    
    Private tableEmployeeSalaryH As EmployeeSalaryHDataTable
    
    Private tableSubDepartment As SubDepartmentDataTable
    
    Private tableEmployeeMonthlyWorkingReport As EmployeeMonthlyWorkingReportDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("SalarySlipSP")) Is Nothing) Then
                MyBase.Tables.Add(New SalarySlipSPDataTable(ds.Tables("SalarySlipSP")))
            End If
            If (Not (ds.Tables("tblEmployee")) Is Nothing) Then
                MyBase.Tables.Add(New tblEmployeeDataTable(ds.Tables("tblEmployee")))
            End If
            If (Not (ds.Tables("EmployeeSalaryH")) Is Nothing) Then
                MyBase.Tables.Add(New EmployeeSalaryHDataTable(ds.Tables("EmployeeSalaryH")))
            End If
            If (Not (ds.Tables("SubDepartment")) Is Nothing) Then
                MyBase.Tables.Add(New SubDepartmentDataTable(ds.Tables("SubDepartment")))
            End If
            If (Not (ds.Tables("EmployeeMonthlyWorkingReport")) Is Nothing) Then
                MyBase.Tables.Add(New EmployeeMonthlyWorkingReportDataTable(ds.Tables("EmployeeMonthlyWorkingReport")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SalarySlipSP() As SalarySlipSPDataTable
        Get
            Return Me.tableSalarySlipSP
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property tblEmployee() As tblEmployeeDataTable
        Get
            Return Me.tabletblEmployee
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property EmployeeSalaryH() As EmployeeSalaryHDataTable
        Get
            Return Me.tableEmployeeSalaryH
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SubDepartment() As SubDepartmentDataTable
        Get
            Return Me.tableSubDepartment
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property EmployeeMonthlyWorkingReport() As EmployeeMonthlyWorkingReportDataTable
        Get
            Return Me.tableEmployeeMonthlyWorkingReport
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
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
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As SalarySlip_DS_SP = CType(MyBase.Clone,SalarySlip_DS_SP)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("SalarySlipSP")) Is Nothing) Then
                MyBase.Tables.Add(New SalarySlipSPDataTable(ds.Tables("SalarySlipSP")))
            End If
            If (Not (ds.Tables("tblEmployee")) Is Nothing) Then
                MyBase.Tables.Add(New tblEmployeeDataTable(ds.Tables("tblEmployee")))
            End If
            If (Not (ds.Tables("EmployeeSalaryH")) Is Nothing) Then
                MyBase.Tables.Add(New EmployeeSalaryHDataTable(ds.Tables("EmployeeSalaryH")))
            End If
            If (Not (ds.Tables("SubDepartment")) Is Nothing) Then
                MyBase.Tables.Add(New SubDepartmentDataTable(ds.Tables("SubDepartment")))
            End If
            If (Not (ds.Tables("EmployeeMonthlyWorkingReport")) Is Nothing) Then
                MyBase.Tables.Add(New EmployeeMonthlyWorkingReportDataTable(ds.Tables("EmployeeMonthlyWorkingReport")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableSalarySlipSP = CType(MyBase.Tables("SalarySlipSP"),SalarySlipSPDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSalarySlipSP) Is Nothing) Then
                Me.tableSalarySlipSP.InitVars
            End If
        End If
        Me.tabletblEmployee = CType(MyBase.Tables("tblEmployee"),tblEmployeeDataTable)
        If (initTable = true) Then
            If (Not (Me.tabletblEmployee) Is Nothing) Then
                Me.tabletblEmployee.InitVars
            End If
        End If
        Me.tableEmployeeSalaryH = CType(MyBase.Tables("EmployeeSalaryH"),EmployeeSalaryHDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEmployeeSalaryH) Is Nothing) Then
                Me.tableEmployeeSalaryH.InitVars
            End If
        End If
        Me.tableSubDepartment = CType(MyBase.Tables("SubDepartment"),SubDepartmentDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSubDepartment) Is Nothing) Then
                Me.tableSubDepartment.InitVars
            End If
        End If
        Me.tableEmployeeMonthlyWorkingReport = CType(MyBase.Tables("EmployeeMonthlyWorkingReport"),EmployeeMonthlyWorkingReportDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEmployeeMonthlyWorkingReport) Is Nothing) Then
                Me.tableEmployeeMonthlyWorkingReport.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "SalarySlip_DS_SP"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/SalarySlip_DS_SP.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableSalarySlipSP = New SalarySlipSPDataTable()
        MyBase.Tables.Add(Me.tableSalarySlipSP)
        Me.tabletblEmployee = New tblEmployeeDataTable()
        MyBase.Tables.Add(Me.tabletblEmployee)
        Me.tableEmployeeSalaryH = New EmployeeSalaryHDataTable()
        MyBase.Tables.Add(Me.tableEmployeeSalaryH)
        Me.tableSubDepartment = New SubDepartmentDataTable()
        MyBase.Tables.Add(Me.tableSubDepartment)
        Me.tableEmployeeMonthlyWorkingReport = New EmployeeMonthlyWorkingReportDataTable()
        MyBase.Tables.Add(Me.tableEmployeeMonthlyWorkingReport)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeSalarySlipSP() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializetblEmployee() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeEmployeeSalaryH() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeSubDepartment() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeEmployeeMonthlyWorkingReport() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As SalarySlip_DS_SP = New SalarySlip_DS_SP()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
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
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class SalarySlipSPDataTable
        Inherits Global.System.Data.TypedTableBase(Of SalarySlipSPRow)
        
        Private columnOid As Global.System.Data.DataColumn
        
        Private columnSalaryMonth As Global.System.Data.DataColumn
        
        Private columnCalculatedDate As Global.System.Data.DataColumn
        
        Private columnPrinted As Global.System.Data.DataColumn
        
        Private columnNoDayWorking As Global.System.Data.DataColumn
        
        Private columnApproved As Global.System.Data.DataColumn
        
        Private columnApprovedBy As Global.System.Data.DataColumn
        
        Private columnApprovedDate As Global.System.Data.DataColumn
        
        Private columnSelected As Global.System.Data.DataColumn
        
        Private columnCurrencyNo As Global.System.Data.DataColumn
        
        Private columnCurrencyName As Global.System.Data.DataColumn
        
        Private columnCurrencyRate As Global.System.Data.DataColumn
        
        Private columnSecondCurrencyNo As Global.System.Data.DataColumn
        
        Private columnSecondCurrencyName As Global.System.Data.DataColumn
        
        Private columnSecondCurrencyRate As Global.System.Data.DataColumn
        
        Private columnTaxLow As Global.System.Data.DataColumn
        
        Private columnSerialNo As Global.System.Data.DataColumn
        
        Private columnNativeName As Global.System.Data.DataColumn
        
        Private columnForigenName As Global.System.Data.DataColumn
        
        Private columnCRDate As Global.System.Data.DataColumn
        
        Private columnCRUser As Global.System.Data.DataColumn
        
        Private columnLUDate As Global.System.Data.DataColumn
        
        Private columnLUUser As Global.System.Data.DataColumn
        
        Private columnSecondCurrency As Global.System.Data.DataColumn
        
        Private columnAllowCNew As Global.System.Data.DataColumn
        
        Private columnCurrency As Global.System.Data.DataColumn
        
        Private columnCalculateCurrencyDifference As Global.System.Data.DataColumn
        
        Private columnCurrencyDifference As Global.System.Data.DataColumn
        
        Private columnRatioOfCurrencyDifference As Global.System.Data.DataColumn
        
        Private columnCreatedVoucher As Global.System.Data.DataColumn
        
        Private columnOptimisticLockField As Global.System.Data.DataColumn
        
        Private columnGCRecord As Global.System.Data.DataColumn
        
        Private columnHasMonthlyVariables As Global.System.Data.DataColumn
        
        Private columnObligationCreated As Global.System.Data.DataColumn
        
        Private columnBankOfRetirement As Global.System.Data.DataColumn
        
        Private columnRetirementAmount As Global.System.Data.DataColumn
        
        Private columnCanceledApproved As Global.System.Data.DataColumn
        
        Private columnOid1 As Global.System.Data.DataColumn
        
        Private columnEmployeeSalaryH As Global.System.Data.DataColumn
        
        Private columnMaritalNo As Global.System.Data.DataColumn
        
        Private columnParentsNo As Global.System.Data.DataColumn
        
        Private columnUniversityStudentsNo As Global.System.Data.DataColumn
        
        Private columnChildrensNo As Global.System.Data.DataColumn
        
        Private columnNotes As Global.System.Data.DataColumn
        
        Private columnEmployeeNo As Global.System.Data.DataColumn
        
        Private columnEmployeeName As Global.System.Data.DataColumn
        
        Private columnRent As Global.System.Data.DataColumn
        
        Private columnCadreNo As Global.System.Data.DataColumn
        
        Private columnQualification As Global.System.Data.DataColumn
        
        Private columnDepartmentName As Global.System.Data.DataColumn
        
        Private columnSupDepartmentName As Global.System.Data.DataColumn
        
        Private columnBankName As Global.System.Data.DataColumn
        
        Private columnBankAccountNo As Global.System.Data.DataColumn
        
        Private columnTaxStatus As Global.System.Data.DataColumn
        
        Private columnEmployeeSalaryType As Global.System.Data.DataColumn
        
        Private columnSavingFundAccountNo As Global.System.Data.DataColumn
        
        Private columnCurrencyNo1 As Global.System.Data.DataColumn
        
        Private columnCurrencyName1 As Global.System.Data.DataColumn
        
        Private columnCurrencyRate1 As Global.System.Data.DataColumn
        
        Private columnSerialNo1 As Global.System.Data.DataColumn
        
        Private columnNativeName1 As Global.System.Data.DataColumn
        
        Private columnForigenName1 As Global.System.Data.DataColumn
        
        Private columnCRDate1 As Global.System.Data.DataColumn
        
        Private columnCRUser1 As Global.System.Data.DataColumn
        
        Private columnLUDate1 As Global.System.Data.DataColumn
        
        Private columnLUUser1 As Global.System.Data.DataColumn
        
        Private columnHrEmployee As Global.System.Data.DataColumn
        
        Private columnEmployeeId As Global.System.Data.DataColumn
        
        Private columnAccountNo As Global.System.Data.DataColumn
        
        Private columnTotalSalary As Global.System.Data.DataColumn
        
        Private columnNetSalary As Global.System.Data.DataColumn
        
        Private columnTaxAmount As Global.System.Data.DataColumn
        
        Private columnFundSavingAmount As Global.System.Data.DataColumn
        
        Private columnCurrentLoans As Global.System.Data.DataColumn
        
        Private columnStalledLoans As Global.System.Data.DataColumn
        
        Private columnSavingFundBalance As Global.System.Data.DataColumn
        
        Private columnAccount As Global.System.Data.DataColumn
        
        Private columnCostCenter As Global.System.Data.DataColumn
        
        Private columnProject As Global.System.Data.DataColumn
        
        Private columnFund As Global.System.Data.DataColumn
        
        Private columnActivity As Global.System.Data.DataColumn
        
        Private columnBankAccountNumber As Global.System.Data.DataColumn
        
        Private columnVoucherAmount As Global.System.Data.DataColumn
        
        Private columnCurrency1 As Global.System.Data.DataColumn
        
        Private columnBank As Global.System.Data.DataColumn
        
        Private columnVacationBalanceForCurrentYear As Global.System.Data.DataColumn
        
        Private columnVacationBalanceForCurrentMonth As Global.System.Data.DataColumn
        
        Private columnSavingFundForMonth As Global.System.Data.DataColumn
        
        Private columnCadre As Global.System.Data.DataColumn
        
        Private columnDegree As Global.System.Data.DataColumn
        
        Private columnYear As Global.System.Data.DataColumn
        
        Private columnOptimisticLockField1 As Global.System.Data.DataColumn
        
        Private columnGCRecord1 As Global.System.Data.DataColumn
        
        Private columnTotalSalaryForTax As Global.System.Data.DataColumn
        
        Private columnHealthInsuranceFromCompany As Global.System.Data.DataColumn
        
        Private columnHealthInsuranceFromEmployee As Global.System.Data.DataColumn
        
        Private columnNetSalaryForTax As Global.System.Data.DataColumn
        
        Private columnSeniority As Global.System.Data.DataColumn
        
        Private columnWorkDays As Global.System.Data.DataColumn
        
        Private columnMajor As Global.System.Data.DataColumn
        
        Private columnSeniorityMonth As Global.System.Data.DataColumn
        
        Private columnSeniorityDay As Global.System.Data.DataColumn
        
        Private columnBasicSalary As Global.System.Data.DataColumn
        
        Private columnDeductions As Global.System.Data.DataColumn
        
        Private columnBonuses As Global.System.Data.DataColumn
        
        Private columnVacationBalanceForCurrentMonthHours As Global.System.Data.DataColumn
        
        Private columnVacationBalanceForCurrentMonthMinutes As Global.System.Data.DataColumn
        
        Private columnVacationBalanceForCurrentYearMinutes As Global.System.Data.DataColumn
        
        Private columnVacationBalanceForCurrentYearHours As Global.System.Data.DataColumn
        
        Private columnSupervisor As Global.System.Data.DataColumn
        
        Private columnMaritalStatus As Global.System.Data.DataColumn
        
        Private columnRole As Global.System.Data.DataColumn
        
        Private columnEmployeeType As Global.System.Data.DataColumn
        
        Private columnCategory As Global.System.Data.DataColumn
        
        Private columnJobStatus As Global.System.Data.DataColumn
        
        Private columnHealthInsurance As Global.System.Data.DataColumn
        
        Private columnDivision As Global.System.Data.DataColumn
        
        Private columnSalryBeforeUpdate As Global.System.Data.DataColumn
        
        Private columnCalculateHealthInsurance As Global.System.Data.DataColumn
        
        Private columnOid2 As Global.System.Data.DataColumn
        
        Private columnEmployeeSalaryD As Global.System.Data.DataColumn
        
        Private columnCadreType As Global.System.Data.DataColumn
        
        Private columnTaxStatus1 As Global.System.Data.DataColumn
        
        Private columnNote As Global.System.Data.DataColumn
        
        Private columnAmount As Global.System.Data.DataColumn
        
        Private columnCurrencyNo2 As Global.System.Data.DataColumn
        
        Private columnCurrencyName2 As Global.System.Data.DataColumn
        
        Private columnCurrencyRate2 As Global.System.Data.DataColumn
        
        Private columnSalaryItem As Global.System.Data.DataColumn
        
        Private columnTransAmount As Global.System.Data.DataColumn
        
        Private columnTransType As Global.System.Data.DataColumn
        
        Private columnSerialNo2 As Global.System.Data.DataColumn
        
        Private columnNativeName2 As Global.System.Data.DataColumn
        
        Private columnForigenName2 As Global.System.Data.DataColumn
        
        Private columnCRDate2 As Global.System.Data.DataColumn
        
        Private columnCRUser2 As Global.System.Data.DataColumn
        
        Private columnLUDate2 As Global.System.Data.DataColumn
        
        Private columnLUUser2 As Global.System.Data.DataColumn
        
        Private columnOrder As Global.System.Data.DataColumn
        
        Private columnCostCenter1 As Global.System.Data.DataColumn
        
        Private columnProject1 As Global.System.Data.DataColumn
        
        Private columnFund1 As Global.System.Data.DataColumn
        
        Private columnActivity1 As Global.System.Data.DataColumn
        
        Private columnCurrency2 As Global.System.Data.DataColumn
        
        Private columnAccount1 As Global.System.Data.DataColumn
        
        Private columnNoteRef As Global.System.Data.DataColumn
        
        Private columnSalaryGroup As Global.System.Data.DataColumn
        
        Private columnItemType As Global.System.Data.DataColumn
        
        Private columnItemSerialNo As Global.System.Data.DataColumn
        
        Private columnOptimisticLockField2 As Global.System.Data.DataColumn
        
        Private columnGCRecord2 As Global.System.Data.DataColumn
        
        Private columnCalculatingRetirement As Global.System.Data.DataColumn
        
        Private columnAccountRef As Global.System.Data.DataColumn
        
        Private columnFundSource As Global.System.Data.DataColumn
        
        Private columnDoesNotDependOnTheAccountOfEmployee As Global.System.Data.DataColumn
        
        Private columnUnit As Global.System.Data.DataColumn
        
        Private columnGeneralNotes As Global.System.Data.DataColumn
        
        Private columnTenureDate As Global.System.Data.DataColumn
        
        Private columnjobtitle As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SalarySlipSP"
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
        Public ReadOnly Property OidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SalaryMonthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSalaryMonth
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SalarySlipSPRowChanging As SalarySlipSPRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SalarySlipSPRowChanged As SalarySlipSPRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SalarySlipSPRowDeleting As SalarySlipSPRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SalarySlipSPRowDeleted As SalarySlipSPRowChangeEventHandler
        
    End Class
    
End Class
