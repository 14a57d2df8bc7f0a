Partial Public Class AccountBalance
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the Designer
    'It can be modified using the Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DynamicListLookUpSettings3 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings4 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim StaticListLookUpSettings1 As DevExpress.XtraReports.Parameters.StaticListLookUpSettings = New DevExpress.XtraReports.Parameters.StaticListLookUpSettings()
        Dim DynamicListLookUpSettings5 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings6 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings7 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings8 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings9 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings10 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings11 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings12 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings13 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings14 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings15 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings16 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings17 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings18 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings19 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings20 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings21 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Me.AccountParameterTableAdapter1 = New FundAccountingSys.[Module].AccountBalanceDSTableAdapters.AccountParameterTableAdapter()
        Me.AccountBalanceDS1 = New FundAccountingSys.[Module].AccountBalanceDS()
        Me.FundParameterTableAdapter1 = New FundAccountingSys.[Module].AccountBalanceDSTableAdapters.FundParameterTableAdapter()
        Me.ActivityParameterTableAdapter1 = New FundAccountingSys.[Module].AccountBalanceDSTableAdapters.ActivityParameterTableAdapter()
        Me.CostCenterParamaterTableAdapter1 = New FundAccountingSys.[Module].AccountBalanceDSTableAdapters.CostCenterParamaterTableAdapter()
        Me.SectorParameterTableAdapter1 = New FundAccountingSys.[Module].AccountBalanceDSTableAdapters.SectorParameterTableAdapter()
        Me.ProjectParameterTableAdapter1 = New FundAccountingSys.[Module].AccountBalanceDSTableAdapters.ProjectParameterTableAdapter()
        Me.FundSourceParameterTableAdapter1 = New FundAccountingSys.[Module].AccountBalanceDSTableAdapters.FundSourceParameterTableAdapter()
        Me.AccountTypeParameterTableAdapter1 = New FundAccountingSys.[Module].AccountBalanceDSTableAdapters.AccountTypeParameterTableAdapter()
        Me.AccountClassificationParameterTableAdapter1 = New FundAccountingSys.[Module].AccountBalanceDSTableAdapters.AccountClassificationParameterTableAdapter()
        Me._AccountGroupParameterTableAdapter1 = New FundAccountingSys.[Module].AccountBalanceDSTableAdapters._AccountGroupParameterTableAdapter()
        Me.fieldAccountID1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCurrencyID1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAccountNo = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldLocalAmount1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAccountName = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.field2 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldfund1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCurrencyName1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCurrencySign1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAmount = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.GHAccount = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrPivotGrid2 = New DevExpress.XtraReports.UI.XRPivotGrid()
        Me.SP_AccountBalance_ReportTableAdapter1 = New FundAccountingSys.[Module].AccountBalanceDSTableAdapters.SP_AccountBalance_ReportTableAdapter()
        Me.Account = New DevExpress.XtraReports.Parameters.Parameter()
        Me.FundFrom = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ToDate = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowAllAccounts = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowZeroBalance = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowLocalAmounts = New DevExpress.XtraReports.Parameters.Parameter()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.FormattingRule1 = New DevExpress.XtraReports.UI.FormattingRule()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrLabel40 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel50 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel51 = New DevExpress.XtraReports.UI.XRLabel()
        Me.AccountTypeToLabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.AccountClassificationToLabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.AccountGroupToLabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.AccountGroupFromLabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel47 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel48 = New DevExpress.XtraReports.UI.XRLabel()
        Me.AccountClassificationFromLabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel44 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel45 = New DevExpress.XtraReports.UI.XRLabel()
        Me.AccountTypeFromLabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel41 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel42 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel38 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel39 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel32 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel33 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel34 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel35 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel36 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel37 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel26 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel27 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel28 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel29 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel30 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel31 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel18 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel19 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel22 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel23 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel24 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel25 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel20 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrSubreport1 = New DevExpress.XtraReports.UI.XRSubreport()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Level = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ActivityParameterTableAdapter2 = New FundAccountingSys.[Module].AccountBalanceDSTableAdapters.ActivityParameterTableAdapter()
        Me.FundTo = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ActivityFrom = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ActivityTo = New DevExpress.XtraReports.Parameters.Parameter()
        Me.CostCenterFrom = New DevExpress.XtraReports.Parameters.Parameter()
        Me.CostCenterTo = New DevExpress.XtraReports.Parameters.Parameter()
        Me.SectorFrom = New DevExpress.XtraReports.Parameters.Parameter()
        Me.SectorTo = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ProjectFrom = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ProjectTo = New DevExpress.XtraReports.Parameters.Parameter()
        Me.FundSourceFrom = New DevExpress.XtraReports.Parameters.Parameter()
        Me.FundSourceTo = New DevExpress.XtraReports.Parameters.Parameter()
        Me.AccountTypeFrom = New DevExpress.XtraReports.Parameters.Parameter()
        Me.AccountClassificationFrom = New DevExpress.XtraReports.Parameters.Parameter()
        Me.AccountGroupFrom = New DevExpress.XtraReports.Parameters.Parameter()
        Me.AccountTypeTo = New DevExpress.XtraReports.Parameters.Parameter()
        Me.AccountClassificationTo = New DevExpress.XtraReports.Parameters.Parameter()
        Me.AccountGroupTo = New DevExpress.XtraReports.Parameters.Parameter()
        Me.GHAccGroup = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrPivotGrid3 = New DevExpress.XtraReports.UI.XRPivotGrid()
        Me.XrPivotGridField1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField2 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField3 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField4 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField5 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField6 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField7 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField8 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField9 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField10 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAccountGroupName = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAccountGroupSerialno = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.GHAccClass = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrPivotGrid4 = New DevExpress.XtraReports.UI.XRPivotGrid()
        Me.XrPivotGridField11 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField12 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField13 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField14 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField15 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField16 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField17 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField18 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField19 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField20 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAccountClassName = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAccountClassSerialno = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.GHAccType = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrPivotGrid5 = New DevExpress.XtraReports.UI.XRPivotGrid()
        Me.XrPivotGridField21 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField22 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField23 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField24 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField25 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField26 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField27 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField28 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField29 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField30 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAccountTypeName = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAccountTypeSerialno = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.FundOid = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel46 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel49 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel52 = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupFooter1 = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrPageBreak1 = New DevExpress.XtraReports.UI.XRPageBreak()
        Me.GroupFunds = New DevExpress.XtraReports.Parameters.Parameter()
        Me.BreakPages = New DevExpress.XtraReports.Parameters.Parameter()
        Me.PivotGroupTotal = New DevExpress.XtraReports.UI.XRPivotGrid()
        Me.XrPivotGridField31 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField32 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField33 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField34 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField35 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField36 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField37 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField38 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField39 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField40 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotTotals = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField42 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.XrLabel43 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PivotClassTotal = New DevExpress.XtraReports.UI.XRPivotGrid()
        Me.XrPivotGridField64 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField65 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField66 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField67 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField68 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField69 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField70 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField71 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField72 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField73 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField74 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField75 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.PivotTypeTotal = New DevExpress.XtraReports.UI.XRPivotGrid()
        Me.XrPivotGridField52 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField53 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField54 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField55 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField56 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField57 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField58 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField59 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField60 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField61 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField62 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField63 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.PivotAccountTotal = New DevExpress.XtraReports.UI.XRPivotGrid()
        Me.XrPivotGridField41 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField43 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField44 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField45 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField46 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField47 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField48 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField49 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField50 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField51 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        CType(Me.AccountBalanceDS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'AccountParameterTableAdapter1
        '
        Me.AccountParameterTableAdapter1.ClearBeforeFill = True
        '
        'AccountBalanceDS1
        '
        Me.AccountBalanceDS1.DataSetName = "AccountBalanceDS"
        Me.AccountBalanceDS1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'FundParameterTableAdapter1
        '
        Me.FundParameterTableAdapter1.ClearBeforeFill = True
        '
        'ActivityParameterTableAdapter1
        '
        Me.ActivityParameterTableAdapter1.ClearBeforeFill = True
        '
        'CostCenterParamaterTableAdapter1
        '
        Me.CostCenterParamaterTableAdapter1.ClearBeforeFill = True
        '
        'SectorParameterTableAdapter1
        '
        Me.SectorParameterTableAdapter1.ClearBeforeFill = True
        '
        'ProjectParameterTableAdapter1
        '
        Me.ProjectParameterTableAdapter1.ClearBeforeFill = True
        '
        'FundSourceParameterTableAdapter1
        '
        Me.FundSourceParameterTableAdapter1.ClearBeforeFill = True
        '
        'AccountTypeParameterTableAdapter1
        '
        Me.AccountTypeParameterTableAdapter1.ClearBeforeFill = True
        '
        'AccountClassificationParameterTableAdapter1
        '
        Me.AccountClassificationParameterTableAdapter1.ClearBeforeFill = True
        '
        '_AccountGroupParameterTableAdapter1
        '
        Me._AccountGroupParameterTableAdapter1.ClearBeforeFill = True
        '
        'fieldAccountID1
        '
        Me.fieldAccountID1.AreaIndex = 4
        Me.fieldAccountID1.FieldName = "AccountID"
        Me.fieldAccountID1.Name = "fieldAccountID1"
        '
        'fieldCurrencyID1
        '
        Me.fieldCurrencyID1.AreaIndex = 3
        Me.fieldCurrencyID1.FieldName = "CurrencyID"
        Me.fieldCurrencyID1.Name = "fieldCurrencyID1"
        '
        'fieldAccountNo
        '
        Me.fieldAccountNo.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldAccountNo.AreaIndex = 0
        Me.fieldAccountNo.Caption = "الرقم"
        Me.fieldAccountNo.FieldName = "AccountNo"
        Me.fieldAccountNo.Name = "fieldAccountNo"
        Me.fieldAccountNo.Width = 35
        '
        'fieldLocalAmount1
        '
        Me.fieldLocalAmount1.Appearance.GrandTotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fieldLocalAmount1.Appearance.GrandTotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.fieldLocalAmount1.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.fieldLocalAmount1.AreaIndex = 1
        Me.fieldLocalAmount1.Caption = "المبلغ المعادل"
        Me.fieldLocalAmount1.CellFormat.FormatString = "n2"
        Me.fieldLocalAmount1.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldLocalAmount1.FieldName = "LocalAmount"
        Me.fieldLocalAmount1.GrandTotalCellFormat.FormatString = "n2"
        Me.fieldLocalAmount1.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldLocalAmount1.Name = "fieldLocalAmount1"
        Me.fieldLocalAmount1.TotalCellFormat.FormatString = "n2"
        Me.fieldLocalAmount1.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldLocalAmount1.ValueFormat.FormatString = "n2"
        Me.fieldLocalAmount1.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'fieldAccountName
        '
        Me.fieldAccountName.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldAccountName.AreaIndex = 1
        Me.fieldAccountName.Caption = "الحساب"
        Me.fieldAccountName.FieldName = "AccountName"
        Me.fieldAccountName.Name = "fieldAccountName"
        Me.fieldAccountName.Width = 230
        '
        'field2
        '
        Me.field2.AreaIndex = 2
        Me.field2.FieldName = "AccountID"
        Me.field2.Name = "field2"
        '
        'fieldfund1
        '
        Me.fieldfund1.AreaIndex = 1
        Me.fieldfund1.FieldName = "fund"
        Me.fieldfund1.Name = "fieldfund1"
        '
        'fieldCurrencyName1
        '
        Me.fieldCurrencyName1.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldCurrencyName1.AreaIndex = 0
        Me.fieldCurrencyName1.Caption = "العملة"
        Me.fieldCurrencyName1.FieldName = "CurrencyName"
        Me.fieldCurrencyName1.Name = "fieldCurrencyName1"
        '
        'fieldCurrencySign1
        '
        Me.fieldCurrencySign1.AreaIndex = 0
        Me.fieldCurrencySign1.FieldName = "CurrencySign"
        Me.fieldCurrencySign1.Name = "fieldCurrencySign1"
        '
        'fieldAmount
        '
        Me.fieldAmount.Appearance.GrandTotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fieldAmount.Appearance.GrandTotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.fieldAmount.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.fieldAmount.AreaIndex = 0
        Me.fieldAmount.Caption = "المبلغ"
        Me.fieldAmount.CellFormat.FormatString = "n2"
        Me.fieldAmount.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldAmount.FieldName = "Amount"
        Me.fieldAmount.GrandTotalCellFormat.FormatString = "n2"
        Me.fieldAmount.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldAmount.Name = "fieldAmount"
        Me.fieldAmount.Options.ShowGrandTotal = False
        Me.fieldAmount.Options.ShowTotals = False
        Me.fieldAmount.TotalCellFormat.FormatString = "n2"
        Me.fieldAmount.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldAmount.ValueFormat.FormatString = "n2"
        Me.fieldAmount.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'Detail
        '
        Me.Detail.Expanded = False
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 0.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 0.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'GHAccount
        '
        Me.GHAccount.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPivotGrid2})
        Me.GHAccount.HeightF = 115.625!
        Me.GHAccount.Name = "GHAccount"
        '
        'XrPivotGrid2
        '
        Me.XrPivotGrid2.DataAdapter = Me.SP_AccountBalance_ReportTableAdapter1
        Me.XrPivotGrid2.DataMember = "SP_AccountBalance_Report"
        Me.XrPivotGrid2.DataSource = Me.AccountBalanceDS1
        Me.XrPivotGrid2.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.fieldAccountID1, Me.fieldCurrencyID1, Me.fieldAccountNo, Me.fieldLocalAmount1, Me.fieldAccountName, Me.field2, Me.fieldfund1, Me.fieldCurrencyName1, Me.fieldCurrencySign1, Me.fieldAmount})
        Me.XrPivotGrid2.LocationFloat = New DevExpress.Utils.PointFloat(22.91667!, 34.37499!)
        Me.XrPivotGrid2.Name = "XrPivotGrid2"
        Me.XrPivotGrid2.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.XrPivotGrid2.OptionsPrint.PrintColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid2.OptionsPrint.PrintDataHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid2.OptionsPrint.PrintFilterHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid2.OptionsPrint.PrintHeadersOnEveryPage = True
        Me.XrPivotGrid2.OptionsView.ShowFilterHeaders = False
        Me.XrPivotGrid2.SizeF = New System.Drawing.SizeF(816.0417!, 81.24998!)
        '
        'SP_AccountBalance_ReportTableAdapter1
        '
        Me.SP_AccountBalance_ReportTableAdapter1.ClearBeforeFill = True
        '
        'Account
        '
        Me.Account.Description = "الحساب"
        DynamicListLookUpSettings3.DataAdapter = Me.AccountParameterTableAdapter1
        DynamicListLookUpSettings3.DataMember = "AccountParameter"
        DynamicListLookUpSettings3.DataSource = Me.AccountBalanceDS1
        DynamicListLookUpSettings3.DisplayMember = "FundName"
        DynamicListLookUpSettings3.ValueMember = "SerialNo"
        Me.Account.LookUpSettings = DynamicListLookUpSettings3
        Me.Account.Name = "Account"
        Me.Account.Type = GetType(Integer)
        Me.Account.ValueInfo = "0"
        '
        'FundFrom
        '
        Me.FundFrom.Description = "من موازنة"
        DynamicListLookUpSettings4.DataAdapter = Me.FundParameterTableAdapter1
        DynamicListLookUpSettings4.DataMember = "FundParameter"
        DynamicListLookUpSettings4.DataSource = Me.AccountBalanceDS1
        DynamicListLookUpSettings4.DisplayMember = "FundName"
        DynamicListLookUpSettings4.ValueMember = "SerialNo"
        Me.FundFrom.LookUpSettings = DynamicListLookUpSettings4
        Me.FundFrom.Name = "FundFrom"
        Me.FundFrom.Type = GetType(Integer)
        Me.FundFrom.ValueInfo = "0"
        '
        'ToDate
        '
        Me.ToDate.Description = "إلى تاريخ"
        Me.ToDate.Name = "ToDate"
        Me.ToDate.Type = GetType(Date)
        '
        'ShowAllAccounts
        '
        Me.ShowAllAccounts.Description = " جميع الحسابات"
        Me.ShowAllAccounts.Name = "ShowAllAccounts"
        Me.ShowAllAccounts.Type = GetType(Boolean)
        Me.ShowAllAccounts.ValueInfo = "False"
        '
        'ShowZeroBalance
        '
        Me.ShowZeroBalance.Description = "اظهار الأرصدة الصفرية"
        Me.ShowZeroBalance.Name = "ShowZeroBalance"
        Me.ShowZeroBalance.Type = GetType(Boolean)
        Me.ShowZeroBalance.ValueInfo = "False"
        '
        'ShowLocalAmounts
        '
        Me.ShowLocalAmounts.Name = "ShowLocalAmounts"
        Me.ShowLocalAmounts.Type = GetType(Boolean)
        Me.ShowLocalAmounts.ValueInfo = "False"
        Me.ShowLocalAmounts.Visible = False
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel9, Me.XrLabel8, Me.XrPageInfo3, Me.XrPageInfo2, Me.XrPageInfo1})
        Me.PageFooter.HeightF = 39.58333!
        Me.PageFooter.Name = "PageFooter"
        '
        'XrLabel9
        '
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(462.5!, 4.0!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(195.5189!, 23.0!)
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.Text = "أموال لإدارة موارد المؤسسات"
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLabel8
        '
        Me.XrLabel8.Font = New System.Drawing.Font("Times New Roman", 6.0!)
        Me.XrLabel8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(345.4167!, 4.0!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(115.125!, 23.0!)
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseForeColor = False
        Me.XrLabel8.Text = "XrLabel8"
        '
        'XrPageInfo3
        '
        Me.XrPageInfo3.LocationFloat = New DevExpress.Utils.PointFloat(166.25!, 4.0!)
        Me.XrPageInfo3.Name = "XrPageInfo3"
        Me.XrPageInfo3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo3.PageInfo = DevExpress.XtraPrinting.PageInfo.UserName
        Me.XrPageInfo3.SizeF = New System.Drawing.SizeF(179.1666!, 23.0!)
        '
        'XrPageInfo2
        '
        Me.XrPageInfo2.Format = "{0:dd MMMM, yyyy h:mm tt}"
        Me.XrPageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(9.999998!, 4.0!)
        Me.XrPageInfo2.Name = "XrPageInfo2"
        Me.XrPageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo2.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo2.SizeF = New System.Drawing.SizeF(156.25!, 23.0!)
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(1023.375!, 0.0!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'FormattingRule1
        '
        Me.FormattingRule1.Name = "FormattingRule1"
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel40, Me.XrLabel50, Me.XrLabel51, Me.AccountTypeToLabel, Me.AccountClassificationToLabel, Me.AccountGroupToLabel, Me.AccountGroupFromLabel, Me.XrLabel47, Me.XrLabel48, Me.AccountClassificationFromLabel, Me.XrLabel44, Me.XrLabel45, Me.AccountTypeFromLabel, Me.XrLabel41, Me.XrLabel42, Me.XrLabel38, Me.XrLabel39, Me.XrLabel32, Me.XrLabel33, Me.XrLabel34, Me.XrLabel35, Me.XrLabel36, Me.XrLabel37, Me.XrLabel26, Me.XrLabel27, Me.XrLabel28, Me.XrLabel29, Me.XrLabel30, Me.XrLabel31, Me.XrLabel18, Me.XrLabel19, Me.XrLabel22, Me.XrLabel23, Me.XrLabel24, Me.XrLabel25, Me.XrLabel20, Me.XrLabel21, Me.XrLabel14, Me.XrLabel15, Me.XrLabel16, Me.XrLabel17, Me.XrLabel10, Me.XrLabel11, Me.XrLabel12, Me.XrLabel13, Me.XrSubreport1, Me.XrLabel2, Me.XrLabel3, Me.XrLabel4, Me.XrLabel5, Me.XrLabel6, Me.XrLabel7, Me.XrLabel1})
        Me.ReportHeader.HeightF = 312.1945!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrLabel40
        '
        Me.XrLabel40.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel40.LocationFloat = New DevExpress.Utils.PointFloat(816.0836!, 237.306!)
        Me.XrLabel40.Name = "XrLabel40"
        Me.XrLabel40.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel40.SizeF = New System.Drawing.SizeF(10.87479!, 22.99998!)
        Me.XrLabel40.StylePriority.UseFont = False
        Me.XrLabel40.StylePriority.UseTextAlignment = False
        Me.XrLabel40.Text = ":"
        Me.XrLabel40.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel50
        '
        Me.XrLabel50.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel50.LocationFloat = New DevExpress.Utils.PointFloat(816.0832!, 260.306!)
        Me.XrLabel50.Name = "XrLabel50"
        Me.XrLabel50.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel50.SizeF = New System.Drawing.SizeF(10.87509!, 23.00003!)
        Me.XrLabel50.StylePriority.UseFont = False
        Me.XrLabel50.StylePriority.UseTextAlignment = False
        Me.XrLabel50.Text = ":"
        Me.XrLabel50.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel51
        '
        Me.XrLabel51.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel51.LocationFloat = New DevExpress.Utils.PointFloat(816.0832!, 283.306!)
        Me.XrLabel51.Name = "XrLabel51"
        Me.XrLabel51.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel51.SizeF = New System.Drawing.SizeF(9.875183!, 23.0!)
        Me.XrLabel51.StylePriority.UseFont = False
        Me.XrLabel51.StylePriority.UseTextAlignment = False
        Me.XrLabel51.Text = ":"
        Me.XrLabel51.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'AccountTypeToLabel
        '
        Me.AccountTypeToLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.AccountTypeToLabel.LocationFloat = New DevExpress.Utils.PointFloat(603.1671!, 237.3059!)
        Me.AccountTypeToLabel.Name = "AccountTypeToLabel"
        Me.AccountTypeToLabel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.AccountTypeToLabel.SizeF = New System.Drawing.SizeF(211.9164!, 23.0!)
        Me.AccountTypeToLabel.StylePriority.UseFont = False
        Me.AccountTypeToLabel.StylePriority.UseTextAlignment = False
        Me.AccountTypeToLabel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'AccountClassificationToLabel
        '
        Me.AccountClassificationToLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.AccountClassificationToLabel.LocationFloat = New DevExpress.Utils.PointFloat(603.1668!, 260.3059!)
        Me.AccountClassificationToLabel.Name = "AccountClassificationToLabel"
        Me.AccountClassificationToLabel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.AccountClassificationToLabel.SizeF = New System.Drawing.SizeF(211.9167!, 23.00003!)
        Me.AccountClassificationToLabel.StylePriority.UseFont = False
        Me.AccountClassificationToLabel.StylePriority.UseTextAlignment = False
        Me.AccountClassificationToLabel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'AccountGroupToLabel
        '
        Me.AccountGroupToLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.AccountGroupToLabel.LocationFloat = New DevExpress.Utils.PointFloat(603.1668!, 283.3059!)
        Me.AccountGroupToLabel.Name = "AccountGroupToLabel"
        Me.AccountGroupToLabel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.AccountGroupToLabel.SizeF = New System.Drawing.SizeF(211.9167!, 23.0!)
        Me.AccountGroupToLabel.StylePriority.UseFont = False
        Me.AccountGroupToLabel.StylePriority.UseTextAlignment = False
        Me.AccountGroupToLabel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'AccountGroupFromLabel
        '
        Me.AccountGroupFromLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.AccountGroupFromLabel.LocationFloat = New DevExpress.Utils.PointFloat(828.0841!, 283.0696!)
        Me.AccountGroupFromLabel.Name = "AccountGroupFromLabel"
        Me.AccountGroupFromLabel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.AccountGroupFromLabel.SizeF = New System.Drawing.SizeF(216.958!, 23.0!)
        Me.AccountGroupFromLabel.StylePriority.UseFont = False
        Me.AccountGroupFromLabel.StylePriority.UseTextAlignment = False
        Me.AccountGroupFromLabel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel47
        '
        Me.XrLabel47.LocationFloat = New DevExpress.Utils.PointFloat(1053.459!, 283.0696!)
        Me.XrLabel47.Name = "XrLabel47"
        Me.XrLabel47.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel47.SizeF = New System.Drawing.SizeF(77.54163!, 23.0!)
        Me.XrLabel47.StylePriority.UseTextAlignment = False
        Me.XrLabel47.Text = "مجموعة الحساب"
        Me.XrLabel47.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel48
        '
        Me.XrLabel48.LocationFloat = New DevExpress.Utils.PointFloat(1046.042!, 283.3058!)
        Me.XrLabel48.Name = "XrLabel48"
        Me.XrLabel48.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel48.SizeF = New System.Drawing.SizeF(6.45813!, 23.0!)
        Me.XrLabel48.StylePriority.UseTextAlignment = False
        Me.XrLabel48.Text = ":"
        Me.XrLabel48.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'AccountClassificationFromLabel
        '
        Me.AccountClassificationFromLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.AccountClassificationFromLabel.LocationFloat = New DevExpress.Utils.PointFloat(828.0836!, 260.0696!)
        Me.AccountClassificationFromLabel.Name = "AccountClassificationFromLabel"
        Me.AccountClassificationFromLabel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.AccountClassificationFromLabel.SizeF = New System.Drawing.SizeF(216.9586!, 23.00003!)
        Me.AccountClassificationFromLabel.StylePriority.UseFont = False
        Me.AccountClassificationFromLabel.StylePriority.UseTextAlignment = False
        Me.AccountClassificationFromLabel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel44
        '
        Me.XrLabel44.LocationFloat = New DevExpress.Utils.PointFloat(1053.458!, 260.0696!)
        Me.XrLabel44.Name = "XrLabel44"
        Me.XrLabel44.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel44.SizeF = New System.Drawing.SizeF(77.54163!, 23.0!)
        Me.XrLabel44.StylePriority.UseTextAlignment = False
        Me.XrLabel44.Text = "تصنيف الحساب"
        Me.XrLabel44.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel45
        '
        Me.XrLabel45.LocationFloat = New DevExpress.Utils.PointFloat(1046.041!, 260.3058!)
        Me.XrLabel45.Name = "XrLabel45"
        Me.XrLabel45.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel45.SizeF = New System.Drawing.SizeF(6.45813!, 23.0!)
        Me.XrLabel45.StylePriority.UseTextAlignment = False
        Me.XrLabel45.Text = ":"
        Me.XrLabel45.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'AccountTypeFromLabel
        '
        Me.AccountTypeFromLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.AccountTypeFromLabel.LocationFloat = New DevExpress.Utils.PointFloat(828.0839!, 237.0696!)
        Me.AccountTypeFromLabel.Name = "AccountTypeFromLabel"
        Me.AccountTypeFromLabel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.AccountTypeFromLabel.SizeF = New System.Drawing.SizeF(216.9583!, 22.99997!)
        Me.AccountTypeFromLabel.StylePriority.UseFont = False
        Me.AccountTypeFromLabel.StylePriority.UseTextAlignment = False
        Me.AccountTypeFromLabel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel41
        '
        Me.XrLabel41.LocationFloat = New DevExpress.Utils.PointFloat(1053.459!, 237.0696!)
        Me.XrLabel41.Name = "XrLabel41"
        Me.XrLabel41.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel41.SizeF = New System.Drawing.SizeF(77.54163!, 23.0!)
        Me.XrLabel41.StylePriority.UseTextAlignment = False
        Me.XrLabel41.Text = "نوع الحساب"
        Me.XrLabel41.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel42
        '
        Me.XrLabel42.LocationFloat = New DevExpress.Utils.PointFloat(1046.042!, 237.3058!)
        Me.XrLabel42.Name = "XrLabel42"
        Me.XrLabel42.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel42.SizeF = New System.Drawing.SizeF(6.45813!, 23.0!)
        Me.XrLabel42.StylePriority.UseTextAlignment = False
        Me.XrLabel42.Text = ":"
        Me.XrLabel42.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel38
        '
        Me.XrLabel38.LocationFloat = New DevExpress.Utils.PointFloat(1046.042!, 191.0697!)
        Me.XrLabel38.Name = "XrLabel38"
        Me.XrLabel38.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel38.SizeF = New System.Drawing.SizeF(6.458374!, 23.0!)
        Me.XrLabel38.StylePriority.UseTextAlignment = False
        Me.XrLabel38.Text = ":"
        Me.XrLabel38.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel39
        '
        Me.XrLabel39.LocationFloat = New DevExpress.Utils.PointFloat(1046.042!, 214.3059!)
        Me.XrLabel39.Name = "XrLabel39"
        Me.XrLabel39.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel39.SizeF = New System.Drawing.SizeF(6.45813!, 23.0!)
        Me.XrLabel39.StylePriority.UseTextAlignment = False
        Me.XrLabel39.Text = ":"
        Me.XrLabel39.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel32
        '
        Me.XrLabel32.LocationFloat = New DevExpress.Utils.PointFloat(428.0834!, 170.8333!)
        Me.XrLabel32.Name = "XrLabel32"
        Me.XrLabel32.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel32.SizeF = New System.Drawing.SizeF(8.458374!, 23.00002!)
        Me.XrLabel32.StylePriority.UseTextAlignment = False
        Me.XrLabel32.Text = ":"
        Me.XrLabel32.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel33
        '
        Me.XrLabel33.LocationFloat = New DevExpress.Utils.PointFloat(428.0834!, 193.8334!)
        Me.XrLabel33.Name = "XrLabel33"
        Me.XrLabel33.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel33.SizeF = New System.Drawing.SizeF(8.458282!, 23.0!)
        Me.XrLabel33.StylePriority.UseTextAlignment = False
        Me.XrLabel33.Text = ":"
        Me.XrLabel33.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel34
        '
        Me.XrLabel34.LocationFloat = New DevExpress.Utils.PointFloat(428.0836!, 216.8335!)
        Me.XrLabel34.Name = "XrLabel34"
        Me.XrLabel34.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel34.SizeF = New System.Drawing.SizeF(8.458313!, 23.0!)
        Me.XrLabel34.StylePriority.UseTextAlignment = False
        Me.XrLabel34.Text = ":"
        Me.XrLabel34.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel35
        '
        Me.XrLabel35.LocationFloat = New DevExpress.Utils.PointFloat(428.0834!, 240.0696!)
        Me.XrLabel35.Name = "XrLabel35"
        Me.XrLabel35.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel35.SizeF = New System.Drawing.SizeF(8.458099!, 23.0!)
        Me.XrLabel35.StylePriority.UseTextAlignment = False
        Me.XrLabel35.Text = ":"
        Me.XrLabel35.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel36
        '
        Me.XrLabel36.LocationFloat = New DevExpress.Utils.PointFloat(428.0834!, 263.0697!)
        Me.XrLabel36.Name = "XrLabel36"
        Me.XrLabel36.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel36.SizeF = New System.Drawing.SizeF(8.458099!, 23.0!)
        Me.XrLabel36.StylePriority.UseTextAlignment = False
        Me.XrLabel36.Text = ":"
        Me.XrLabel36.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel37
        '
        Me.XrLabel37.LocationFloat = New DevExpress.Utils.PointFloat(428.0834!, 287.0695!)
        Me.XrLabel37.Name = "XrLabel37"
        Me.XrLabel37.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel37.SizeF = New System.Drawing.SizeF(8.458374!, 23.00003!)
        Me.XrLabel37.StylePriority.UseTextAlignment = False
        Me.XrLabel37.Text = ":"
        Me.XrLabel37.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel26
        '
        Me.XrLabel26.LocationFloat = New DevExpress.Utils.PointFloat(217.625!, 287.0695!)
        Me.XrLabel26.Name = "XrLabel26"
        Me.XrLabel26.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel26.SizeF = New System.Drawing.SizeF(32.24992!, 23.00003!)
        Me.XrLabel26.StylePriority.UseTextAlignment = False
        Me.XrLabel26.Text = " : إلى"
        Me.XrLabel26.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel27
        '
        Me.XrLabel27.LocationFloat = New DevExpress.Utils.PointFloat(217.625!, 240.0696!)
        Me.XrLabel27.Name = "XrLabel27"
        Me.XrLabel27.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel27.SizeF = New System.Drawing.SizeF(32.24963!, 23.0!)
        Me.XrLabel27.StylePriority.UseTextAlignment = False
        Me.XrLabel27.Text = " : إلى"
        Me.XrLabel27.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel28
        '
        Me.XrLabel28.LocationFloat = New DevExpress.Utils.PointFloat(217.625!, 263.0697!)
        Me.XrLabel28.Name = "XrLabel28"
        Me.XrLabel28.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel28.SizeF = New System.Drawing.SizeF(32.24963!, 23.0!)
        Me.XrLabel28.StylePriority.UseTextAlignment = False
        Me.XrLabel28.Text = " : إلى"
        Me.XrLabel28.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel29
        '
        Me.XrLabel29.LocationFloat = New DevExpress.Utils.PointFloat(217.625!, 216.8335!)
        Me.XrLabel29.Name = "XrLabel29"
        Me.XrLabel29.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel29.SizeF = New System.Drawing.SizeF(32.24983!, 23.0!)
        Me.XrLabel29.StylePriority.UseTextAlignment = False
        Me.XrLabel29.Text = " : إلى"
        Me.XrLabel29.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel30
        '
        Me.XrLabel30.LocationFloat = New DevExpress.Utils.PointFloat(217.625!, 193.8334!)
        Me.XrLabel30.Name = "XrLabel30"
        Me.XrLabel30.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel30.SizeF = New System.Drawing.SizeF(32.24983!, 23.0!)
        Me.XrLabel30.StylePriority.UseTextAlignment = False
        Me.XrLabel30.Text = " : إلى"
        Me.XrLabel30.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel31
        '
        Me.XrLabel31.LocationFloat = New DevExpress.Utils.PointFloat(217.625!, 170.8333!)
        Me.XrLabel31.Name = "XrLabel31"
        Me.XrLabel31.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel31.SizeF = New System.Drawing.SizeF(32.24989!, 23.00002!)
        Me.XrLabel31.StylePriority.UseTextAlignment = False
        Me.XrLabel31.Text = "  : إلى"
        Me.XrLabel31.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel18
        '
        Me.XrLabel18.LocationFloat = New DevExpress.Utils.PointFloat(2.0!, 170.8333!)
        Me.XrLabel18.Name = "XrLabel18"
        Me.XrLabel18.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel18.SizeF = New System.Drawing.SizeF(215.625!, 23.00002!)
        Me.XrLabel18.StylePriority.UseTextAlignment = False
        Me.XrLabel18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel19
        '
        Me.XrLabel19.LocationFloat = New DevExpress.Utils.PointFloat(2.0!, 193.8333!)
        Me.XrLabel19.Name = "XrLabel19"
        Me.XrLabel19.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel19.SizeF = New System.Drawing.SizeF(215.6249!, 23.0!)
        Me.XrLabel19.StylePriority.UseTextAlignment = False
        Me.XrLabel19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel22
        '
        Me.XrLabel22.LocationFloat = New DevExpress.Utils.PointFloat(2.0!, 216.8334!)
        Me.XrLabel22.Name = "XrLabel22"
        Me.XrLabel22.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel22.SizeF = New System.Drawing.SizeF(215.6249!, 23.0!)
        Me.XrLabel22.StylePriority.UseTextAlignment = False
        Me.XrLabel22.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel23
        '
        Me.XrLabel23.LocationFloat = New DevExpress.Utils.PointFloat(2.0!, 263.0696!)
        Me.XrLabel23.Name = "XrLabel23"
        Me.XrLabel23.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel23.SizeF = New System.Drawing.SizeF(215.6247!, 23.0!)
        Me.XrLabel23.StylePriority.UseTextAlignment = False
        Me.XrLabel23.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel24
        '
        Me.XrLabel24.LocationFloat = New DevExpress.Utils.PointFloat(2.0!, 240.0696!)
        Me.XrLabel24.Name = "XrLabel24"
        Me.XrLabel24.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel24.SizeF = New System.Drawing.SizeF(215.6247!, 23.0!)
        Me.XrLabel24.StylePriority.UseTextAlignment = False
        Me.XrLabel24.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel25
        '
        Me.XrLabel25.LocationFloat = New DevExpress.Utils.PointFloat(2.0!, 287.0695!)
        Me.XrLabel25.Name = "XrLabel25"
        Me.XrLabel25.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel25.SizeF = New System.Drawing.SizeF(215.625!, 23.00003!)
        Me.XrLabel25.StylePriority.UseTextAlignment = False
        Me.XrLabel25.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel20
        '
        Me.XrLabel20.LocationFloat = New DevExpress.Utils.PointFloat(249.8749!, 287.0695!)
        Me.XrLabel20.Name = "XrLabel20"
        Me.XrLabel20.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel20.SizeF = New System.Drawing.SizeF(178.125!, 23.00003!)
        Me.XrLabel20.StylePriority.UseTextAlignment = False
        Me.XrLabel20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel21
        '
        Me.XrLabel21.LocationFloat = New DevExpress.Utils.PointFloat(436.5418!, 287.0695!)
        Me.XrLabel21.Name = "XrLabel21"
        Me.XrLabel21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel21.SizeF = New System.Drawing.SizeF(65.99988!, 23.00002!)
        Me.XrLabel21.StylePriority.UseTextAlignment = False
        Me.XrLabel21.Text = "مصدر التمويل"
        Me.XrLabel21.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel14
        '
        Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(436.5418!, 240.0696!)
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel14.SizeF = New System.Drawing.SizeF(65.99988!, 23.0!)
        Me.XrLabel14.StylePriority.UseTextAlignment = False
        Me.XrLabel14.Text = "القطاع"
        Me.XrLabel14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel15
        '
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(436.5418!, 263.0696!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(65.99988!, 23.00002!)
        Me.XrLabel15.StylePriority.UseTextAlignment = False
        Me.XrLabel15.Text = " المشروع"
        Me.XrLabel15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel16
        '
        Me.XrLabel16.LocationFloat = New DevExpress.Utils.PointFloat(249.8749!, 240.0696!)
        Me.XrLabel16.Name = "XrLabel16"
        Me.XrLabel16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel16.SizeF = New System.Drawing.SizeF(178.1247!, 23.0!)
        Me.XrLabel16.StylePriority.UseTextAlignment = False
        Me.XrLabel16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel17
        '
        Me.XrLabel17.LocationFloat = New DevExpress.Utils.PointFloat(249.8749!, 263.0696!)
        Me.XrLabel17.Name = "XrLabel17"
        Me.XrLabel17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel17.SizeF = New System.Drawing.SizeF(178.1247!, 23.0!)
        Me.XrLabel17.StylePriority.UseTextAlignment = False
        Me.XrLabel17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel10
        '
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(249.875!, 216.8334!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(178.1249!, 23.0!)
        Me.XrLabel10.StylePriority.UseTextAlignment = False
        Me.XrLabel10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel11
        '
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(249.8749!, 193.8333!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(178.1249!, 23.0!)
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        Me.XrLabel11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel12
        '
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(436.5421!, 216.8334!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(65.99963!, 23.0!)
        Me.XrLabel12.StylePriority.UseTextAlignment = False
        Me.XrLabel12.Text = " مركز التكلفة"
        Me.XrLabel12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel13
        '
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(436.5418!, 193.8333!)
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(65.99988!, 23.0!)
        Me.XrLabel13.StylePriority.UseTextAlignment = False
        Me.XrLabel13.Text = " النشاط"
        Me.XrLabel13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrSubreport1
        '
        Me.XrSubreport1.LocationFloat = New DevExpress.Utils.PointFloat(11.0!, 0.0!)
        Me.XrSubreport1.Name = "XrSubreport1"
        Me.XrSubreport1.SizeF = New System.Drawing.SizeF(1111.375!, 108.4167!)
        '
        'XrLabel2
        '
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(1053.459!, 191.0695!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(77.54163!, 23.0!)
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.Text = " إلى تاريخ"
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel3
        '
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(1053.459!, 214.0696!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(77.54163!, 23.0!)
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.XrLabel3.Text = " الحساب"
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel4
        '
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(436.5418!, 170.8333!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(65.99988!, 23.00002!)
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        Me.XrLabel4.Text = "الموازنة"
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel5
        '
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(919.0005!, 191.0695!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(126.0416!, 23.0!)
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.Text = "XrLabel5"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel6
        '
        Me.XrLabel6.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(828.0838!, 214.0696!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(216.9583!, 23.0!)
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel7
        '
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(249.8749!, 170.8333!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(178.125!, 23.00002!)
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(312.5!, 120.0!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(517.3055!, 43.83334!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.Text = " أرصدة الحسابات الرئيسية بكافة العملات"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Level
        '
        Me.Level.Description = "المستوى"
        StaticListLookUpSettings1.LookUpValues.Add(New DevExpress.XtraReports.Parameters.LookUpValue(CType(1, Object), "الحساب"))
        StaticListLookUpSettings1.LookUpValues.Add(New DevExpress.XtraReports.Parameters.LookUpValue(CType(2, Object), "مجموعة الحساب"))
        StaticListLookUpSettings1.LookUpValues.Add(New DevExpress.XtraReports.Parameters.LookUpValue(CType(3, Object), "تصنيف الحساب"))
        StaticListLookUpSettings1.LookUpValues.Add(New DevExpress.XtraReports.Parameters.LookUpValue(CType(4, Object), "نوع الحساب"))
        Me.Level.LookUpSettings = StaticListLookUpSettings1
        Me.Level.Name = "Level"
        Me.Level.Type = GetType(Integer)
        Me.Level.ValueInfo = "1"
        '
        'ActivityParameterTableAdapter2
        '
        Me.ActivityParameterTableAdapter2.ClearBeforeFill = True
        '
        'FundTo
        '
        Me.FundTo.Description = "إلى موازنة"
        DynamicListLookUpSettings5.DataAdapter = Me.FundParameterTableAdapter1
        DynamicListLookUpSettings5.DataMember = "FundParameter"
        DynamicListLookUpSettings5.DataSource = Me.AccountBalanceDS1
        DynamicListLookUpSettings5.DisplayMember = "FundName"
        DynamicListLookUpSettings5.ValueMember = "SerialNo"
        Me.FundTo.LookUpSettings = DynamicListLookUpSettings5
        Me.FundTo.Name = "FundTo"
        Me.FundTo.Type = GetType(Integer)
        Me.FundTo.ValueInfo = "0"
        '
        'ActivityFrom
        '
        Me.ActivityFrom.Description = "من نشاط"
        DynamicListLookUpSettings6.DataAdapter = Me.ActivityParameterTableAdapter1
        DynamicListLookUpSettings6.DataMember = "ActivityParameter"
        DynamicListLookUpSettings6.DataSource = Me.AccountBalanceDS1
        DynamicListLookUpSettings6.DisplayMember = "ActivityName"
        DynamicListLookUpSettings6.ValueMember = "SerialNo"
        Me.ActivityFrom.LookUpSettings = DynamicListLookUpSettings6
        Me.ActivityFrom.Name = "ActivityFrom"
        Me.ActivityFrom.Type = GetType(Integer)
        Me.ActivityFrom.ValueInfo = "0"
        '
        'ActivityTo
        '
        Me.ActivityTo.Description = "إلى نشاط"
        DynamicListLookUpSettings7.DataAdapter = Me.ActivityParameterTableAdapter1
        DynamicListLookUpSettings7.DataMember = "ActivityParameter"
        DynamicListLookUpSettings7.DataSource = Me.AccountBalanceDS1
        DynamicListLookUpSettings7.DisplayMember = "ActivityName"
        DynamicListLookUpSettings7.ValueMember = "SerialNo"
        Me.ActivityTo.LookUpSettings = DynamicListLookUpSettings7
        Me.ActivityTo.Name = "ActivityTo"
        Me.ActivityTo.Type = GetType(Integer)
        Me.ActivityTo.ValueInfo = "0"
        '
        'CostCenterFrom
        '
        Me.CostCenterFrom.Description = "من مركز تكلفة"
        DynamicListLookUpSettings8.DataAdapter = Me.CostCenterParamaterTableAdapter1
        DynamicListLookUpSettings8.DataMember = "CostCenterParamater"
        DynamicListLookUpSettings8.DataSource = Me.AccountBalanceDS1
        DynamicListLookUpSettings8.DisplayMember = "CostCenterName"
        DynamicListLookUpSettings8.ValueMember = "SerialNo"
        Me.CostCenterFrom.LookUpSettings = DynamicListLookUpSettings8
        Me.CostCenterFrom.Name = "CostCenterFrom"
        Me.CostCenterFrom.Type = GetType(Integer)
        Me.CostCenterFrom.ValueInfo = "0"
        '
        'CostCenterTo
        '
        Me.CostCenterTo.Description = "إلى مركز تكلفة"
        DynamicListLookUpSettings9.DataAdapter = Me.CostCenterParamaterTableAdapter1
        DynamicListLookUpSettings9.DataMember = "CostCenterParamater"
        DynamicListLookUpSettings9.DataSource = Me.AccountBalanceDS1
        DynamicListLookUpSettings9.DisplayMember = "CostCenterName"
        DynamicListLookUpSettings9.ValueMember = "SerialNo"
        Me.CostCenterTo.LookUpSettings = DynamicListLookUpSettings9
        Me.CostCenterTo.Name = "CostCenterTo"
        Me.CostCenterTo.Type = GetType(Integer)
        Me.CostCenterTo.ValueInfo = "0"
        '
        'SectorFrom
        '
        Me.SectorFrom.Description = "من قطاع"
        DynamicListLookUpSettings10.DataAdapter = Me.SectorParameterTableAdapter1
        DynamicListLookUpSettings10.DataMember = "SectorParameter"
        DynamicListLookUpSettings10.DataSource = Me.AccountBalanceDS1
        DynamicListLookUpSettings10.DisplayMember = "SectorName"
        DynamicListLookUpSettings10.ValueMember = "SerialNo"
        Me.SectorFrom.LookUpSettings = DynamicListLookUpSettings10
        Me.SectorFrom.Name = "SectorFrom"
        Me.SectorFrom.Type = GetType(Integer)
        Me.SectorFrom.ValueInfo = "0"
        '
        'SectorTo
        '
        Me.SectorTo.Description = "إلى قطاع"
        DynamicListLookUpSettings11.DataAdapter = Me.SectorParameterTableAdapter1
        DynamicListLookUpSettings11.DataMember = "SectorParameter"
        DynamicListLookUpSettings11.DataSource = Me.AccountBalanceDS1
        DynamicListLookUpSettings11.DisplayMember = "SectorName"
        DynamicListLookUpSettings11.ValueMember = "SerialNo"
        Me.SectorTo.LookUpSettings = DynamicListLookUpSettings11
        Me.SectorTo.Name = "SectorTo"
        Me.SectorTo.Type = GetType(Integer)
        Me.SectorTo.ValueInfo = "0"
        '
        'ProjectFrom
        '
        Me.ProjectFrom.Description = "من مشروع"
        DynamicListLookUpSettings12.DataAdapter = Me.ProjectParameterTableAdapter1
        DynamicListLookUpSettings12.DataMember = "ProjectParameter"
        DynamicListLookUpSettings12.DataSource = Me.AccountBalanceDS1
        DynamicListLookUpSettings12.DisplayMember = "ProjectName"
        DynamicListLookUpSettings12.ValueMember = "SerialNo"
        Me.ProjectFrom.LookUpSettings = DynamicListLookUpSettings12
        Me.ProjectFrom.Name = "ProjectFrom"
        Me.ProjectFrom.Type = GetType(Integer)
        Me.ProjectFrom.ValueInfo = "0"
        '
        'ProjectTo
        '
        Me.ProjectTo.Description = "إلى مشروع"
        DynamicListLookUpSettings13.DataAdapter = Me.ProjectParameterTableAdapter1
        DynamicListLookUpSettings13.DataMember = "ProjectParameter"
        DynamicListLookUpSettings13.DataSource = Me.AccountBalanceDS1
        DynamicListLookUpSettings13.DisplayMember = "ProjectName"
        DynamicListLookUpSettings13.ValueMember = "SerialNo"
        Me.ProjectTo.LookUpSettings = DynamicListLookUpSettings13
        Me.ProjectTo.Name = "ProjectTo"
        Me.ProjectTo.Type = GetType(Integer)
        Me.ProjectTo.ValueInfo = "0"
        '
        'FundSourceFrom
        '
        Me.FundSourceFrom.Description = "من مصدر تمويل"
        DynamicListLookUpSettings14.DataAdapter = Me.FundSourceParameterTableAdapter1
        DynamicListLookUpSettings14.DataMember = "FundSourceParameter"
        DynamicListLookUpSettings14.DataSource = Me.AccountBalanceDS1
        DynamicListLookUpSettings14.DisplayMember = "FundSourceName"
        DynamicListLookUpSettings14.ValueMember = "SerialNo"
        Me.FundSourceFrom.LookUpSettings = DynamicListLookUpSettings14
        Me.FundSourceFrom.Name = "FundSourceFrom"
        Me.FundSourceFrom.Type = GetType(Integer)
        Me.FundSourceFrom.ValueInfo = "0"
        '
        'FundSourceTo
        '
        Me.FundSourceTo.Description = "إلى مصدر تمويل"
        DynamicListLookUpSettings15.DataAdapter = Me.FundSourceParameterTableAdapter1
        DynamicListLookUpSettings15.DataMember = "FundSourceParameter"
        DynamicListLookUpSettings15.DataSource = Me.AccountBalanceDS1
        DynamicListLookUpSettings15.DisplayMember = "FundSourceName"
        DynamicListLookUpSettings15.ValueMember = "SerialNo"
        Me.FundSourceTo.LookUpSettings = DynamicListLookUpSettings15
        Me.FundSourceTo.Name = "FundSourceTo"
        Me.FundSourceTo.Type = GetType(Integer)
        Me.FundSourceTo.ValueInfo = "0"
        '
        'AccountTypeFrom
        '
        Me.AccountTypeFrom.Description = "من نوع حساب"
        DynamicListLookUpSettings16.DataAdapter = Me.AccountTypeParameterTableAdapter1
        DynamicListLookUpSettings16.DataMember = "AccountTypeParameter"
        DynamicListLookUpSettings16.DataSource = Me.AccountBalanceDS1
        DynamicListLookUpSettings16.DisplayMember = "AccountTypeName"
        DynamicListLookUpSettings16.ValueMember = "SerialNo"
        Me.AccountTypeFrom.LookUpSettings = DynamicListLookUpSettings16
        Me.AccountTypeFrom.Name = "AccountTypeFrom"
        Me.AccountTypeFrom.Type = GetType(Integer)
        Me.AccountTypeFrom.ValueInfo = "0"
        '
        'AccountClassificationFrom
        '
        Me.AccountClassificationFrom.Description = "من تصنيف حساب"
        DynamicListLookUpSettings17.DataAdapter = Me.AccountClassificationParameterTableAdapter1
        DynamicListLookUpSettings17.DataMember = "AccountClassificationParameter"
        DynamicListLookUpSettings17.DataSource = Me.AccountBalanceDS1
        DynamicListLookUpSettings17.DisplayMember = "AccountClassificationName"
        DynamicListLookUpSettings17.ValueMember = "SerialNo"
        Me.AccountClassificationFrom.LookUpSettings = DynamicListLookUpSettings17
        Me.AccountClassificationFrom.Name = "AccountClassificationFrom"
        Me.AccountClassificationFrom.Type = GetType(Integer)
        Me.AccountClassificationFrom.ValueInfo = "0"
        '
        'AccountGroupFrom
        '
        Me.AccountGroupFrom.Description = "من مجموعة حساب"
        DynamicListLookUpSettings18.DataAdapter = Me._AccountGroupParameterTableAdapter1
        DynamicListLookUpSettings18.DataMember = " AccountGroupParameter"
        DynamicListLookUpSettings18.DataSource = Me.AccountBalanceDS1
        DynamicListLookUpSettings18.DisplayMember = "AccountGroupName"
        DynamicListLookUpSettings18.ValueMember = "SerialNo"
        Me.AccountGroupFrom.LookUpSettings = DynamicListLookUpSettings18
        Me.AccountGroupFrom.Name = "AccountGroupFrom"
        Me.AccountGroupFrom.Type = GetType(Integer)
        Me.AccountGroupFrom.ValueInfo = "0"
        '
        'AccountTypeTo
        '
        Me.AccountTypeTo.Description = "الى نوع حساب"
        DynamicListLookUpSettings19.DataAdapter = Me.AccountTypeParameterTableAdapter1
        DynamicListLookUpSettings19.DataMember = "AccountTypeParameter"
        DynamicListLookUpSettings19.DataSource = Me.AccountBalanceDS1
        DynamicListLookUpSettings19.DisplayMember = "AccountTypeName"
        DynamicListLookUpSettings19.ValueMember = "SerialNo"
        Me.AccountTypeTo.LookUpSettings = DynamicListLookUpSettings19
        Me.AccountTypeTo.Name = "AccountTypeTo"
        Me.AccountTypeTo.Type = GetType(Integer)
        Me.AccountTypeTo.ValueInfo = "0"
        '
        'AccountClassificationTo
        '
        Me.AccountClassificationTo.Description = "الى تصنيف حساب"
        DynamicListLookUpSettings20.DataAdapter = Me.AccountClassificationParameterTableAdapter1
        DynamicListLookUpSettings20.DataMember = "AccountClassificationParameter"
        DynamicListLookUpSettings20.DataSource = Me.AccountBalanceDS1
        DynamicListLookUpSettings20.DisplayMember = "AccountClassificationName"
        DynamicListLookUpSettings20.ValueMember = "SerialNo"
        Me.AccountClassificationTo.LookUpSettings = DynamicListLookUpSettings20
        Me.AccountClassificationTo.Name = "AccountClassificationTo"
        Me.AccountClassificationTo.Type = GetType(Integer)
        Me.AccountClassificationTo.ValueInfo = "0"
        '
        'AccountGroupTo
        '
        Me.AccountGroupTo.Description = "الى مجموعة حساب"
        DynamicListLookUpSettings21.DataAdapter = Me._AccountGroupParameterTableAdapter1
        DynamicListLookUpSettings21.DataMember = " AccountGroupParameter"
        DynamicListLookUpSettings21.DataSource = Me.AccountBalanceDS1
        DynamicListLookUpSettings21.DisplayMember = "AccountGroupName"
        DynamicListLookUpSettings21.ValueMember = "SerialNo"
        Me.AccountGroupTo.LookUpSettings = DynamicListLookUpSettings21
        Me.AccountGroupTo.Name = "AccountGroupTo"
        Me.AccountGroupTo.Type = GetType(Integer)
        Me.AccountGroupTo.ValueInfo = "0"
        '
        'GHAccGroup
        '
        Me.GHAccGroup.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPivotGrid3})
        Me.GHAccGroup.HeightF = 115.625!
        Me.GHAccGroup.Level = 1
        Me.GHAccGroup.Name = "GHAccGroup"
        '
        'XrPivotGrid3
        '
        Me.XrPivotGrid3.DataAdapter = Me.SP_AccountBalance_ReportTableAdapter1
        Me.XrPivotGrid3.DataMember = "SP_AccountBalance_Report"
        Me.XrPivotGrid3.DataSource = Me.AccountBalanceDS1
        Me.XrPivotGrid3.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.XrPivotGridField1, Me.XrPivotGridField2, Me.XrPivotGridField3, Me.XrPivotGridField4, Me.XrPivotGridField5, Me.XrPivotGridField6, Me.XrPivotGridField7, Me.XrPivotGridField8, Me.XrPivotGridField9, Me.XrPivotGridField10, Me.fieldAccountGroupName, Me.fieldAccountGroupSerialno})
        Me.XrPivotGrid3.LocationFloat = New DevExpress.Utils.PointFloat(22.91669!, 34.37499!)
        Me.XrPivotGrid3.Name = "XrPivotGrid3"
        Me.XrPivotGrid3.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.XrPivotGrid3.OptionsPrint.PrintColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid3.OptionsPrint.PrintDataHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid3.OptionsPrint.PrintFilterHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid3.OptionsPrint.PrintHeadersOnEveryPage = True
        Me.XrPivotGrid3.OptionsView.ShowFilterHeaders = False
        Me.XrPivotGrid3.SizeF = New System.Drawing.SizeF(816.0417!, 81.24998!)
        '
        'XrPivotGridField1
        '
        Me.XrPivotGridField1.AreaIndex = 4
        Me.XrPivotGridField1.FieldName = "AccountID"
        Me.XrPivotGridField1.Name = "XrPivotGridField1"
        '
        'XrPivotGridField2
        '
        Me.XrPivotGridField2.AreaIndex = 3
        Me.XrPivotGridField2.FieldName = "CurrencyID"
        Me.XrPivotGridField2.Name = "XrPivotGridField2"
        '
        'XrPivotGridField3
        '
        Me.XrPivotGridField3.AreaIndex = 6
        Me.XrPivotGridField3.Caption = "الرقم"
        Me.XrPivotGridField3.FieldName = "AccountNo"
        Me.XrPivotGridField3.Name = "XrPivotGridField3"
        Me.XrPivotGridField3.Width = 35
        '
        'XrPivotGridField4
        '
        Me.XrPivotGridField4.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField4.AreaIndex = 1
        Me.XrPivotGridField4.Caption = "المبلغ المعادل"
        Me.XrPivotGridField4.CellFormat.FormatString = "n2"
        Me.XrPivotGridField4.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField4.FieldName = "LocalAmount"
        Me.XrPivotGridField4.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField4.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField4.Name = "XrPivotGridField4"
        Me.XrPivotGridField4.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField4.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField4.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField4.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'XrPivotGridField5
        '
        Me.XrPivotGridField5.AreaIndex = 5
        Me.XrPivotGridField5.Caption = "الحساب"
        Me.XrPivotGridField5.FieldName = "AccountName"
        Me.XrPivotGridField5.Name = "XrPivotGridField5"
        Me.XrPivotGridField5.Width = 160
        '
        'XrPivotGridField6
        '
        Me.XrPivotGridField6.AreaIndex = 2
        Me.XrPivotGridField6.FieldName = "AccountID"
        Me.XrPivotGridField6.Name = "XrPivotGridField6"
        '
        'XrPivotGridField7
        '
        Me.XrPivotGridField7.AreaIndex = 1
        Me.XrPivotGridField7.FieldName = "fund"
        Me.XrPivotGridField7.Name = "XrPivotGridField7"
        '
        'XrPivotGridField8
        '
        Me.XrPivotGridField8.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.XrPivotGridField8.AreaIndex = 0
        Me.XrPivotGridField8.Caption = "العملة"
        Me.XrPivotGridField8.FieldName = "CurrencyName"
        Me.XrPivotGridField8.Name = "XrPivotGridField8"
        '
        'XrPivotGridField9
        '
        Me.XrPivotGridField9.AreaIndex = 0
        Me.XrPivotGridField9.FieldName = "CurrencySign"
        Me.XrPivotGridField9.Name = "XrPivotGridField9"
        '
        'XrPivotGridField10
        '
        Me.XrPivotGridField10.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField10.AreaIndex = 0
        Me.XrPivotGridField10.Caption = "المبلغ"
        Me.XrPivotGridField10.CellFormat.FormatString = "n2"
        Me.XrPivotGridField10.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField10.FieldName = "Amount"
        Me.XrPivotGridField10.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField10.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField10.Name = "XrPivotGridField10"
        Me.XrPivotGridField10.Options.ShowGrandTotal = False
        Me.XrPivotGridField10.Options.ShowTotals = False
        Me.XrPivotGridField10.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField10.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField10.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField10.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'fieldAccountGroupName
        '
        Me.fieldAccountGroupName.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldAccountGroupName.AreaIndex = 1
        Me.fieldAccountGroupName.Caption = "اسم المجموعة"
        Me.fieldAccountGroupName.FieldName = "AccountGroupName"
        Me.fieldAccountGroupName.Name = "fieldAccountGroupName"
        Me.fieldAccountGroupName.Width = 230
        '
        'fieldAccountGroupSerialno
        '
        Me.fieldAccountGroupSerialno.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldAccountGroupSerialno.AreaIndex = 0
        Me.fieldAccountGroupSerialno.Caption = "الرقم"
        Me.fieldAccountGroupSerialno.FieldName = "AccountGroupSerialno"
        Me.fieldAccountGroupSerialno.Name = "fieldAccountGroupSerialno"
        Me.fieldAccountGroupSerialno.Width = 35
        '
        'GHAccClass
        '
        Me.GHAccClass.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPivotGrid4})
        Me.GHAccClass.HeightF = 115.625!
        Me.GHAccClass.Level = 2
        Me.GHAccClass.Name = "GHAccClass"
        '
        'XrPivotGrid4
        '
        Me.XrPivotGrid4.DataAdapter = Me.SP_AccountBalance_ReportTableAdapter1
        Me.XrPivotGrid4.DataMember = "SP_AccountBalance_Report"
        Me.XrPivotGrid4.DataSource = Me.AccountBalanceDS1
        Me.XrPivotGrid4.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.XrPivotGridField11, Me.XrPivotGridField12, Me.XrPivotGridField13, Me.XrPivotGridField14, Me.XrPivotGridField15, Me.XrPivotGridField16, Me.XrPivotGridField17, Me.XrPivotGridField18, Me.XrPivotGridField19, Me.XrPivotGridField20, Me.fieldAccountClassName, Me.fieldAccountClassSerialno})
        Me.XrPivotGrid4.LocationFloat = New DevExpress.Utils.PointFloat(22.91671!, 34.37499!)
        Me.XrPivotGrid4.Name = "XrPivotGrid4"
        Me.XrPivotGrid4.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.XrPivotGrid4.OptionsPrint.PrintColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid4.OptionsPrint.PrintDataHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid4.OptionsPrint.PrintFilterHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid4.OptionsPrint.PrintHeadersOnEveryPage = True
        Me.XrPivotGrid4.OptionsView.ShowFilterHeaders = False
        Me.XrPivotGrid4.SizeF = New System.Drawing.SizeF(816.0417!, 81.24998!)
        '
        'XrPivotGridField11
        '
        Me.XrPivotGridField11.AreaIndex = 4
        Me.XrPivotGridField11.FieldName = "AccountID"
        Me.XrPivotGridField11.Name = "XrPivotGridField11"
        '
        'XrPivotGridField12
        '
        Me.XrPivotGridField12.AreaIndex = 3
        Me.XrPivotGridField12.FieldName = "CurrencyID"
        Me.XrPivotGridField12.Name = "XrPivotGridField12"
        '
        'XrPivotGridField13
        '
        Me.XrPivotGridField13.AreaIndex = 6
        Me.XrPivotGridField13.Caption = "الرقم"
        Me.XrPivotGridField13.FieldName = "AccountNo"
        Me.XrPivotGridField13.Name = "XrPivotGridField13"
        Me.XrPivotGridField13.Width = 35
        '
        'XrPivotGridField14
        '
        Me.XrPivotGridField14.Appearance.GrandTotalCell.BackColor = System.Drawing.Color.Silver
        Me.XrPivotGridField14.Appearance.GrandTotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.XrPivotGridField14.Appearance.TotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrPivotGridField14.Appearance.TotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrPivotGridField14.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField14.AreaIndex = 1
        Me.XrPivotGridField14.Caption = "المبلغ المعادل"
        Me.XrPivotGridField14.CellFormat.FormatString = "n2"
        Me.XrPivotGridField14.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField14.FieldName = "LocalAmount"
        Me.XrPivotGridField14.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField14.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField14.Name = "XrPivotGridField14"
        Me.XrPivotGridField14.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField14.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField14.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField14.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'XrPivotGridField15
        '
        Me.XrPivotGridField15.AreaIndex = 5
        Me.XrPivotGridField15.Caption = "الحساب"
        Me.XrPivotGridField15.FieldName = "AccountName"
        Me.XrPivotGridField15.Name = "XrPivotGridField15"
        Me.XrPivotGridField15.Width = 160
        '
        'XrPivotGridField16
        '
        Me.XrPivotGridField16.AreaIndex = 2
        Me.XrPivotGridField16.FieldName = "AccountID"
        Me.XrPivotGridField16.Name = "XrPivotGridField16"
        '
        'XrPivotGridField17
        '
        Me.XrPivotGridField17.AreaIndex = 1
        Me.XrPivotGridField17.FieldName = "fund"
        Me.XrPivotGridField17.Name = "XrPivotGridField17"
        '
        'XrPivotGridField18
        '
        Me.XrPivotGridField18.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.XrPivotGridField18.AreaIndex = 0
        Me.XrPivotGridField18.Caption = "العملة"
        Me.XrPivotGridField18.FieldName = "CurrencyName"
        Me.XrPivotGridField18.Name = "XrPivotGridField18"
        '
        'XrPivotGridField19
        '
        Me.XrPivotGridField19.AreaIndex = 0
        Me.XrPivotGridField19.FieldName = "CurrencySign"
        Me.XrPivotGridField19.Name = "XrPivotGridField19"
        '
        'XrPivotGridField20
        '
        Me.XrPivotGridField20.Appearance.GrandTotalCell.BackColor = System.Drawing.Color.Silver
        Me.XrPivotGridField20.Appearance.GrandTotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.XrPivotGridField20.Appearance.TotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrPivotGridField20.Appearance.TotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrPivotGridField20.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField20.AreaIndex = 0
        Me.XrPivotGridField20.Caption = "المبلغ"
        Me.XrPivotGridField20.CellFormat.FormatString = "n2"
        Me.XrPivotGridField20.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField20.FieldName = "Amount"
        Me.XrPivotGridField20.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField20.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField20.Name = "XrPivotGridField20"
        Me.XrPivotGridField20.Options.ShowGrandTotal = False
        Me.XrPivotGridField20.Options.ShowTotals = False
        Me.XrPivotGridField20.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField20.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField20.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField20.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'fieldAccountClassName
        '
        Me.fieldAccountClassName.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldAccountClassName.AreaIndex = 1
        Me.fieldAccountClassName.Caption = "اسم التصنيف"
        Me.fieldAccountClassName.FieldName = "AccountClassName"
        Me.fieldAccountClassName.Name = "fieldAccountClassName"
        Me.fieldAccountClassName.Width = 230
        '
        'fieldAccountClassSerialno
        '
        Me.fieldAccountClassSerialno.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldAccountClassSerialno.AreaIndex = 0
        Me.fieldAccountClassSerialno.Caption = "الرقم"
        Me.fieldAccountClassSerialno.FieldName = "AccountClassSerialno"
        Me.fieldAccountClassSerialno.Name = "fieldAccountClassSerialno"
        Me.fieldAccountClassSerialno.Width = 35
        '
        'GHAccType
        '
        Me.GHAccType.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPivotGrid5})
        Me.GHAccType.HeightF = 115.625!
        Me.GHAccType.Level = 3
        Me.GHAccType.Name = "GHAccType"
        '
        'XrPivotGrid5
        '
        Me.XrPivotGrid5.DataAdapter = Me.SP_AccountBalance_ReportTableAdapter1
        Me.XrPivotGrid5.DataMember = "SP_AccountBalance_Report"
        Me.XrPivotGrid5.DataSource = Me.AccountBalanceDS1
        Me.XrPivotGrid5.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.XrPivotGridField21, Me.XrPivotGridField22, Me.XrPivotGridField23, Me.XrPivotGridField24, Me.XrPivotGridField25, Me.XrPivotGridField26, Me.XrPivotGridField27, Me.XrPivotGridField28, Me.XrPivotGridField29, Me.XrPivotGridField30, Me.fieldAccountTypeName, Me.fieldAccountTypeSerialno})
        Me.XrPivotGrid5.LocationFloat = New DevExpress.Utils.PointFloat(22.91671!, 34.37499!)
        Me.XrPivotGrid5.Name = "XrPivotGrid5"
        Me.XrPivotGrid5.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.XrPivotGrid5.OptionsPrint.PrintColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid5.OptionsPrint.PrintDataHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid5.OptionsPrint.PrintFilterHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid5.OptionsPrint.PrintHeadersOnEveryPage = True
        Me.XrPivotGrid5.OptionsView.ShowFilterHeaders = False
        Me.XrPivotGrid5.SizeF = New System.Drawing.SizeF(816.0417!, 81.24998!)
        '
        'XrPivotGridField21
        '
        Me.XrPivotGridField21.AreaIndex = 4
        Me.XrPivotGridField21.FieldName = "AccountID"
        Me.XrPivotGridField21.Name = "XrPivotGridField21"
        '
        'XrPivotGridField22
        '
        Me.XrPivotGridField22.AreaIndex = 3
        Me.XrPivotGridField22.FieldName = "CurrencyID"
        Me.XrPivotGridField22.Name = "XrPivotGridField22"
        '
        'XrPivotGridField23
        '
        Me.XrPivotGridField23.AreaIndex = 6
        Me.XrPivotGridField23.Caption = "الرقم"
        Me.XrPivotGridField23.FieldName = "AccountNo"
        Me.XrPivotGridField23.Name = "XrPivotGridField23"
        Me.XrPivotGridField23.Width = 35
        '
        'XrPivotGridField24
        '
        Me.XrPivotGridField24.Appearance.GrandTotalCell.BackColor = System.Drawing.Color.Silver
        Me.XrPivotGridField24.Appearance.GrandTotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.XrPivotGridField24.Appearance.TotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrPivotGridField24.Appearance.TotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrPivotGridField24.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField24.AreaIndex = 1
        Me.XrPivotGridField24.Caption = "المبلغ المعادل"
        Me.XrPivotGridField24.CellFormat.FormatString = "n2"
        Me.XrPivotGridField24.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField24.FieldName = "LocalAmount"
        Me.XrPivotGridField24.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField24.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField24.Name = "XrPivotGridField24"
        Me.XrPivotGridField24.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField24.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField24.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField24.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'XrPivotGridField25
        '
        Me.XrPivotGridField25.AreaIndex = 5
        Me.XrPivotGridField25.Caption = "الحساب"
        Me.XrPivotGridField25.FieldName = "AccountName"
        Me.XrPivotGridField25.Name = "XrPivotGridField25"
        Me.XrPivotGridField25.Width = 160
        '
        'XrPivotGridField26
        '
        Me.XrPivotGridField26.AreaIndex = 2
        Me.XrPivotGridField26.FieldName = "AccountID"
        Me.XrPivotGridField26.Name = "XrPivotGridField26"
        '
        'XrPivotGridField27
        '
        Me.XrPivotGridField27.AreaIndex = 1
        Me.XrPivotGridField27.FieldName = "fund"
        Me.XrPivotGridField27.Name = "XrPivotGridField27"
        '
        'XrPivotGridField28
        '
        Me.XrPivotGridField28.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.XrPivotGridField28.AreaIndex = 0
        Me.XrPivotGridField28.Caption = "العملة"
        Me.XrPivotGridField28.FieldName = "CurrencyName"
        Me.XrPivotGridField28.Name = "XrPivotGridField28"
        '
        'XrPivotGridField29
        '
        Me.XrPivotGridField29.AreaIndex = 0
        Me.XrPivotGridField29.FieldName = "CurrencySign"
        Me.XrPivotGridField29.Name = "XrPivotGridField29"
        '
        'XrPivotGridField30
        '
        Me.XrPivotGridField30.Appearance.GrandTotalCell.BackColor = System.Drawing.Color.Silver
        Me.XrPivotGridField30.Appearance.GrandTotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.XrPivotGridField30.Appearance.TotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrPivotGridField30.Appearance.TotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrPivotGridField30.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField30.AreaIndex = 0
        Me.XrPivotGridField30.Caption = "المبلغ"
        Me.XrPivotGridField30.CellFormat.FormatString = "n2"
        Me.XrPivotGridField30.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField30.FieldName = "Amount"
        Me.XrPivotGridField30.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField30.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField30.Name = "XrPivotGridField30"
        Me.XrPivotGridField30.Options.ShowGrandTotal = False
        Me.XrPivotGridField30.Options.ShowTotals = False
        Me.XrPivotGridField30.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField30.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField30.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField30.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'fieldAccountTypeName
        '
        Me.fieldAccountTypeName.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldAccountTypeName.AreaIndex = 1
        Me.fieldAccountTypeName.Caption = "نوع الحساب"
        Me.fieldAccountTypeName.FieldName = "AccountTypeName"
        Me.fieldAccountTypeName.Name = "fieldAccountTypeName"
        Me.fieldAccountTypeName.Width = 230
        '
        'fieldAccountTypeSerialno
        '
        Me.fieldAccountTypeSerialno.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldAccountTypeSerialno.AreaIndex = 0
        Me.fieldAccountTypeSerialno.Caption = "الرقم"
        Me.fieldAccountTypeSerialno.FieldName = "AccountTypeSerialno"
        Me.fieldAccountTypeSerialno.Name = "fieldAccountTypeSerialno"
        Me.fieldAccountTypeSerialno.Width = 35
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.FundOid, Me.XrLabel46, Me.XrLabel49, Me.XrLabel52})
        Me.GroupHeader1.HeightF = 37.50002!
        Me.GroupHeader1.Level = 4
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'FundOid
        '
        Me.FundOid.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_AccountBalance_Report.fund")})
        Me.FundOid.LocationFloat = New DevExpress.Utils.PointFloat(620.2084!, 14.50001!)
        Me.FundOid.Name = "FundOid"
        Me.FundOid.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.FundOid.SizeF = New System.Drawing.SizeF(218.75!, 23.0!)
        Me.FundOid.StylePriority.UseTextAlignment = False
        Me.FundOid.Text = "FundOid"
        Me.FundOid.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.FundOid.Visible = False
        '
        'XrLabel46
        '
        Me.XrLabel46.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_AccountBalance_Report.fundName")})
        Me.XrLabel46.LocationFloat = New DevExpress.Utils.PointFloat(878.3329!, 14.49998!)
        Me.XrLabel46.Name = "XrLabel46"
        Me.XrLabel46.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel46.SizeF = New System.Drawing.SizeF(178.125!, 23.00002!)
        Me.XrLabel46.StylePriority.UseTextAlignment = False
        Me.XrLabel46.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel49
        '
        Me.XrLabel49.LocationFloat = New DevExpress.Utils.PointFloat(1065.0!, 14.49998!)
        Me.XrLabel49.Name = "XrLabel49"
        Me.XrLabel49.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel49.SizeF = New System.Drawing.SizeF(65.99988!, 23.00002!)
        Me.XrLabel49.StylePriority.UseTextAlignment = False
        Me.XrLabel49.Text = "الموازنة"
        Me.XrLabel49.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel52
        '
        Me.XrLabel52.LocationFloat = New DevExpress.Utils.PointFloat(1056.542!, 14.49998!)
        Me.XrLabel52.Name = "XrLabel52"
        Me.XrLabel52.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel52.SizeF = New System.Drawing.SizeF(8.458374!, 23.00002!)
        Me.XrLabel52.StylePriority.UseTextAlignment = False
        Me.XrLabel52.Text = ":"
        Me.XrLabel52.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine1, Me.XrPageBreak1})
        Me.GroupFooter1.HeightF = 7.875015!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'XrLine1
        '
        Me.XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(1.999998!, 0.0!)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.SizeF = New System.Drawing.SizeF(1131.0!, 7.875!)
        '
        'XrPageBreak1
        '
        Me.XrPageBreak1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 5.875015!)
        Me.XrPageBreak1.Name = "XrPageBreak1"
        '
        'GroupFunds
        '
        Me.GroupFunds.Description = "فرز الموازنات"
        Me.GroupFunds.Name = "GroupFunds"
        Me.GroupFunds.Type = GetType(Boolean)
        Me.GroupFunds.ValueInfo = "False"
        '
        'BreakPages
        '
        Me.BreakPages.Description = "فصل الصفحات "
        Me.BreakPages.Name = "BreakPages"
        Me.BreakPages.Type = GetType(Boolean)
        Me.BreakPages.ValueInfo = "False"
        '
        'PivotGroupTotal
        '
        Me.PivotGroupTotal.DataAdapter = Me.SP_AccountBalance_ReportTableAdapter1
        Me.PivotGroupTotal.DataMember = "SP_AccountBalance_Report"
        Me.PivotGroupTotal.DataSource = Me.AccountBalanceDS1
        Me.PivotGroupTotal.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.XrPivotGridField31, Me.XrPivotGridField32, Me.XrPivotGridField33, Me.XrPivotGridField34, Me.XrPivotGridField35, Me.XrPivotGridField36, Me.XrPivotGridField37, Me.XrPivotGridField38, Me.XrPivotGridField39, Me.XrPivotGridField40, Me.XrPivotTotals, Me.XrPivotGridField42})
        Me.PivotGroupTotal.LocationFloat = New DevExpress.Utils.PointFloat(22.91671!, 112.25!)
        Me.PivotGroupTotal.Name = "PivotGroupTotal"
        Me.PivotGroupTotal.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.PivotGroupTotal.OptionsPrint.PrintColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.PivotGroupTotal.OptionsPrint.PrintDataHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.PivotGroupTotal.OptionsPrint.PrintFilterHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.PivotGroupTotal.OptionsPrint.PrintHeadersOnEveryPage = True
        Me.PivotGroupTotal.OptionsView.ShowFilterHeaders = False
        Me.PivotGroupTotal.SizeF = New System.Drawing.SizeF(838.9584!, 81.24998!)
        '
        'XrPivotGridField31
        '
        Me.XrPivotGridField31.AreaIndex = 0
        Me.XrPivotGridField31.FieldName = "AccountID"
        Me.XrPivotGridField31.Name = "XrPivotGridField31"
        '
        'XrPivotGridField32
        '
        Me.XrPivotGridField32.AreaIndex = 2
        Me.XrPivotGridField32.FieldName = "CurrencyID"
        Me.XrPivotGridField32.Name = "XrPivotGridField32"
        '
        'XrPivotGridField33
        '
        Me.XrPivotGridField33.AreaIndex = 4
        Me.XrPivotGridField33.Caption = "الرقم"
        Me.XrPivotGridField33.FieldName = "AccountNo"
        Me.XrPivotGridField33.Name = "XrPivotGridField33"
        Me.XrPivotGridField33.Width = 35
        '
        'XrPivotGridField34
        '
        Me.XrPivotGridField34.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField34.AreaIndex = 1
        Me.XrPivotGridField34.Caption = "المبلغ المعادل"
        Me.XrPivotGridField34.CellFormat.FormatString = "n2"
        Me.XrPivotGridField34.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField34.FieldName = "LocalAmount"
        Me.XrPivotGridField34.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField34.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField34.Name = "XrPivotGridField34"
        Me.XrPivotGridField34.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField34.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField34.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField34.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'XrPivotGridField35
        '
        Me.XrPivotGridField35.AreaIndex = 6
        Me.XrPivotGridField35.Caption = "الحساب"
        Me.XrPivotGridField35.FieldName = "AccountName"
        Me.XrPivotGridField35.Name = "XrPivotGridField35"
        Me.XrPivotGridField35.Width = 160
        '
        'XrPivotGridField36
        '
        Me.XrPivotGridField36.AreaIndex = 5
        Me.XrPivotGridField36.FieldName = "AccountID"
        Me.XrPivotGridField36.Name = "XrPivotGridField36"
        '
        'XrPivotGridField37
        '
        Me.XrPivotGridField37.AreaIndex = 3
        Me.XrPivotGridField37.FieldName = "fund"
        Me.XrPivotGridField37.Name = "XrPivotGridField37"
        '
        'XrPivotGridField38
        '
        Me.XrPivotGridField38.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.XrPivotGridField38.AreaIndex = 0
        Me.XrPivotGridField38.Caption = "العملة"
        Me.XrPivotGridField38.FieldName = "CurrencyName"
        Me.XrPivotGridField38.Name = "XrPivotGridField38"
        '
        'XrPivotGridField39
        '
        Me.XrPivotGridField39.AreaIndex = 1
        Me.XrPivotGridField39.FieldName = "CurrencySign"
        Me.XrPivotGridField39.Name = "XrPivotGridField39"
        '
        'XrPivotGridField40
        '
        Me.XrPivotGridField40.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField40.AreaIndex = 0
        Me.XrPivotGridField40.Caption = "المبلغ"
        Me.XrPivotGridField40.CellFormat.FormatString = "n2"
        Me.XrPivotGridField40.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField40.FieldName = "Amount"
        Me.XrPivotGridField40.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField40.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField40.Name = "XrPivotGridField40"
        Me.XrPivotGridField40.Options.ShowGrandTotal = False
        Me.XrPivotGridField40.Options.ShowTotals = False
        Me.XrPivotGridField40.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField40.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField40.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField40.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'XrPivotTotals
        '
        Me.XrPivotTotals.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotTotals.AreaIndex = 1
        Me.XrPivotTotals.Caption = "اسم المجموعة"
        Me.XrPivotTotals.FieldName = "AccountGroupName"
        Me.XrPivotTotals.Name = "XrPivotTotals"
        Me.XrPivotTotals.Width = 230
        '
        'XrPivotGridField42
        '
        Me.XrPivotGridField42.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotGridField42.AreaIndex = 0
        Me.XrPivotGridField42.Caption = "الرقم"
        Me.XrPivotGridField42.FieldName = "AccountGroupSerialno"
        Me.XrPivotGridField42.Name = "XrPivotGridField42"
        Me.XrPivotGridField42.Width = 35
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel43, Me.PivotClassTotal, Me.PivotTypeTotal, Me.PivotAccountTotal, Me.PivotGroupTotal})
        Me.ReportFooter.HeightF = 406.2499!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'XrLabel43
        '
        Me.XrLabel43.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrLabel43.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel43.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 8.0!)
        Me.XrLabel43.Name = "XrLabel43"
        Me.XrLabel43.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel43.SizeF = New System.Drawing.SizeF(1133.0!, 23.0!)
        Me.XrLabel43.StylePriority.UseBackColor = False
        Me.XrLabel43.StylePriority.UseFont = False
        Me.XrLabel43.StylePriority.UseTextAlignment = False
        Me.XrLabel43.Text = "إجمالي جميع الموازنات"
        Me.XrLabel43.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'PivotClassTotal
        '
        Me.PivotClassTotal.DataAdapter = Me.SP_AccountBalance_ReportTableAdapter1
        Me.PivotClassTotal.DataMember = "SP_AccountBalance_Report"
        Me.PivotClassTotal.DataSource = Me.AccountBalanceDS1
        Me.PivotClassTotal.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.XrPivotGridField64, Me.XrPivotGridField65, Me.XrPivotGridField66, Me.XrPivotGridField67, Me.XrPivotGridField68, Me.XrPivotGridField69, Me.XrPivotGridField70, Me.XrPivotGridField71, Me.XrPivotGridField72, Me.XrPivotGridField73, Me.XrPivotGridField74, Me.XrPivotGridField75})
        Me.PivotClassTotal.LocationFloat = New DevExpress.Utils.PointFloat(22.91667!, 193.5!)
        Me.PivotClassTotal.Name = "PivotClassTotal"
        Me.PivotClassTotal.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.PivotClassTotal.OptionsPrint.PrintColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.PivotClassTotal.OptionsPrint.PrintDataHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.PivotClassTotal.OptionsPrint.PrintFilterHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.PivotClassTotal.OptionsPrint.PrintHeadersOnEveryPage = True
        Me.PivotClassTotal.OptionsView.ShowFilterHeaders = False
        Me.PivotClassTotal.SizeF = New System.Drawing.SizeF(838.9583!, 81.24997!)
        '
        'XrPivotGridField64
        '
        Me.XrPivotGridField64.AreaIndex = 4
        Me.XrPivotGridField64.FieldName = "AccountID"
        Me.XrPivotGridField64.Name = "XrPivotGridField64"
        '
        'XrPivotGridField65
        '
        Me.XrPivotGridField65.AreaIndex = 3
        Me.XrPivotGridField65.FieldName = "CurrencyID"
        Me.XrPivotGridField65.Name = "XrPivotGridField65"
        '
        'XrPivotGridField66
        '
        Me.XrPivotGridField66.AreaIndex = 6
        Me.XrPivotGridField66.Caption = "الرقم"
        Me.XrPivotGridField66.FieldName = "AccountNo"
        Me.XrPivotGridField66.Name = "XrPivotGridField66"
        Me.XrPivotGridField66.Width = 35
        '
        'XrPivotGridField67
        '
        Me.XrPivotGridField67.Appearance.GrandTotalCell.BackColor = System.Drawing.Color.Silver
        Me.XrPivotGridField67.Appearance.GrandTotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.XrPivotGridField67.Appearance.TotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrPivotGridField67.Appearance.TotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrPivotGridField67.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField67.AreaIndex = 1
        Me.XrPivotGridField67.Caption = "المبلغ المعادل"
        Me.XrPivotGridField67.CellFormat.FormatString = "n2"
        Me.XrPivotGridField67.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField67.FieldName = "LocalAmount"
        Me.XrPivotGridField67.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField67.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField67.Name = "XrPivotGridField67"
        Me.XrPivotGridField67.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField67.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField67.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField67.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'XrPivotGridField68
        '
        Me.XrPivotGridField68.AreaIndex = 5
        Me.XrPivotGridField68.Caption = "الحساب"
        Me.XrPivotGridField68.FieldName = "AccountName"
        Me.XrPivotGridField68.Name = "XrPivotGridField68"
        Me.XrPivotGridField68.Width = 160
        '
        'XrPivotGridField69
        '
        Me.XrPivotGridField69.AreaIndex = 2
        Me.XrPivotGridField69.FieldName = "AccountID"
        Me.XrPivotGridField69.Name = "XrPivotGridField69"
        '
        'XrPivotGridField70
        '
        Me.XrPivotGridField70.AreaIndex = 1
        Me.XrPivotGridField70.FieldName = "fund"
        Me.XrPivotGridField70.Name = "XrPivotGridField70"
        '
        'XrPivotGridField71
        '
        Me.XrPivotGridField71.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.XrPivotGridField71.AreaIndex = 0
        Me.XrPivotGridField71.Caption = "العملة"
        Me.XrPivotGridField71.FieldName = "CurrencyName"
        Me.XrPivotGridField71.Name = "XrPivotGridField71"
        '
        'XrPivotGridField72
        '
        Me.XrPivotGridField72.AreaIndex = 0
        Me.XrPivotGridField72.FieldName = "CurrencySign"
        Me.XrPivotGridField72.Name = "XrPivotGridField72"
        '
        'XrPivotGridField73
        '
        Me.XrPivotGridField73.Appearance.GrandTotalCell.BackColor = System.Drawing.Color.Silver
        Me.XrPivotGridField73.Appearance.GrandTotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.XrPivotGridField73.Appearance.TotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrPivotGridField73.Appearance.TotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrPivotGridField73.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField73.AreaIndex = 0
        Me.XrPivotGridField73.Caption = "المبلغ"
        Me.XrPivotGridField73.CellFormat.FormatString = "n2"
        Me.XrPivotGridField73.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField73.FieldName = "Amount"
        Me.XrPivotGridField73.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField73.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField73.Name = "XrPivotGridField73"
        Me.XrPivotGridField73.Options.ShowGrandTotal = False
        Me.XrPivotGridField73.Options.ShowTotals = False
        Me.XrPivotGridField73.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField73.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField73.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField73.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'XrPivotGridField74
        '
        Me.XrPivotGridField74.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotGridField74.AreaIndex = 1
        Me.XrPivotGridField74.Caption = "اسم التصنيف"
        Me.XrPivotGridField74.FieldName = "AccountClassName"
        Me.XrPivotGridField74.Name = "XrPivotGridField74"
        Me.XrPivotGridField74.Width = 230
        '
        'XrPivotGridField75
        '
        Me.XrPivotGridField75.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotGridField75.AreaIndex = 0
        Me.XrPivotGridField75.Caption = "الرقم"
        Me.XrPivotGridField75.FieldName = "AccountClassSerialno"
        Me.XrPivotGridField75.Name = "XrPivotGridField75"
        Me.XrPivotGridField75.Width = 35
        '
        'PivotTypeTotal
        '
        Me.PivotTypeTotal.DataAdapter = Me.SP_AccountBalance_ReportTableAdapter1
        Me.PivotTypeTotal.DataMember = "SP_AccountBalance_Report"
        Me.PivotTypeTotal.DataSource = Me.AccountBalanceDS1
        Me.PivotTypeTotal.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.XrPivotGridField52, Me.XrPivotGridField53, Me.XrPivotGridField54, Me.XrPivotGridField55, Me.XrPivotGridField56, Me.XrPivotGridField57, Me.XrPivotGridField58, Me.XrPivotGridField59, Me.XrPivotGridField60, Me.XrPivotGridField61, Me.XrPivotGridField62, Me.XrPivotGridField63})
        Me.PivotTypeTotal.LocationFloat = New DevExpress.Utils.PointFloat(22.91667!, 274.75!)
        Me.PivotTypeTotal.Name = "PivotTypeTotal"
        Me.PivotTypeTotal.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.PivotTypeTotal.OptionsPrint.PrintColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.PivotTypeTotal.OptionsPrint.PrintDataHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.PivotTypeTotal.OptionsPrint.PrintFilterHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.PivotTypeTotal.OptionsPrint.PrintHeadersOnEveryPage = True
        Me.PivotTypeTotal.OptionsView.ShowFilterHeaders = False
        Me.PivotTypeTotal.SizeF = New System.Drawing.SizeF(836.9584!, 81.24997!)
        '
        'XrPivotGridField52
        '
        Me.XrPivotGridField52.AreaIndex = 0
        Me.XrPivotGridField52.FieldName = "AccountID"
        Me.XrPivotGridField52.Name = "XrPivotGridField52"
        '
        'XrPivotGridField53
        '
        Me.XrPivotGridField53.AreaIndex = 2
        Me.XrPivotGridField53.FieldName = "CurrencyID"
        Me.XrPivotGridField53.Name = "XrPivotGridField53"
        '
        'XrPivotGridField54
        '
        Me.XrPivotGridField54.AreaIndex = 4
        Me.XrPivotGridField54.Caption = "الرقم"
        Me.XrPivotGridField54.FieldName = "AccountNo"
        Me.XrPivotGridField54.Name = "XrPivotGridField54"
        Me.XrPivotGridField54.Width = 35
        '
        'XrPivotGridField55
        '
        Me.XrPivotGridField55.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField55.AreaIndex = 0
        Me.XrPivotGridField55.Caption = "المبلغ المعادل"
        Me.XrPivotGridField55.CellFormat.FormatString = "n2"
        Me.XrPivotGridField55.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField55.FieldName = "LocalAmount"
        Me.XrPivotGridField55.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField55.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField55.Name = "XrPivotGridField55"
        Me.XrPivotGridField55.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField55.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField55.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField55.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'XrPivotGridField56
        '
        Me.XrPivotGridField56.AreaIndex = 6
        Me.XrPivotGridField56.Caption = "الحساب"
        Me.XrPivotGridField56.FieldName = "AccountName"
        Me.XrPivotGridField56.Name = "XrPivotGridField56"
        Me.XrPivotGridField56.Width = 160
        '
        'XrPivotGridField57
        '
        Me.XrPivotGridField57.AreaIndex = 5
        Me.XrPivotGridField57.FieldName = "AccountID"
        Me.XrPivotGridField57.Name = "XrPivotGridField57"
        '
        'XrPivotGridField58
        '
        Me.XrPivotGridField58.AreaIndex = 3
        Me.XrPivotGridField58.FieldName = "fund"
        Me.XrPivotGridField58.Name = "XrPivotGridField58"
        '
        'XrPivotGridField59
        '
        Me.XrPivotGridField59.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.XrPivotGridField59.AreaIndex = 0
        Me.XrPivotGridField59.Caption = "العملة"
        Me.XrPivotGridField59.FieldName = "CurrencyName"
        Me.XrPivotGridField59.Name = "XrPivotGridField59"
        '
        'XrPivotGridField60
        '
        Me.XrPivotGridField60.AreaIndex = 1
        Me.XrPivotGridField60.FieldName = "CurrencySign"
        Me.XrPivotGridField60.Name = "XrPivotGridField60"
        '
        'XrPivotGridField61
        '
        Me.XrPivotGridField61.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField61.AreaIndex = 1
        Me.XrPivotGridField61.Caption = "المبلغ"
        Me.XrPivotGridField61.CellFormat.FormatString = "n2"
        Me.XrPivotGridField61.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField61.FieldName = "Amount"
        Me.XrPivotGridField61.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField61.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField61.Name = "XrPivotGridField61"
        Me.XrPivotGridField61.Options.ShowGrandTotal = False
        Me.XrPivotGridField61.Options.ShowTotals = False
        Me.XrPivotGridField61.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField61.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField61.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField61.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'XrPivotGridField62
        '
        Me.XrPivotGridField62.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotGridField62.AreaIndex = 1
        Me.XrPivotGridField62.Caption = "نوع الحساب"
        Me.XrPivotGridField62.FieldName = "AccountTypeName"
        Me.XrPivotGridField62.Name = "XrPivotGridField62"
        Me.XrPivotGridField62.Width = 230
        '
        'XrPivotGridField63
        '
        Me.XrPivotGridField63.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotGridField63.AreaIndex = 0
        Me.XrPivotGridField63.Caption = "الرقم"
        Me.XrPivotGridField63.FieldName = "AccountTypeSerialno"
        Me.XrPivotGridField63.Name = "XrPivotGridField63"
        Me.XrPivotGridField63.Width = 35
        '
        'PivotAccountTotal
        '
        Me.PivotAccountTotal.DataAdapter = Me.SP_AccountBalance_ReportTableAdapter1
        Me.PivotAccountTotal.DataMember = "SP_AccountBalance_Report"
        Me.PivotAccountTotal.DataSource = Me.AccountBalanceDS1
        Me.PivotAccountTotal.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.XrPivotGridField41, Me.XrPivotGridField43, Me.XrPivotGridField44, Me.XrPivotGridField45, Me.XrPivotGridField46, Me.XrPivotGridField47, Me.XrPivotGridField48, Me.XrPivotGridField49, Me.XrPivotGridField50, Me.XrPivotGridField51})
        Me.PivotAccountTotal.LocationFloat = New DevExpress.Utils.PointFloat(22.91667!, 31.00001!)
        Me.PivotAccountTotal.Name = "PivotAccountTotal"
        Me.PivotAccountTotal.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.PivotAccountTotal.OptionsPrint.PrintColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.PivotAccountTotal.OptionsPrint.PrintDataHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.PivotAccountTotal.OptionsPrint.PrintFilterHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.PivotAccountTotal.OptionsPrint.PrintHeadersOnEveryPage = True
        Me.PivotAccountTotal.OptionsView.ShowFilterHeaders = False
        Me.PivotAccountTotal.SizeF = New System.Drawing.SizeF(838.9584!, 81.24998!)
        '
        'XrPivotGridField41
        '
        Me.XrPivotGridField41.AreaIndex = 4
        Me.XrPivotGridField41.FieldName = "AccountID"
        Me.XrPivotGridField41.Name = "XrPivotGridField41"
        '
        'XrPivotGridField43
        '
        Me.XrPivotGridField43.AreaIndex = 3
        Me.XrPivotGridField43.FieldName = "CurrencyID"
        Me.XrPivotGridField43.Name = "XrPivotGridField43"
        '
        'XrPivotGridField44
        '
        Me.XrPivotGridField44.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotGridField44.AreaIndex = 0
        Me.XrPivotGridField44.Caption = "الرقم"
        Me.XrPivotGridField44.FieldName = "AccountNo"
        Me.XrPivotGridField44.Name = "XrPivotGridField44"
        Me.XrPivotGridField44.Width = 35
        '
        'XrPivotGridField45
        '
        Me.XrPivotGridField45.Appearance.GrandTotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrPivotGridField45.Appearance.GrandTotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.XrPivotGridField45.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField45.AreaIndex = 1
        Me.XrPivotGridField45.Caption = "المبلغ المعادل"
        Me.XrPivotGridField45.CellFormat.FormatString = "n2"
        Me.XrPivotGridField45.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField45.FieldName = "LocalAmount"
        Me.XrPivotGridField45.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField45.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField45.Name = "XrPivotGridField45"
        Me.XrPivotGridField45.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField45.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField45.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField45.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'XrPivotGridField46
        '
        Me.XrPivotGridField46.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotGridField46.AreaIndex = 1
        Me.XrPivotGridField46.Caption = "الحساب"
        Me.XrPivotGridField46.FieldName = "AccountName"
        Me.XrPivotGridField46.Name = "XrPivotGridField46"
        Me.XrPivotGridField46.Width = 230
        '
        'XrPivotGridField47
        '
        Me.XrPivotGridField47.AreaIndex = 2
        Me.XrPivotGridField47.FieldName = "AccountID"
        Me.XrPivotGridField47.Name = "XrPivotGridField47"
        '
        'XrPivotGridField48
        '
        Me.XrPivotGridField48.AreaIndex = 1
        Me.XrPivotGridField48.FieldName = "fund"
        Me.XrPivotGridField48.Name = "XrPivotGridField48"
        '
        'XrPivotGridField49
        '
        Me.XrPivotGridField49.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.XrPivotGridField49.AreaIndex = 0
        Me.XrPivotGridField49.Caption = "العملة"
        Me.XrPivotGridField49.FieldName = "CurrencyName"
        Me.XrPivotGridField49.Name = "XrPivotGridField49"
        '
        'XrPivotGridField50
        '
        Me.XrPivotGridField50.AreaIndex = 0
        Me.XrPivotGridField50.FieldName = "CurrencySign"
        Me.XrPivotGridField50.Name = "XrPivotGridField50"
        '
        'XrPivotGridField51
        '
        Me.XrPivotGridField51.Appearance.GrandTotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrPivotGridField51.Appearance.GrandTotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.XrPivotGridField51.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField51.AreaIndex = 0
        Me.XrPivotGridField51.Caption = "المبلغ"
        Me.XrPivotGridField51.CellFormat.FormatString = "n2"
        Me.XrPivotGridField51.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField51.FieldName = "Amount"
        Me.XrPivotGridField51.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField51.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField51.Name = "XrPivotGridField51"
        Me.XrPivotGridField51.Options.ShowGrandTotal = False
        Me.XrPivotGridField51.Options.ShowTotals = False
        Me.XrPivotGridField51.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField51.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField51.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField51.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'AccountBalance
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.GHAccount, Me.PageFooter, Me.ReportHeader, Me.GHAccGroup, Me.GHAccClass, Me.GHAccType, Me.GroupHeader1, Me.GroupFooter1, Me.ReportFooter})
        Me.DataAdapter = Me.SP_AccountBalance_ReportTableAdapter1
        Me.DataMember = "SP_AccountBalance_Report"
        Me.DataSource = Me.AccountBalanceDS1
        Me.FormattingRuleSheet.AddRange(New DevExpress.XtraReports.UI.FormattingRule() {Me.FormattingRule1})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(21, 145, 0, 0)
        Me.PageHeight = 827
        Me.PageWidth = 1299
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4Plus
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.ToDate, Me.Level, Me.Account, Me.AccountTypeFrom, Me.AccountTypeTo, Me.AccountClassificationFrom, Me.AccountClassificationTo, Me.AccountGroupFrom, Me.AccountGroupTo, Me.FundFrom, Me.FundTo, Me.ActivityFrom, Me.ActivityTo, Me.CostCenterFrom, Me.CostCenterTo, Me.SectorFrom, Me.SectorTo, Me.ProjectFrom, Me.ProjectTo, Me.FundSourceFrom, Me.FundSourceTo, Me.ShowAllAccounts, Me.ShowZeroBalance, Me.ShowLocalAmounts, Me.GroupFunds, Me.BreakPages})
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.ScriptsSource = vbCrLf & vbCrLf
        Me.Version = "13.2"
        CType(Me.AccountBalanceDS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class
