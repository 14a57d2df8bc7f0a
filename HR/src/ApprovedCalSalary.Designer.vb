<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApprovedCalSalary
    Inherits DevExpress.ExpressApp.ViewController
    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the component designer
    'It can be modified using the component designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ChoiceActionItem1 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem
        Dim ChoiceActionItem2 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem
        Me.ApproveLastCalculation = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CreateSalaryVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.ApproveCalculateVacations = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CancelCalculatedSalary = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.ApprovedBankVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CancelBankVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CreateVariablesReport = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CreateAutoSalaryObligation = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.ReportOfTotalSalary = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.ShowReport = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.ExportXML = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.updateNotes = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'ApproveLastCalculation
        '
        Me.ApproveLastCalculation.Caption = "Approve Last Calculation"
        Me.ApproveLastCalculation.Category = "View"
        Me.ApproveLastCalculation.ConfirmationMessage = "Are you sure! you want to approve the last salary calculatio ?"
        Me.ApproveLastCalculation.Id = "ApproveLastCalculation"
        Me.ApproveLastCalculation.ImageName = "Action_Grant"
        Me.ApproveLastCalculation.Shortcut = Nothing
        Me.ApproveLastCalculation.Tag = Nothing
        Me.ApproveLastCalculation.TargetObjectsCriteria = "Approved = False"
        Me.ApproveLastCalculation.TargetObjectType = GetType(HR.EmployeeSalaryH)
        Me.ApproveLastCalculation.TargetViewId = "CalculateSalary_EmployeeSalaryHeader_ListView"
        Me.ApproveLastCalculation.ToolTip = Nothing
        Me.ApproveLastCalculation.TypeOfView = GetType(DevExpress.ExpressApp.View)
        '
        'CreateSalaryVoucher
        '
        Me.CreateSalaryVoucher.Caption = "Create Salary Voucher"
        Me.CreateSalaryVoucher.Category = "non"
        Me.CreateSalaryVoucher.ConfirmationMessage = Nothing
        Me.CreateSalaryVoucher.Id = "CreateSalaryVoucher"
        Me.CreateSalaryVoucher.ImageName = "Action_Grant_set"
        Me.CreateSalaryVoucher.Shortcut = Nothing
        Me.CreateSalaryVoucher.Tag = Nothing
        Me.CreateSalaryVoucher.TargetObjectsCriteria = Nothing
        Me.CreateSalaryVoucher.TargetObjectType = GetType(HR.EmployeeSalaryH)
        Me.CreateSalaryVoucher.TargetViewId = Nothing
        Me.CreateSalaryVoucher.ToolTip = Nothing
        Me.CreateSalaryVoucher.TypeOfView = GetType(DevExpress.ExpressApp.View)
        '
        'ApproveCalculateVacations
        '
        Me.ApproveCalculateVacations.Caption = "Approve Calculate Vacations"
        Me.ApproveCalculateVacations.Category = "View"
        Me.ApproveCalculateVacations.ConfirmationMessage = Nothing
        Me.ApproveCalculateVacations.Id = "ApproveCalculateVacations"
        Me.ApproveCalculateVacations.ImageName = "Action_Grant"
        Me.ApproveCalculateVacations.Shortcut = Nothing
        Me.ApproveCalculateVacations.Tag = Nothing
        Me.ApproveCalculateVacations.TargetObjectsCriteria = Nothing
        Me.ApproveCalculateVacations.TargetObjectType = GetType(HR.CalculateVacations)
        Me.ApproveCalculateVacations.TargetViewId = Nothing
        Me.ApproveCalculateVacations.ToolTip = Nothing
        Me.ApproveCalculateVacations.TypeOfView = Nothing
        '
        'CancelCalculatedSalary
        '
        Me.CancelCalculatedSalary.Caption = "Cancel Calculated Salary"
        Me.CancelCalculatedSalary.Category = "View"
        Me.CancelCalculatedSalary.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.CancelCalculatedSalary.Id = "CancelCalculatedSalary"
        Me.CancelCalculatedSalary.ImageName = "Action_Delete"
        Me.CancelCalculatedSalary.Shortcut = Nothing
        Me.CancelCalculatedSalary.Tag = Nothing
        Me.CancelCalculatedSalary.TargetObjectsCriteria = "Approved = False"
        Me.CancelCalculatedSalary.TargetObjectType = GetType(HR.EmployeeSalaryH)
        Me.CancelCalculatedSalary.TargetViewId = "CalculateSalary_EmployeeSalaryHeader_ListView"
        Me.CancelCalculatedSalary.ToolTip = Nothing
        Me.CancelCalculatedSalary.TypeOfView = Nothing
        '
        'ApprovedBankVoucher
        '
        Me.ApprovedBankVoucher.Caption = "Approved Bank Voucher"
        Me.ApprovedBankVoucher.Category = "ApprovedBankVoucher"
        Me.ApprovedBankVoucher.ConfirmationMessage = "Are you sure?"
        Me.ApprovedBankVoucher.Id = "ApprovedBankVoucher"
        Me.ApprovedBankVoucher.ImageName = "Action_Grant"
        Me.ApprovedBankVoucher.Shortcut = Nothing
        Me.ApprovedBankVoucher.Tag = Nothing
        Me.ApprovedBankVoucher.TargetObjectsCriteria = "Status = 0 And SalaryHeaderApprovedStatus = 1"
        Me.ApprovedBankVoucher.TargetObjectType = GetType(HR.Voucher)
        Me.ApprovedBankVoucher.TargetViewId = Nothing
        Me.ApprovedBankVoucher.ToolTip = Nothing
        Me.ApprovedBankVoucher.TypeOfView = Nothing
        '
        'CancelBankVoucher
        '
        Me.CancelBankVoucher.Caption = "Cancel Bank Voucher"
        Me.CancelBankVoucher.Category = "CancelBankVoucher"
        Me.CancelBankVoucher.ConfirmationMessage = "Are you sure?"
        Me.CancelBankVoucher.Id = "CancelBankVoucher"
        Me.CancelBankVoucher.ImageName = "Action_Delete"
        Me.CancelBankVoucher.Shortcut = Nothing
        Me.CancelBankVoucher.Tag = Nothing
        Me.CancelBankVoucher.TargetObjectsCriteria = "Status = 0"
        Me.CancelBankVoucher.TargetObjectType = GetType(HR.Voucher)
        Me.CancelBankVoucher.TargetViewId = Nothing
        Me.CancelBankVoucher.ToolTip = Nothing
        Me.CancelBankVoucher.TypeOfView = Nothing
        '
        'CreateVariablesReport
        '
        Me.CreateVariablesReport.Caption = "Create Variables Report"
        Me.CreateVariablesReport.Category = "View"
        Me.CreateVariablesReport.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.CreateVariablesReport.Id = "CreateVariablesReport"
        Me.CreateVariablesReport.ImageName = "BO_PivotChart"
        Me.CreateVariablesReport.Shortcut = Nothing
        Me.CreateVariablesReport.Tag = Nothing
        Me.CreateVariablesReport.TargetObjectsCriteria = "HasMonthlyVariables = 0"
        Me.CreateVariablesReport.TargetObjectType = GetType(HR.EmployeeSalaryH)
        Me.CreateVariablesReport.TargetViewId = Nothing
        Me.CreateVariablesReport.TargetViewType = DevExpress.ExpressApp.ViewType.ListView
        Me.CreateVariablesReport.ToolTip = Nothing
        Me.CreateVariablesReport.TypeOfView = GetType(DevExpress.ExpressApp.ListView)
        '
        'CreateAutoSalaryObligation
        '
        Me.CreateAutoSalaryObligation.Caption = "Create Auto Salary Obligation"
        Me.CreateAutoSalaryObligation.Category = "View"
        Me.CreateAutoSalaryObligation.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.CreateAutoSalaryObligation.Id = "CreateAutoSalaryObligation"
        Me.CreateAutoSalaryObligation.ImageName = "Action_Grant_set"
        Me.CreateAutoSalaryObligation.Shortcut = Nothing
        Me.CreateAutoSalaryObligation.Tag = Nothing
        Me.CreateAutoSalaryObligation.TargetObjectsCriteria = "Approved = True And ObligationCreated =False "
        Me.CreateAutoSalaryObligation.TargetObjectType = GetType(HR.EmployeeSalaryH)
        Me.CreateAutoSalaryObligation.TargetViewId = Nothing
        Me.CreateAutoSalaryObligation.ToolTip = Nothing
        Me.CreateAutoSalaryObligation.TypeOfView = Nothing
        '
        'ReportOfTotalSalary
        '
        Me.ReportOfTotalSalary.Caption = "Report Of Total Salary"
        Me.ReportOfTotalSalary.Category = "View"
        Me.ReportOfTotalSalary.ConfirmationMessage = Nothing
        Me.ReportOfTotalSalary.Id = "ReportOfTotalSalary"
        Me.ReportOfTotalSalary.ImageName = "Navigation_Item_Report"
        Me.ReportOfTotalSalary.Shortcut = Nothing
        Me.ReportOfTotalSalary.Tag = Nothing
        Me.ReportOfTotalSalary.TargetObjectsCriteria = Nothing
        Me.ReportOfTotalSalary.TargetObjectType = GetType(HR.EmployeeSalaryH)
        Me.ReportOfTotalSalary.TargetViewId = Nothing
        Me.ReportOfTotalSalary.ToolTip = Nothing
        Me.ReportOfTotalSalary.TypeOfView = Nothing
        '
        'ShowReport
        '
        Me.ShowReport.Caption = "Show Report"
        Me.ShowReport.Category = "View"
        Me.ShowReport.ConfirmationMessage = Nothing
        Me.ShowReport.Id = "ShowReport"
        Me.ShowReport.ImageName = "Navigation_Item_Report"
        ChoiceActionItem1.Caption = "قسيمة راتب الموظف"
        ChoiceActionItem1.Data = "1"
        ChoiceActionItem1.ImageName = Nothing
        ChoiceActionItem1.Shortcut = Nothing
        ChoiceActionItem1.ToolTip = Nothing
        ChoiceActionItem2.Caption = "كشف داوم الموظف"
        ChoiceActionItem2.Data = "2"
        ChoiceActionItem2.ImageName = Nothing
        ChoiceActionItem2.Shortcut = Nothing
        ChoiceActionItem2.ToolTip = Nothing
        Me.ShowReport.Items.Add(ChoiceActionItem1)
        Me.ShowReport.Items.Add(ChoiceActionItem2)
        Me.ShowReport.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.ShowReport.SelectionDependencyType = DevExpress.ExpressApp.Actions.SelectionDependencyType.RequireSingleObject
        Me.ShowReport.Shortcut = Nothing
        Me.ShowReport.Tag = Nothing
        Me.ShowReport.TargetObjectsCriteria = Nothing
        Me.ShowReport.TargetObjectType = GetType(HR.HrEmployee)
        Me.ShowReport.TargetViewId = "HrEmployee_ListView_1"
        Me.ShowReport.ToolTip = Nothing
        Me.ShowReport.TypeOfView = Nothing
        '
        'ExportXML
        '
        Me.ExportXML.Caption = "Export XML"
        Me.ExportXML.Category = "View"
        Me.ExportXML.ConfirmationMessage = "سيتم تصدير الملف ضمن ملفات البرنامج، هل انت متاكد؟"
        Me.ExportXML.Id = "ExportXML"
        Me.ExportXML.ImageName = "Action_Export_ToXML"
        Me.ExportXML.Shortcut = Nothing
        Me.ExportXML.Tag = Nothing
        Me.ExportXML.TargetObjectsCriteria = "Approved = True"
        Me.ExportXML.TargetObjectType = GetType(HR.EmployeeSalaryH)
        Me.ExportXML.TargetViewId = Nothing
        Me.ExportXML.ToolTip = Nothing
        Me.ExportXML.TypeOfView = Nothing
        '
        'updateNotes
        '
        Me.updateNotes.Caption = "update Notes"
        Me.updateNotes.Category = "updateNotes"
        Me.updateNotes.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.updateNotes.Id = "updateNotes"
        Me.updateNotes.ImageName = Nothing
        Me.updateNotes.Shortcut = Nothing
        Me.updateNotes.Tag = Nothing
        Me.updateNotes.TargetObjectsCriteria = "Approved = False"
        Me.updateNotes.TargetObjectType = GetType(HR.EmployeeSalaryH)
        Me.updateNotes.TargetViewId = Nothing
        Me.updateNotes.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.updateNotes.ToolTip = Nothing
        Me.updateNotes.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub
    Friend WithEvents ApproveLastCalculation As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents CreateSalaryVoucher As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents ApproveCalculateVacations As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents CancelCalculatedSalary As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents ApprovedBankVoucher As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents CancelBankVoucher As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents CreateVariablesReport As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents CreateAutoSalaryObligation As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents ReportOfTotalSalary As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents ShowReport As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents ExportXML As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents updateNotes As DevExpress.ExpressApp.Actions.SimpleAction
End Class
