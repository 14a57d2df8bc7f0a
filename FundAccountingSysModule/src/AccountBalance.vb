' Declares the fields of the AccountBalance report, a subclass of XtraReport. It holds text
' labels, report parameters, group header bands, three pivot grids with their fields, typed table
' adapters, and a set of private XPO and report variables. The parameters come in From/To pairs
' for account type, classification and group, plus a single Level parameter, and labels with
' matching names sit beside them. Every field is Nothing until it is assigned. Because the
' controls are WithEvents, any Handles clause on one attaches when the field is set and detaches
' when it is replaced.
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraReports.UI
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.ReportsV2
Imports DevExpress.XtraGrid
Imports DevExpress.ExpressApp.Win
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Xpo.DB
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Generators

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AccountBalance
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the Report Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Designer labels. WithEvents fields are bound by name, so renaming one breaks every Handles
    ''' clause and designer reference that uses it.
    ''' </summary>
    Friend WithEvents XrLabel29 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel30 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel31 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel18 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel19 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel22 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel23 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel24 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel25 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel32 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel33 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel34 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel35 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel36 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel37 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' These labels are named after the From parameters declared below. Only their names tie them
    ''' to AccountGroupFrom, AccountClassificationFrom and AccountTypeFrom.
    ''' </summary>
    Friend WithEvents AccountGroupFromLabel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel47 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel48 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents AccountClassificationFromLabel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel44 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel45 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents AccountTypeFromLabel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel41 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel42 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel38 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel39 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' XtraReports parameters. Each From here has a To counterpart declared further down, which
    ''' makes three ranges: type, classification and group.
    ''' </summary>
    Friend WithEvents AccountTypeFrom As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents AccountClassificationFrom As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents AccountGroupFrom As DevExpress.XtraReports.Parameters.Parameter
    ''' <summary>
    ''' Table adapters from the AccountBalanceDS typed dataset, named after the three parameter
    ''' kinds. The leading underscore is part of both the field name and the adapter's type name, so
    ''' it has to stay in both.
    ''' </summary>
    Friend WithEvents AccountTypeParameterTableAdapter1 As FundAccountingSys.[Module].AccountBalanceDSTableAdapters.AccountTypeParameterTableAdapter
    Friend WithEvents AccountClassificationParameterTableAdapter1 As FundAccountingSys.[Module].AccountBalanceDSTableAdapters.AccountClassificationParameterTableAdapter
    Friend WithEvents _AccountGroupParameterTableAdapter1 As FundAccountingSys.[Module].AccountBalanceDSTableAdapters._AccountGroupParameterTableAdapter
    ''' <summary>
    ''' The upper ends of the ranges opened by the From parameters above. Code that reads one end of
    ''' a pair should read the other as well.
    ''' </summary>
    Friend WithEvents AccountTypeTo As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents AccountClassificationTo As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents AccountGroupTo As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents XrLabel40 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel50 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel51 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents AccountTypeToLabel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents AccountClassificationToLabel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents AccountGroupToLabel As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' Stands alone rather than as part of a From/To pair.
    ''' </summary>
    Friend WithEvents Level As DevExpress.XtraReports.Parameters.Parameter
    ''' <summary>
    ''' Three group header bands. In an XtraReport, group headers nest by their Level property, and
    ''' each one repeats once per distinct value of its group fields.
    ''' </summary>
    Friend WithEvents GHAccGroup As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GHAccClass As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GHAccType As DevExpress.XtraReports.UI.GroupHeaderBand
    ''' <summary>
    ''' The first of three pivot grids. A field appears in a grid only after it is added to that
    ''' grid's Fields collection, so the field numbering here does not show which grid holds which
    ''' field.
    ''' </summary>
    Friend WithEvents XrPivotGrid3 As DevExpress.XtraReports.UI.XRPivotGrid
    Friend WithEvents XrPivotGridField1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField2 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField3 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField4 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField5 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField6 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField7 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField8 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField9 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField10 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGrid4 As DevExpress.XtraReports.UI.XRPivotGrid
    Friend WithEvents XrPivotGridField11 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField12 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField13 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField14 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField15 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField16 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField17 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField18 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField19 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField20 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    ''' <summary>
    ''' The fields declared after this grid skip from 24 to 47, so the numbers are designer names
    ''' and not a count.
    ''' </summary>
    Friend WithEvents XrPivotGrid5 As DevExpress.XtraReports.UI.XRPivotGrid
    Friend WithEvents XrPivotGridField21 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField22 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField23 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField24 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField47 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField48 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField49 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField50 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField51 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    ''' <summary>
    ''' The last designer control declared before the class-level variables.
    ''' </summary>
    Friend WithEvents XrLabel43 As DevExpress.XtraReports.UI.XRLabel

#Region "Global Variables "

    ''' <summary>
    ''' At class level, Dim makes these Private instance fields. Each report instance gets its own
    ''' copies, and they hold Nothing, or 0 for fundNo, until assigned.
    ''' </summary>
    Dim Reports As ICollection
    ''' <summary>
    ''' XPO class metadata descriptors. Together with the criteria, sort and patcher fields below,
    ''' they form the pieces XPO uses to describe a filtered, sorted query over persistent objects.
    ''' </summary>
    Dim productClass As XPClassInfo
    Dim UsersClass As XPClassInfo
    Dim criteria As CriteriaOperator
    ''' <summary>
    ''' Two separate sort collections, so two queries can be ordered independently.
    ''' </summary>
    Dim sortProps As SortingCollection
    Dim sortPropsusers As SortingCollection
    Dim patcher As CollectionCriteriaPatcher
    Dim products As ICollection
    ''' <summary>
    ''' An XAF object space and an XPO unit of work. A UnitOfWork keeps its object changes pending
    ''' until CommitChanges is called.
    ''' </summary>
    Dim objectSpace As XPObjectSpace
    Dim uow As UnitOfWork
    ''' <summary>
    ''' A report reference held apart from Me, the current report instance.
    ''' </summary>
    Dim report As XtraReport
    ''' <summary>
    ''' Starts at 0 until assigned, so any lookup that depends on it before assignment runs with 0.
    ''' </summary>
    Dim fundNo As Integer

#End Region

End Class
