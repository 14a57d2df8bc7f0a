Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DataSet_DBDetail"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class DataSet_DBDetail
    Inherits Global.System.Data.DataSet
    
    Private tableSP1_DataBaseDetail As SP1_DataBaseDetailDataTable
    
    Private tableparAccount As parAccountDataTable
    
    Private tableSP_BS_Report As SP_BS_ReportDataTable
    
    Private tableSP_BalanceSheet_Report As SP_BalanceSheet_ReportDataTable
    
    Private tableSP_ChangeOfNetAssets_Report As SP_ChangeOfNetAssets_ReportDataTable
    
    Private tableSP_Activity_ChangeOfNetAssets_Report As SP_Activity_ChangeOfNetAssets_ReportDataTable
    
    Private tableSP_BankBalance_Report As SP_BankBalance_ReportDataTable
    
    Private tableBankAccountParameterTA As BankAccountParameterTADataTable
    
    Private tableFundParameterTa As FundParameterTaDataTable
    
    Private tableSupplierAccountsParameter As SupplierAccountsParameterDataTable
    
    Private tableSupplierCategoryparameter As SupplierCategoryparameterDataTable
    
    Private tableCompanyTypeParameter As CompanyTypeParameterDataTable
    
    Private tableCashBoxAccountParameter As CashBoxAccountParameterDataTable
    
    Private tableSP_CashBoxBalance_Report As SP_CashBoxBalance_ReportDataTable
    
    Private tableSP_SupplierBalance_Report As SP_SupplierBalance_ReportDataTable
    
    Private tableParCurrency As ParCurrencyDataTable
    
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
            If (Not (ds.Tables("SP1_DataBaseDetail")) Is Nothing) Then
                MyBase.Tables.Add(New SP1_DataBaseDetailDataTable(ds.Tables("SP1_DataBaseDetail")))
            End If
            If (Not (ds.Tables("parAccount")) Is Nothing) Then
                MyBase.Tables.Add(New parAccountDataTable(ds.Tables("parAccount")))
            End If
            If (Not (ds.Tables("SP_BS_Report")) Is Nothing) Then
                MyBase.Tables.Add(New SP_BS_ReportDataTable(ds.Tables("SP_BS_Report")))
            End If
            If (Not (ds.Tables("SP_BalanceSheet_Report")) Is Nothing) Then
                MyBase.Tables.Add(New SP_BalanceSheet_ReportDataTable(ds.Tables("SP_BalanceSheet_Report")))
            End If
            If (Not (ds.Tables("SP_ChangeOfNetAssets_Report")) Is Nothing) Then
                MyBase.Tables.Add(New SP_ChangeOfNetAssets_ReportDataTable(ds.Tables("SP_ChangeOfNetAssets_Report")))
            End If
            If (Not (ds.Tables("SP_Activity_ChangeOfNetAssets_Report")) Is Nothing) Then
                MyBase.Tables.Add(New SP_Activity_ChangeOfNetAssets_ReportDataTable(ds.Tables("SP_Activity_ChangeOfNetAssets_Report")))
            End If
            If (Not (ds.Tables("SP_BankBalance_Report")) Is Nothing) Then
                MyBase.Tables.Add(New SP_BankBalance_ReportDataTable(ds.Tables("SP_BankBalance_Report")))
            End If
            If (Not (ds.Tables("BankAccountParameterTA")) Is Nothing) Then
                MyBase.Tables.Add(New BankAccountParameterTADataTable(ds.Tables("BankAccountParameterTA")))
            End If
            If (Not (ds.Tables("FundParameterTa")) Is Nothing) Then
                MyBase.Tables.Add(New FundParameterTaDataTable(ds.Tables("FundParameterTa")))
            End If
            If (Not (ds.Tables("SupplierAccountsParameter")) Is Nothing) Then
                MyBase.Tables.Add(New SupplierAccountsParameterDataTable(ds.Tables("SupplierAccountsParameter")))
            End If
            If (Not (ds.Tables("SupplierCategoryparameter")) Is Nothing) Then
                MyBase.Tables.Add(New SupplierCategoryparameterDataTable(ds.Tables("SupplierCategoryparameter")))
            End If
            If (Not (ds.Tables("CompanyTypeParameter")) Is Nothing) Then
                MyBase.Tables.Add(New CompanyTypeParameterDataTable(ds.Tables("CompanyTypeParameter")))
            End If
            If (Not (ds.Tables("CashBoxAccountParameter")) Is Nothing) Then
                MyBase.Tables.Add(New CashBoxAccountParameterDataTable(ds.Tables("CashBoxAccountParameter")))
            End If
            If (Not (ds.Tables("SP_CashBoxBalance_Report")) Is Nothing) Then
                MyBase.Tables.Add(New SP_CashBoxBalance_ReportDataTable(ds.Tables("SP_CashBoxBalance_Report")))
            End If
            If (Not (ds.Tables("SP_SupplierBalance_Report")) Is Nothing) Then
                MyBase.Tables.Add(New SP_SupplierBalance_ReportDataTable(ds.Tables("SP_SupplierBalance_Report")))
            End If
            If (Not (ds.Tables("ParCurrency")) Is Nothing) Then
                MyBase.Tables.Add(New ParCurrencyDataTable(ds.Tables("ParCurrency")))
            End If
            If (Not (ds.Tables("SP_SupplierBalance_Report_OnPeriod")) Is Nothing) Then
                MyBase.Tables.Add(New SP_SupplierBalance_Report_OnPeriodDataTable(ds.Tables("SP_SupplierBalance_Report_OnPeriod")))
            End If
            If (Not (ds.Tables("SP_BankBalance_Report_OnPeriod")) Is Nothing) Then
                MyBase.Tables.Add(New SP_BankBalance_Report_OnPeriodDataTable(ds.Tables("SP_BankBalance_Report_OnPeriod")))
            End If
            If (Not (ds.Tables("SP_CashBoxBalance_Report_OnPeriod")) Is Nothing) Then
                MyBase.Tables.Add(New SP_CashBoxBalance_Report_OnPeriodDataTable(ds.Tables("SP_CashBoxBalance_Report_OnPeriod")))
            End If
            If (Not (ds.Tables("SP_SupplierList")) Is Nothing) Then
                MyBase.Tables.Add(New SP_SupplierListDataTable(ds.Tables("SP_SupplierList")))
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
    Public ReadOnly Property SP1_DataBaseDetail() As SP1_DataBaseDetailDataTable
        Get
            Return Me.tableSP1_DataBaseDetail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property parAccount() As parAccountDataTable
        Get
            Return Me.tableparAccount
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_BS_Report() As SP_BS_ReportDataTable
        Get
            Return Me.tableSP_BS_Report
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_BalanceSheet_Report() As SP_BalanceSheet_ReportDataTable
        Get
            Return Me.tableSP_BalanceSheet_Report
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_ChangeOfNetAssets_Report() As SP_ChangeOfNetAssets_ReportDataTable
        Get
            Return Me.tableSP_ChangeOfNetAssets_Report
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_Activity_ChangeOfNetAssets_Report() As SP_Activity_ChangeOfNetAssets_ReportDataTable
        Get
            Return Me.tableSP_Activity_ChangeOfNetAssets_Report
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_BankBalance_Report() As SP_BankBalance_ReportDataTable
        Get
            Return Me.tableSP_BankBalance_Report
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property BankAccountParameterTA() As BankAccountParameterTADataTable
        Get
            Return Me.tableBankAccountParameterTA
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FundParameterTa() As FundParameterTaDataTable
        Get
            Return Me.tableFundParameterTa
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SupplierAccountsParameter() As SupplierAccountsParameterDataTable
        Get
            Return Me.tableSupplierAccountsParameter
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SupplierCategoryparameter() As SupplierCategoryparameterDataTable
        Get
            Return Me.tableSupplierCategoryparameter
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property CompanyTypeParameter() As CompanyTypeParameterDataTable
        Get
            Return Me.tableCompanyTypeParameter
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property CashBoxAccountParameter() As CashBoxAccountParameterDataTable
        Get
            Return Me.tableCashBoxAccountParameter
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_CashBoxBalance_Report() As SP_CashBoxBalance_ReportDataTable
        Get
            Return Me.tableSP_CashBoxBalance_Report
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_SupplierBalance_Report() As SP_SupplierBalance_ReportDataTable
        Get
            Return Me.tableSP_SupplierBalance_Report
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ParCurrency() As ParCurrencyDataTable
        Get
            Return Me.tableParCurrency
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
        Dim cln As DataSet_DBDetail = CType(MyBase.Clone,DataSet_DBDetail)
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
            If (Not (ds.Tables("SP1_DataBaseDetail")) Is Nothing) Then
                MyBase.Tables.Add(New SP1_DataBaseDetailDataTable(ds.Tables("SP1_DataBaseDetail")))
            End If
            If (Not (ds.Tables("parAccount")) Is Nothing) Then
                MyBase.Tables.Add(New parAccountDataTable(ds.Tables("parAccount")))
            End If
            If (Not (ds.Tables("SP_BS_Report")) Is Nothing) Then
                MyBase.Tables.Add(New SP_BS_ReportDataTable(ds.Tables("SP_BS_Report")))
            End If
            If (Not (ds.Tables("SP_BalanceSheet_Report")) Is Nothing) Then
                MyBase.Tables.Add(New SP_BalanceSheet_ReportDataTable(ds.Tables("SP_BalanceSheet_Report")))
            End If
            If (Not (ds.Tables("SP_ChangeOfNetAssets_Report")) Is Nothing) Then
                MyBase.Tables.Add(New SP_ChangeOfNetAssets_ReportDataTable(ds.Tables("SP_ChangeOfNetAssets_Report")))
            End If
            If (Not (ds.Tables("SP_Activity_ChangeOfNetAssets_Report")) Is Nothing) Then
                MyBase.Tables.Add(New SP_Activity_ChangeOfNetAssets_ReportDataTable(ds.Tables("SP_Activity_ChangeOfNetAssets_Report")))
            End If
            If (Not (ds.Tables("SP_BankBalance_Report")) Is Nothing) Then
                MyBase.Tables.Add(New SP_BankBalance_ReportDataTable(ds.Tables("SP_BankBalance_Report")))
            End If
            If (Not (ds.Tables("BankAccountParameterTA")) Is Nothing) Then
                MyBase.Tables.Add(New BankAccountParameterTADataTable(ds.Tables("BankAccountParameterTA")))
            End If
            If (Not (ds.Tables("FundParameterTa")) Is Nothing) Then
                MyBase.Tables.Add(New FundParameterTaDataTable(ds.Tables("FundParameterTa")))
            End If
            If (Not (ds.Tables("SupplierAccountsParameter")) Is Nothing) Then
                MyBase.Tables.Add(New SupplierAccountsParameterDataTable(ds.Tables("SupplierAccountsParameter")))
            End If
            If (Not (ds.Tables("SupplierCategoryparameter")) Is Nothing) Then
                MyBase.Tables.Add(New SupplierCategoryparameterDataTable(ds.Tables("SupplierCategoryparameter")))
            End If
            If (Not (ds.Tables("CompanyTypeParameter")) Is Nothing) Then
                MyBase.Tables.Add(New CompanyTypeParameterDataTable(ds.Tables("CompanyTypeParameter")))
            End If
            If (Not (ds.Tables("CashBoxAccountParameter")) Is Nothing) Then
                MyBase.Tables.Add(New CashBoxAccountParameterDataTable(ds.Tables("CashBoxAccountParameter")))
            End If
            If (Not (ds.Tables("SP_CashBoxBalance_Report")) Is Nothing) Then
                MyBase.Tables.Add(New SP_CashBoxBalance_ReportDataTable(ds.Tables("SP_CashBoxBalance_Report")))
            End If
            If (Not (ds.Tables("SP_SupplierBalance_Report")) Is Nothing) Then
                MyBase.Tables.Add(New SP_SupplierBalance_ReportDataTable(ds.Tables("SP_SupplierBalance_Report")))
            End If
            If (Not (ds.Tables("ParCurrency")) Is Nothing) Then
                MyBase.Tables.Add(New ParCurrencyDataTable(ds.Tables("ParCurrency")))
            End If
            If (Not (ds.Tables("SP_SupplierBalance_Report_OnPeriod")) Is Nothing) Then
                MyBase.Tables.Add(New SP_SupplierBalance_Report_OnPeriodDataTable(ds.Tables("SP_SupplierBalance_Report_OnPeriod")))
            End If
            If (Not (ds.Tables("SP_BankBalance_Report_OnPeriod")) Is Nothing) Then
                MyBase.Tables.Add(New SP_BankBalance_Report_OnPeriodDataTable(ds.Tables("SP_BankBalance_Report_OnPeriod")))
            End If
            If (Not (ds.Tables("SP_CashBoxBalance_Report_OnPeriod")) Is Nothing) Then
                MyBase.Tables.Add(New SP_CashBoxBalance_Report_OnPeriodDataTable(ds.Tables("SP_CashBoxBalance_Report_OnPeriod")))
            End If
            If (Not (ds.Tables("SP_SupplierList")) Is Nothing) Then
                MyBase.Tables.Add(New SP_SupplierListDataTable(ds.Tables("SP_SupplierList")))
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
        Me.tableSP1_DataBaseDetail = CType(MyBase.Tables("SP1_DataBaseDetail"),SP1_DataBaseDetailDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP1_DataBaseDetail) Is Nothing) Then
                Me.tableSP1_DataBaseDetail.InitVars
            End If
        End If
        Me.tableparAccount = CType(MyBase.Tables("parAccount"),parAccountDataTable)
        If (initTable = true) Then
            If (Not (Me.tableparAccount) Is Nothing) Then
                Me.tableparAccount.InitVars
            End If
        End If
        Me.tableSP_BS_Report = CType(MyBase.Tables("SP_BS_Report"),SP_BS_ReportDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_BS_Report) Is Nothing) Then
                Me.tableSP_BS_Report.InitVars
            End If
        End If
        Me.tableSP_BalanceSheet_Report = CType(MyBase.Tables("SP_BalanceSheet_Report"),SP_BalanceSheet_ReportDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_BalanceSheet_Report) Is Nothing) Then
                Me.tableSP_BalanceSheet_Report.InitVars
            End If
        End If
        Me.tableSP_ChangeOfNetAssets_Report = CType(MyBase.Tables("SP_ChangeOfNetAssets_Report"),SP_ChangeOfNetAssets_ReportDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_ChangeOfNetAssets_Report) Is Nothing) Then
                Me.tableSP_ChangeOfNetAssets_Report.InitVars
            End If
        End If
        Me.tableSP_Activity_ChangeOfNetAssets_Report = CType(MyBase.Tables("SP_Activity_ChangeOfNetAssets_Report"),SP_Activity_ChangeOfNetAssets_ReportDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_Activity_ChangeOfNetAssets_Report) Is Nothing) Then
                Me.tableSP_Activity_ChangeOfNetAssets_Report.InitVars
            End If
        End If
        Me.tableSP_BankBalance_Report = CType(MyBase.Tables("SP_BankBalance_Report"),SP_BankBalance_ReportDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_BankBalance_Report) Is Nothing) Then
                Me.tableSP_BankBalance_Report.InitVars
            End If
        End If
        Me.tableBankAccountParameterTA = CType(MyBase.Tables("BankAccountParameterTA"),BankAccountParameterTADataTable)
        If (initTable = true) Then
            If (Not (Me.tableBankAccountParameterTA) Is Nothing) Then
                Me.tableBankAccountParameterTA.InitVars
            End If
        End If
        Me.tableFundParameterTa = CType(MyBase.Tables("FundParameterTa"),FundParameterTaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFundParameterTa) Is Nothing) Then
                Me.tableFundParameterTa.InitVars
            End If
        End If
        Me.tableSupplierAccountsParameter = CType(MyBase.Tables("SupplierAccountsParameter"),SupplierAccountsParameterDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSupplierAccountsParameter) Is Nothing) Then
                Me.tableSupplierAccountsParameter.InitVars
            End If
        End If
        Me.tableSupplierCategoryparameter = CType(MyBase.Tables("SupplierCategoryparameter"),SupplierCategoryparameterDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSupplierCategoryparameter) Is Nothing) Then
                Me.tableSupplierCategoryparameter.InitVars
            End If
        End If
        Me.tableCompanyTypeParameter = CType(MyBase.Tables("CompanyTypeParameter"),CompanyTypeParameterDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCompanyTypeParameter) Is Nothing) Then
                Me.tableCompanyTypeParameter.InitVars
            End If
        End If
        Me.tableCashBoxAccountParameter = CType(MyBase.Tables("CashBoxAccountParameter"),CashBoxAccountParameterDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCashBoxAccountParameter) Is Nothing) Then
                Me.tableCashBoxAccountParameter.InitVars
            End If
        End If
        Me.tableSP_CashBoxBalance_Report = CType(MyBase.Tables("SP_CashBoxBalance_Report"),SP_CashBoxBalance_ReportDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_CashBoxBalance_Report) Is Nothing) Then
                Me.tableSP_CashBoxBalance_Report.InitVars
            End If
        End If
        Me.tableSP_SupplierBalance_Report = CType(MyBase.Tables("SP_SupplierBalance_Report"),SP_SupplierBalance_ReportDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_SupplierBalance_Report) Is Nothing) Then
                Me.tableSP_SupplierBalance_Report.InitVars
            End If
        End If
        Me.tableParCurrency = CType(MyBase.Tables("ParCurrency"),ParCurrencyDataTable)
        If (initTable = true) Then
            If (Not (Me.tableParCurrency) Is Nothing) Then
                Me.tableParCurrency.InitVars
            End If
        End If
        Me.tableSP_SupplierBalance_Report_OnPeriod = CType(MyBase.Tables("SP_SupplierBalance_Report_OnPeriod"),SP_SupplierBalance_Report_OnPeriodDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_SupplierBalance_Report_OnPeriod) Is Nothing) Then
                Me.tableSP_SupplierBalance_Report_OnPeriod.InitVars
            End If
        End If
        Me.tableSP_BankBalance_Report_OnPeriod = CType(MyBase.Tables("SP_BankBalance_Report_OnPeriod"),SP_BankBalance_Report_OnPeriodDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_BankBalance_Report_OnPeriod) Is Nothing) Then
                Me.tableSP_BankBalance_Report_OnPeriod.InitVars
            End If
        End If
        Me.tableSP_CashBoxBalance_Report_OnPeriod = CType(MyBase.Tables("SP_CashBoxBalance_Report_OnPeriod"),SP_CashBoxBalance_Report_OnPeriodDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_CashBoxBalance_Report_OnPeriod) Is Nothing) Then
                Me.tableSP_CashBoxBalance_Report_OnPeriod.InitVars
            End If
        End If
        Me.tableSP_SupplierList = CType(MyBase.Tables("SP_SupplierList"),SP_SupplierListDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_SupplierList) Is Nothing) Then
                Me.tableSP_SupplierList.InitVars
            End If
        End If
    End Sub
    
End Class
