Partial Class HrReportsView
    Inherits DevExpress.ExpressApp.ViewController
    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChoiceActionItem18 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem19 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem20 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem21 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem22 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem23 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem24 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem25 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem26 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem27 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem28 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem29 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem30 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem31 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem32 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem33 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem34 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem35 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem36 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem37 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem38 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem39 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem40 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem41 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem42 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem43 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem44 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem45 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem46 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem47 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem48 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem49 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem50 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem51 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem52 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem53 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem54 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem55 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem56 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem57 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem58 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem59 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem60 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem61 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem62 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem63 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem64 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem65 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem66 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem67 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem68 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem69 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem70 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem71 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem72 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem73 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem74 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem75 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem76 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem77 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem78 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem79 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem80 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem81 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem82 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem83 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem84 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem85 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem86 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem87 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem88 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem89 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem90 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem91 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem92 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem93 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem94 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem95 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem96 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem97 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem98 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem99 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem100 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem101 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem102 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem103 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem104 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem105 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem106 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem107 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem108 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem109 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem110 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem111 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem112 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem113 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem114 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem115 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem116 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem117 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem118 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem119 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem120 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem121 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem122 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem123 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem124 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem125 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem126 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem127 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem128 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem129 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem130 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem131 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem132 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem133 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem134 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem135 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem136 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem137 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem138 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem139 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem140 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem141 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem142 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem143 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem144 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem145 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem146 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem147 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem148 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem149 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem150 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem151 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem152 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem153 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem154 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem155 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem156 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem157 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Me.AbsenceReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.LossTimeReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.OverTimeReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.BonusesAndDeductionReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.VacationReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.VacationReports2 = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.SalaryReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.EndOfServiceReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.RetirementReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.EmployeesReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.ProductivityReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.SalaryTransferReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.SavingFundReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.AllowanceReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.EmployeePlanReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.LeaveReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.HrReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.EmployeesReports1 = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.EmployeesReports2 = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.LoansReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.TimesEmployeeAttendanceReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        '
        'AbsenceReports
        '
        Me.AbsenceReports.Caption = "Absence Reports"
        Me.AbsenceReports.ConfirmationMessage = Nothing
        Me.AbsenceReports.Id = "AbsenceReports"
        Me.AbsenceReports.ImageName = "Navigation_Item_Report"
        ChoiceActionItem18.Caption = "كشف أيام الغياب"
        ChoiceActionItem18.Data = "5"
        ChoiceActionItem18.ImageName = Nothing
        ChoiceActionItem18.Shortcut = Nothing
        ChoiceActionItem18.ToolTip = Nothing
        Me.AbsenceReports.Items.Add(ChoiceActionItem18)
        Me.AbsenceReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.AbsenceReports.Shortcut = Nothing
        Me.AbsenceReports.Tag = Nothing
        Me.AbsenceReports.TargetObjectsCriteria = Nothing
        Me.AbsenceReports.TargetViewId = "ManageAbsenceDays_TimesEmployeeTable_ListView"
        Me.AbsenceReports.ToolTip = Nothing
        Me.AbsenceReports.TypeOfView = Nothing
        '
        'LossTimeReports
        '
        Me.LossTimeReports.Caption = "Loss Time Reports"
        Me.LossTimeReports.ConfirmationMessage = Nothing
        Me.LossTimeReports.Id = "LossTimeReports"
        Me.LossTimeReports.ImageName = "Navigation_Item_Report"
        ChoiceActionItem19.Caption = "كشف نقص العمل"
        ChoiceActionItem19.Data = "6"
        ChoiceActionItem19.ImageName = Nothing
        ChoiceActionItem19.Shortcut = Nothing
        ChoiceActionItem19.ToolTip = Nothing
        Me.LossTimeReports.Items.Add(ChoiceActionItem19)
        Me.LossTimeReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.LossTimeReports.Shortcut = Nothing
        Me.LossTimeReports.Tag = Nothing
        Me.LossTimeReports.TargetObjectsCriteria = Nothing
        Me.LossTimeReports.TargetViewId = "ManageLossTime_TimesEmployeeTable_ListView"
        Me.LossTimeReports.ToolTip = Nothing
        Me.LossTimeReports.TypeOfView = Nothing
        '
        'OverTimeReports
        '
        Me.OverTimeReports.Caption = "Over Time Reports"
        Me.OverTimeReports.ConfirmationMessage = Nothing
        Me.OverTimeReports.Id = "OverTimeReports"
        Me.OverTimeReports.ImageName = "Navigation_Item_Report"
        ChoiceActionItem20.Caption = "كشف الأعمال الاضافية"
        ChoiceActionItem20.Data = "7"
        ChoiceActionItem20.ImageName = Nothing
        ChoiceActionItem20.Shortcut = Nothing
        ChoiceActionItem20.ToolTip = Nothing
        Me.OverTimeReports.Items.Add(ChoiceActionItem20)
        Me.OverTimeReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.OverTimeReports.Shortcut = Nothing
        Me.OverTimeReports.Tag = Nothing
        Me.OverTimeReports.TargetObjectsCriteria = Nothing
        Me.OverTimeReports.TargetViewId = "ManageOverTime_TimesEmployeeTable_ListView"
        Me.OverTimeReports.ToolTip = Nothing
        Me.OverTimeReports.TypeOfView = Nothing
        '
        'BonusesAndDeductionReports
        '
        Me.BonusesAndDeductionReports.Caption = "Bonuses And Deduction Reports"
        Me.BonusesAndDeductionReports.ConfirmationMessage = Nothing
        Me.BonusesAndDeductionReports.Id = "BonusesAndDeductionReports"
        Me.BonusesAndDeductionReports.ImageName = "Navigation_Item_Report"
        ChoiceActionItem21.Caption = "كشف الحسومات والاضافات حسب النوع"
        ChoiceActionItem21.Data = "13"
        ChoiceActionItem21.ImageName = Nothing
        ChoiceActionItem21.Shortcut = Nothing
        ChoiceActionItem21.ToolTip = Nothing
        ChoiceActionItem22.Caption = "كشف الحسومات والاضافات حسب النوع خلال شهر"
        ChoiceActionItem22.Data = "14"
        ChoiceActionItem22.ImageName = Nothing
        ChoiceActionItem22.Shortcut = Nothing
        ChoiceActionItem22.ToolTip = Nothing
        ChoiceActionItem23.Caption = "إجمالي الحسميات"
        ChoiceActionItem23.Data = "16"
        ChoiceActionItem23.ImageName = Nothing
        ChoiceActionItem23.Shortcut = Nothing
        ChoiceActionItem23.ToolTip = Nothing
        ChoiceActionItem24.Caption = "تفاصيل إقتطاعات الموظف حسب المقاطع"
        ChoiceActionItem24.Data = "17"
        ChoiceActionItem24.ImageName = Nothing
        ChoiceActionItem24.Shortcut = Nothing
        ChoiceActionItem24.ToolTip = Nothing
        ChoiceActionItem25.Caption = "كشف الحسومات والإضافات خلال شهر"
        ChoiceActionItem25.Data = "18"
        ChoiceActionItem25.ImageName = Nothing
        ChoiceActionItem25.Shortcut = Nothing
        ChoiceActionItem25.ToolTip = Nothing
        ChoiceActionItem26.Caption = "نموذج سلفة"
        ChoiceActionItem26.Data = "62"
        ChoiceActionItem26.ImageName = Nothing
        ChoiceActionItem26.Shortcut = Nothing
        ChoiceActionItem26.ToolTip = Nothing
        Me.BonusesAndDeductionReports.Items.Add(ChoiceActionItem21)
        Me.BonusesAndDeductionReports.Items.Add(ChoiceActionItem22)
        Me.BonusesAndDeductionReports.Items.Add(ChoiceActionItem23)
        Me.BonusesAndDeductionReports.Items.Add(ChoiceActionItem24)
        Me.BonusesAndDeductionReports.Items.Add(ChoiceActionItem25)
        Me.BonusesAndDeductionReports.Items.Add(ChoiceActionItem26)
        Me.BonusesAndDeductionReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.BonusesAndDeductionReports.Shortcut = Nothing
        Me.BonusesAndDeductionReports.Tag = Nothing
        Me.BonusesAndDeductionReports.TargetObjectsCriteria = Nothing
        Me.BonusesAndDeductionReports.TargetViewId = "HrEmployee_ListView_ForEmpBonusDeduct"
        Me.BonusesAndDeductionReports.ToolTip = Nothing
        Me.BonusesAndDeductionReports.TypeOfView = Nothing
        '
        'VacationReports
        '
        Me.VacationReports.Caption = "Vacation Reports"
        Me.VacationReports.ConfirmationMessage = Nothing
        Me.VacationReports.Id = "VacationReports"
        Me.VacationReports.ImageName = "Navigation_Item_Report"
        ChoiceActionItem27.Caption = "رصيد إجازات الموظف"
        ChoiceActionItem27.Data = "19"
        ChoiceActionItem27.ImageName = Nothing
        ChoiceActionItem27.Shortcut = Nothing
        ChoiceActionItem27.ToolTip = Nothing
        ChoiceActionItem28.Caption = "إجازات الموظفين خلال فترة"
        ChoiceActionItem28.Data = "20"
        ChoiceActionItem28.ImageName = Nothing
        ChoiceActionItem28.Shortcut = Nothing
        ChoiceActionItem28.ToolTip = Nothing
        ChoiceActionItem29.Caption = "كشف إجازات الموظف"
        ChoiceActionItem29.Data = "21"
        ChoiceActionItem29.ImageName = Nothing
        ChoiceActionItem29.Shortcut = Nothing
        ChoiceActionItem29.ToolTip = Nothing
        ChoiceActionItem30.Caption = "رصيد اجازات الموظف حسب النوع"
        ChoiceActionItem30.Data = "86"
        ChoiceActionItem30.ImageName = Nothing
        ChoiceActionItem30.Shortcut = Nothing
        ChoiceActionItem30.ToolTip = Nothing
        ChoiceActionItem31.Caption = "التأثيرات على الإجازات"
        ChoiceActionItem31.Data = "4"
        ChoiceActionItem31.ImageName = Nothing
        ChoiceActionItem31.Shortcut = Nothing
        ChoiceActionItem31.ToolTip = Nothing
        Me.VacationReports.Items.Add(ChoiceActionItem27)
        Me.VacationReports.Items.Add(ChoiceActionItem28)
        Me.VacationReports.Items.Add(ChoiceActionItem29)
        Me.VacationReports.Items.Add(ChoiceActionItem30)
        Me.VacationReports.Items.Add(ChoiceActionItem31)
        Me.VacationReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.VacationReports.Shortcut = Nothing
        Me.VacationReports.Tag = Nothing
        Me.VacationReports.TargetObjectsCriteria = Nothing
        Me.VacationReports.TargetViewId = "EmployeeVacationBalance_HrEmployee_ListView"
        Me.VacationReports.ToolTip = Nothing
        Me.VacationReports.TypeOfView = Nothing
        '
        'VacationReports2
        '
        Me.VacationReports2.Caption = "Vacation Reports 2"
        Me.VacationReports2.ConfirmationMessage = Nothing
        Me.VacationReports2.Id = "VacationReports2"
        Me.VacationReports2.ImageName = "Navigation_Item_Report"
        ChoiceActionItem32.Caption = "نموذج إجازة"
        ChoiceActionItem32.Data = "23"
        ChoiceActionItem32.ImageName = Nothing
        ChoiceActionItem32.Shortcut = Nothing
        ChoiceActionItem32.ToolTip = Nothing
        Me.VacationReports2.Items.Add(ChoiceActionItem32)
        Me.VacationReports2.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.VacationReports2.Shortcut = Nothing
        Me.VacationReports2.Tag = Nothing
        Me.VacationReports2.TargetObjectsCriteria = Nothing
        Me.VacationReports2.TargetViewId = "Vacations_HrEmployee_ForHR_ListView"
        Me.VacationReports2.ToolTip = Nothing
        Me.VacationReports2.TypeOfView = Nothing
        '
        'SalaryReports
        '
        Me.SalaryReports.Caption = "Salary Reports"
        Me.SalaryReports.ConfirmationMessage = Nothing
        Me.SalaryReports.Id = "SalaryReports"
        Me.SalaryReports.ImageName = "Navigation_Item_Report"
        ChoiceActionItem33.Caption = "قسيمة راتب موظف"
        ChoiceActionItem33.Data = "35"
        ChoiceActionItem33.ImageName = Nothing
        ChoiceActionItem33.Shortcut = Nothing
        ChoiceActionItem33.ToolTip = Nothing
        ChoiceActionItem34.Caption = "قسيمة الراتب للموظفين حسب القسم"
        ChoiceActionItem34.Data = "36"
        ChoiceActionItem34.ImageName = Nothing
        ChoiceActionItem34.Shortcut = Nothing
        ChoiceActionItem34.ToolTip = Nothing
        ChoiceActionItem35.Caption = "قسيمة راتب الموظفين ,حسب الدائرة"
        ChoiceActionItem35.Data = "33"
        ChoiceActionItem35.ImageName = Nothing
        ChoiceActionItem35.Shortcut = Nothing
        ChoiceActionItem35.ToolTip = Nothing
        ChoiceActionItem36.Caption = "كشف تفصيلي لرواتب الموظفين"
        ChoiceActionItem36.Data = "32"
        ChoiceActionItem36.ImageName = Nothing
        ChoiceActionItem36.Shortcut = Nothing
        ChoiceActionItem36.ToolTip = Nothing
        ChoiceActionItem37.Caption = "تفاصيل إجمالي الرواتب حسب المقاطع"
        ChoiceActionItem37.Data = "37"
        ChoiceActionItem37.ImageName = Nothing
        ChoiceActionItem37.Shortcut = Nothing
        ChoiceActionItem37.ToolTip = Nothing
        ChoiceActionItem38.Caption = "كشف الرواتب الإجمالي"
        ChoiceActionItem38.Data = "38"
        ChoiceActionItem38.ImageName = Nothing
        ChoiceActionItem38.Shortcut = Nothing
        ChoiceActionItem38.ToolTip = Nothing
        ChoiceActionItem39.Caption = "كشف المتغيرات الشهرية"
        ChoiceActionItem39.Data = "39"
        ChoiceActionItem39.ImageName = Nothing
        ChoiceActionItem39.Shortcut = Nothing
        ChoiceActionItem39.ToolTip = Nothing
        ChoiceActionItem40.Caption = "كشف حساب موظف"
        ChoiceActionItem40.Data = "41"
        ChoiceActionItem40.ImageName = Nothing
        ChoiceActionItem40.Shortcut = Nothing
        ChoiceActionItem40.ToolTip = Nothing
        ChoiceActionItem41.Caption = "كشف الموظفين المتوقف راتبهم"
        ChoiceActionItem41.Data = "61"
        ChoiceActionItem41.ImageName = Nothing
        ChoiceActionItem41.Shortcut = Nothing
        ChoiceActionItem41.ToolTip = Nothing
        ChoiceActionItem42.Caption = "الضريبة"
        ChoiceActionItem42.Data = "59"
        ChoiceActionItem42.ImageName = Nothing
        ChoiceActionItem42.Shortcut = Nothing
        ChoiceActionItem42.ToolTip = Nothing
        ChoiceActionItem43.Caption = "كشف التأمين الصحي"
        ChoiceActionItem43.Data = "51"
        ChoiceActionItem43.ImageName = Nothing
        ChoiceActionItem43.Shortcut = Nothing
        ChoiceActionItem43.ToolTip = Nothing
        ChoiceActionItem44.Caption = "كشف التأمين الصحي لمديرية الصحة"
        ChoiceActionItem44.Data = "52"
        ChoiceActionItem44.ImageName = Nothing
        ChoiceActionItem44.Shortcut = Nothing
        ChoiceActionItem44.ToolTip = Nothing
        Me.SalaryReports.Items.Add(ChoiceActionItem33)
        Me.SalaryReports.Items.Add(ChoiceActionItem34)
        Me.SalaryReports.Items.Add(ChoiceActionItem35)
        Me.SalaryReports.Items.Add(ChoiceActionItem36)
        Me.SalaryReports.Items.Add(ChoiceActionItem37)
        Me.SalaryReports.Items.Add(ChoiceActionItem38)
        Me.SalaryReports.Items.Add(ChoiceActionItem39)
        Me.SalaryReports.Items.Add(ChoiceActionItem40)
        Me.SalaryReports.Items.Add(ChoiceActionItem41)
        Me.SalaryReports.Items.Add(ChoiceActionItem42)
        Me.SalaryReports.Items.Add(ChoiceActionItem43)
        Me.SalaryReports.Items.Add(ChoiceActionItem44)
        Me.SalaryReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.SalaryReports.Shortcut = Nothing
        Me.SalaryReports.Tag = Nothing
        Me.SalaryReports.TargetObjectsCriteria = Nothing
        Me.SalaryReports.TargetViewId = "CalculateSalary_EmployeeSalaryHeader_ListView"
        Me.SalaryReports.ToolTip = Nothing
        Me.SalaryReports.TypeOfView = Nothing
        '
        'EndOfServiceReports
        '
        Me.EndOfServiceReports.Caption = "End Of Service Reports"
        Me.EndOfServiceReports.ConfirmationMessage = Nothing
        Me.EndOfServiceReports.Id = "EndOfServiceReports"
        Me.EndOfServiceReports.ImageName = "Navigation_Item_Report"
        ChoiceActionItem45.Caption = "نموذج نهاية خدمة موظف"
        ChoiceActionItem45.Data = "45"
        ChoiceActionItem45.ImageName = Nothing
        ChoiceActionItem45.Shortcut = Nothing
        ChoiceActionItem45.ToolTip = Nothing
        ChoiceActionItem46.Caption = "كشف نهاية الخدمة للموظفين"
        ChoiceActionItem46.Data = "44"
        ChoiceActionItem46.ImageName = Nothing
        ChoiceActionItem46.Shortcut = Nothing
        ChoiceActionItem46.ToolTip = Nothing
        Me.EndOfServiceReports.Items.Add(ChoiceActionItem45)
        Me.EndOfServiceReports.Items.Add(ChoiceActionItem46)
        Me.EndOfServiceReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.EndOfServiceReports.Shortcut = Nothing
        Me.EndOfServiceReports.Tag = Nothing
        Me.EndOfServiceReports.TargetObjectsCriteria = Nothing
        Me.EndOfServiceReports.TargetObjectType = GetType(EndOfServiceGratuity)
        Me.EndOfServiceReports.TargetViewId = ""
        Me.EndOfServiceReports.TargetViewType = DevExpress.ExpressApp.ViewType.ListView
        Me.EndOfServiceReports.ToolTip = Nothing
        Me.EndOfServiceReports.TypeOfView = GetType(DevExpress.ExpressApp.ListView)
        '
        'RetirementReports
        '
        Me.RetirementReports.Caption = "Retirement Reports"
        Me.RetirementReports.ConfirmationMessage = Nothing
        Me.RetirementReports.Id = "RetirementReports"
        Me.RetirementReports.ImageName = "Navigation_Item_Report"
        ChoiceActionItem47.Caption = "كشف رصيد التقاعد"
        ChoiceActionItem47.Data = "47"
        ChoiceActionItem47.ImageName = Nothing
        ChoiceActionItem47.Shortcut = Nothing
        ChoiceActionItem47.ToolTip = Nothing
        ChoiceActionItem48.Caption = "كشف صندوق التقاعد"
        ChoiceActionItem48.Data = "48"
        ChoiceActionItem48.ImageName = Nothing
        ChoiceActionItem48.Shortcut = Nothing
        ChoiceActionItem48.ToolTip = Nothing
        ChoiceActionItem49.Caption = "كشف صندوق التقاعد للبنك"
        ChoiceActionItem49.Data = "49"
        ChoiceActionItem49.ImageName = Nothing
        ChoiceActionItem49.Shortcut = Nothing
        ChoiceActionItem49.ToolTip = Nothing
        ChoiceActionItem50.Caption = "كشف صندوق تقاعد موظف"
        ChoiceActionItem50.Data = "50"
        ChoiceActionItem50.ImageName = Nothing
        ChoiceActionItem50.Shortcut = Nothing
        ChoiceActionItem50.ToolTip = Nothing
        Me.RetirementReports.Items.Add(ChoiceActionItem47)
        Me.RetirementReports.Items.Add(ChoiceActionItem48)
        Me.RetirementReports.Items.Add(ChoiceActionItem49)
        Me.RetirementReports.Items.Add(ChoiceActionItem50)
        Me.RetirementReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.RetirementReports.Shortcut = Nothing
        Me.RetirementReports.Tag = Nothing
        Me.RetirementReports.TargetObjectsCriteria = Nothing
        Me.RetirementReports.TargetViewId = "HrEmployee_ListView_ForRetirementFund"
        Me.RetirementReports.ToolTip = Nothing
        Me.RetirementReports.TypeOfView = Nothing
        '
        'EmployeesReports
        '
        Me.EmployeesReports.Caption = "Employees Reports"
        Me.EmployeesReports.ConfirmationMessage = Nothing
        Me.EmployeesReports.Id = "EmployeesReports"
        Me.EmployeesReports.ImageName = "Navigation_Item_Report"
        ChoiceActionItem51.Caption = "تقرير بيانات الموظف"
        ChoiceActionItem51.Data = "53"
        ChoiceActionItem51.ImageName = Nothing
        ChoiceActionItem51.Shortcut = Nothing
        ChoiceActionItem51.ToolTip = Nothing
        ChoiceActionItem52.Caption = "كشف للموظفين الجدد"
        ChoiceActionItem52.Data = "54"
        ChoiceActionItem52.ImageName = Nothing
        ChoiceActionItem52.Shortcut = Nothing
        ChoiceActionItem52.ToolTip = Nothing
        ChoiceActionItem53.Caption = "كشف الموظفين المثبتين"
        ChoiceActionItem53.Data = "75"
        ChoiceActionItem53.ImageName = Nothing
        ChoiceActionItem53.Shortcut = Nothing
        ChoiceActionItem53.ToolTip = Nothing
        ChoiceActionItem54.Caption = "بطاقة العائلة"
        ChoiceActionItem54.Data = "71"
        ChoiceActionItem54.ImageName = Nothing
        ChoiceActionItem54.Shortcut = Nothing
        ChoiceActionItem54.ToolTip = Nothing
        ChoiceActionItem55.Caption = "بطاقة موظف 1"
        ChoiceActionItem55.Data = "72"
        ChoiceActionItem55.ImageName = Nothing
        ChoiceActionItem55.Shortcut = Nothing
        ChoiceActionItem55.ToolTip = Nothing
        ChoiceActionItem56.Caption = "بطاقو موظف 2"
        ChoiceActionItem56.Data = "73"
        ChoiceActionItem56.ImageName = Nothing
        ChoiceActionItem56.Shortcut = Nothing
        ChoiceActionItem56.ToolTip = Nothing
        ChoiceActionItem57.Caption = "بطاقو موظف 3"
        ChoiceActionItem57.Data = "74"
        ChoiceActionItem57.ImageName = Nothing
        ChoiceActionItem57.Shortcut = Nothing
        ChoiceActionItem57.ToolTip = Nothing
        Me.EmployeesReports.Items.Add(ChoiceActionItem51)
        Me.EmployeesReports.Items.Add(ChoiceActionItem52)
        Me.EmployeesReports.Items.Add(ChoiceActionItem53)
        Me.EmployeesReports.Items.Add(ChoiceActionItem54)
        Me.EmployeesReports.Items.Add(ChoiceActionItem55)
        Me.EmployeesReports.Items.Add(ChoiceActionItem56)
        Me.EmployeesReports.Items.Add(ChoiceActionItem57)
        Me.EmployeesReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.EmployeesReports.Shortcut = Nothing
        Me.EmployeesReports.Tag = Nothing
        Me.EmployeesReports.TargetObjectsCriteria = Nothing
        Me.EmployeesReports.TargetViewId = "HrEmployee_ListView_1"
        Me.EmployeesReports.ToolTip = Nothing
        Me.EmployeesReports.TypeOfView = Nothing
        '
        'ProductivityReports
        '
        Me.ProductivityReports.Caption = "Productivity Reports"
        Me.ProductivityReports.ConfirmationMessage = Nothing
        Me.ProductivityReports.Id = "ProductivityReports"
        Me.ProductivityReports.ImageName = "Navigation_Item_Report"
        ChoiceActionItem58.Caption = "كشف عمولات الموظفين"
        ChoiceActionItem58.Data = "60"
        ChoiceActionItem58.ImageName = Nothing
        ChoiceActionItem58.Shortcut = Nothing
        ChoiceActionItem58.ToolTip = Nothing
        Me.ProductivityReports.Items.Add(ChoiceActionItem58)
        Me.ProductivityReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.ProductivityReports.Shortcut = Nothing
        Me.ProductivityReports.Tag = Nothing
        Me.ProductivityReports.TargetObjectsCriteria = Nothing
        Me.ProductivityReports.TargetViewId = "HrEmployee_ForCompany_ListView_WithProductivity_Copy"
        Me.ProductivityReports.ToolTip = Nothing
        Me.ProductivityReports.TypeOfView = Nothing
        '
        'SalaryTransferReports
        '
        Me.SalaryTransferReports.Caption = "Salary Transfer Reports"
        Me.SalaryTransferReports.ConfirmationMessage = Nothing
        Me.SalaryTransferReports.Id = "SalaryTransferReports"
        Me.SalaryTransferReports.ImageName = "Navigation_Item_Report"
        ChoiceActionItem59.Caption = "كشف رواتب البنك"
        ChoiceActionItem59.Data = "1"
        ChoiceActionItem59.ImageName = Nothing
        ChoiceActionItem59.Shortcut = Nothing
        ChoiceActionItem59.ToolTip = Nothing
        ChoiceActionItem60.Caption = "BankVoucherExcelWithBankBranchNumber"
        ChoiceActionItem60.Data = "58"
        ChoiceActionItem60.ImageName = Nothing
        ChoiceActionItem60.Shortcut = Nothing
        ChoiceActionItem60.ToolTip = Nothing
        ChoiceActionItem61.Caption = "BankVoucherExcel"
        ChoiceActionItem61.Data = "57"
        ChoiceActionItem61.ImageName = Nothing
        ChoiceActionItem61.Shortcut = Nothing
        ChoiceActionItem61.ToolTip = Nothing
        Me.SalaryTransferReports.Items.Add(ChoiceActionItem59)
        Me.SalaryTransferReports.Items.Add(ChoiceActionItem60)
        Me.SalaryTransferReports.Items.Add(ChoiceActionItem61)
        Me.SalaryTransferReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.SalaryTransferReports.Shortcut = Nothing
        Me.SalaryTransferReports.Tag = Nothing
        Me.SalaryTransferReports.TargetObjectsCriteria = Nothing
        Me.SalaryTransferReports.TargetViewId = "Voucher_ListView"
        Me.SalaryTransferReports.ToolTip = Nothing
        Me.SalaryTransferReports.TypeOfView = Nothing
        '
        'SavingFundReports
        '
        Me.SavingFundReports.Caption = "Saving Fund Reports"
        Me.SavingFundReports.ConfirmationMessage = Nothing
        Me.SavingFundReports.Id = "SavingFundReports"
        Me.SavingFundReports.ImageName = "Navigation_Item_Report"
        ChoiceActionItem62.Caption = "كشف صندوق التوفير للموظفين"
        ChoiceActionItem62.Data = "77"
        ChoiceActionItem62.ImageName = Nothing
        ChoiceActionItem62.Shortcut = Nothing
        ChoiceActionItem62.ToolTip = Nothing
        ChoiceActionItem63.Caption = "كشف صندوق توفير موظف"
        ChoiceActionItem63.Data = "78"
        ChoiceActionItem63.ImageName = Nothing
        ChoiceActionItem63.Shortcut = Nothing
        ChoiceActionItem63.ToolTip = Nothing
        Me.SavingFundReports.Items.Add(ChoiceActionItem62)
        Me.SavingFundReports.Items.Add(ChoiceActionItem63)
        Me.SavingFundReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.SavingFundReports.Shortcut = Nothing
        Me.SavingFundReports.Tag = Nothing
        Me.SavingFundReports.TargetObjectsCriteria = Nothing
        Me.SavingFundReports.TargetViewId = "HrEmployee_ListView_ForSavingFund"
        Me.SavingFundReports.ToolTip = Nothing
        Me.SavingFundReports.TypeOfView = Nothing
        '
        'AllowanceReports
        '
        Me.AllowanceReports.Caption = "Allowance Reports"
        Me.AllowanceReports.ConfirmationMessage = Nothing
        Me.AllowanceReports.Id = "AllowanceReports"
        Me.AllowanceReports.ImageName = "Navigation_Item_Report"
        ChoiceActionItem64.Caption = "علاوة الموظفين"
        ChoiceActionItem64.Data = "76"
        ChoiceActionItem64.ImageName = Nothing
        ChoiceActionItem64.Shortcut = Nothing
        ChoiceActionItem64.ToolTip = Nothing
        Me.AllowanceReports.Items.Add(ChoiceActionItem64)
        Me.AllowanceReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.AllowanceReports.Shortcut = Nothing
        Me.AllowanceReports.Tag = Nothing
        Me.AllowanceReports.TargetObjectsCriteria = Nothing
        Me.AllowanceReports.TargetViewId = "HrEmployee_ListView_ForAllowance"
        Me.AllowanceReports.ToolTip = Nothing
        Me.AllowanceReports.TypeOfView = Nothing
        '
        'EmployeePlanReports
        '
        Me.EmployeePlanReports.Caption = "Employee Plan REports"
        Me.EmployeePlanReports.ConfirmationMessage = Nothing
        Me.EmployeePlanReports.Id = "Employee Plan Reports"
        Me.EmployeePlanReports.ImageName = "Navigation_Item_Report"
        ChoiceActionItem65.Caption = "خطة دوام الموظف"
        ChoiceActionItem65.Data = "11"
        ChoiceActionItem65.ImageName = Nothing
        ChoiceActionItem65.Shortcut = Nothing
        ChoiceActionItem65.ToolTip = Nothing
        Me.EmployeePlanReports.Items.Add(ChoiceActionItem65)
        Me.EmployeePlanReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.EmployeePlanReports.Shortcut = Nothing
        Me.EmployeePlanReports.Tag = Nothing
        Me.EmployeePlanReports.TargetObjectsCriteria = Nothing
        Me.EmployeePlanReports.TargetViewId = "CreateEmployeesPlan"
        Me.EmployeePlanReports.ToolTip = Nothing
        Me.EmployeePlanReports.TypeOfView = Nothing
        '
        'LeaveReports
        '
        Me.LeaveReports.Caption = "Leave Reports"
        Me.LeaveReports.ConfirmationMessage = Nothing
        Me.LeaveReports.Id = "LeaveReports"
        Me.LeaveReports.ImageName = "Navigation_Item_Report"
        ChoiceActionItem66.Caption = "نموذج مغادرة"
        ChoiceActionItem66.Data = "79"
        ChoiceActionItem66.ImageName = Nothing
        ChoiceActionItem66.Shortcut = Nothing
        ChoiceActionItem66.ToolTip = Nothing
        Me.LeaveReports.Items.Add(ChoiceActionItem66)
        Me.LeaveReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.LeaveReports.Shortcut = Nothing
        Me.LeaveReports.Tag = Nothing
        Me.LeaveReports.TargetObjectsCriteria = Nothing
        Me.LeaveReports.TargetViewId = "Leaves_HrEmployee_ForHR_ListView"
        Me.LeaveReports.ToolTip = Nothing
        Me.LeaveReports.TypeOfView = Nothing
        '
        'HrReports
        '
        Me.HrReports.Caption = "Hr Reports"
        Me.HrReports.Category = "123"
        Me.HrReports.ConfirmationMessage = Nothing
        Me.HrReports.Id = "HrReports"
        Me.HrReports.ImageName = "Navigation_Item_Report"
        ChoiceActionItem67.Caption = "Payroll Reports"
        ChoiceActionItem67.Data = "PayrollReports"
        ChoiceActionItem67.ImageName = Nothing
        ChoiceActionItem68.Caption = "كشف عمولات الموظفين"
        ChoiceActionItem68.Data = "20"
        ChoiceActionItem68.ImageName = Nothing
        ChoiceActionItem68.Shortcut = Nothing
        ChoiceActionItem68.ToolTip = Nothing
        ChoiceActionItem69.Caption = "كشف تفصيلي لرواتب الموظفين"
        ChoiceActionItem69.Data = "21"
        ChoiceActionItem69.ImageName = Nothing
        ChoiceActionItem69.Shortcut = Nothing
        ChoiceActionItem69.ToolTip = Nothing
        ChoiceActionItem70.Caption = "كشف حساب موظف"
        ChoiceActionItem70.Data = "23"
        ChoiceActionItem70.ImageName = Nothing
        ChoiceActionItem70.Shortcut = Nothing
        ChoiceActionItem70.ToolTip = Nothing
        ChoiceActionItem71.Caption = "2كشف حساب موظف"
        ChoiceActionItem71.Data = "24"
        ChoiceActionItem71.ImageName = Nothing
        ChoiceActionItem71.Shortcut = Nothing
        ChoiceActionItem71.ToolTip = Nothing
        ChoiceActionItem72.Caption = "آخر قسيمة راتب لموظف"
        ChoiceActionItem72.Data = "32"
        ChoiceActionItem72.ImageName = Nothing
        ChoiceActionItem72.Shortcut = Nothing
        ChoiceActionItem72.ToolTip = Nothing
        ChoiceActionItem73.Caption = "كشف المتغيرات"
        ChoiceActionItem73.Data = "37"
        ChoiceActionItem73.ImageName = Nothing
        ChoiceActionItem73.Shortcut = Nothing
        ChoiceActionItem73.ToolTip = Nothing
        ChoiceActionItem74.Caption = "كشف رواتب البنك"
        ChoiceActionItem74.Data = "45"
        ChoiceActionItem74.ImageName = Nothing
        ChoiceActionItem74.Shortcut = Nothing
        ChoiceActionItem74.ToolTip = Nothing
        ChoiceActionItem75.Caption = "قسيمة راتب موظف"
        ChoiceActionItem75.Data = "46"
        ChoiceActionItem75.ImageName = Nothing
        ChoiceActionItem75.Shortcut = Nothing
        ChoiceActionItem75.ToolTip = Nothing
        ChoiceActionItem76.Caption = "قسمة الراتب حسب القسم"
        ChoiceActionItem76.Data = "47"
        ChoiceActionItem76.ImageName = Nothing
        ChoiceActionItem76.Shortcut = Nothing
        ChoiceActionItem76.ToolTip = Nothing
        ChoiceActionItem77.Caption = "كشف الرواتب_إجمالي"
        ChoiceActionItem77.Data = "59"
        ChoiceActionItem77.ImageName = Nothing
        ChoiceActionItem77.Shortcut = Nothing
        ChoiceActionItem77.ToolTip = Nothing
        ChoiceActionItem67.Items.Add(ChoiceActionItem68)
        ChoiceActionItem67.Items.Add(ChoiceActionItem69)
        ChoiceActionItem67.Items.Add(ChoiceActionItem70)
        ChoiceActionItem67.Items.Add(ChoiceActionItem71)
        ChoiceActionItem67.Items.Add(ChoiceActionItem72)
        ChoiceActionItem67.Items.Add(ChoiceActionItem73)
        ChoiceActionItem67.Items.Add(ChoiceActionItem74)
        ChoiceActionItem67.Items.Add(ChoiceActionItem75)
        ChoiceActionItem67.Items.Add(ChoiceActionItem76)
        ChoiceActionItem67.Items.Add(ChoiceActionItem77)
        ChoiceActionItem67.Shortcut = Nothing
        ChoiceActionItem67.ToolTip = Nothing
        ChoiceActionItem78.Caption = "Time Attendance Reports"
        ChoiceActionItem78.Data = "TimeAttendanceReports"
        ChoiceActionItem78.ImageName = Nothing
        ChoiceActionItem79.Caption = "كشف أيام الغياب"
        ChoiceActionItem79.Data = "1"
        ChoiceActionItem79.ImageName = Nothing
        ChoiceActionItem79.Shortcut = Nothing
        ChoiceActionItem79.ToolTip = Nothing
        ChoiceActionItem80.Caption = "كشف نقص العمل"
        ChoiceActionItem80.Data = "19"
        ChoiceActionItem80.ImageName = Nothing
        ChoiceActionItem80.Shortcut = Nothing
        ChoiceActionItem80.ToolTip = Nothing
        ChoiceActionItem81.Caption = "كشف دوام موظف"
        ChoiceActionItem81.Data = "51"
        ChoiceActionItem81.ImageName = Nothing
        ChoiceActionItem81.Shortcut = Nothing
        ChoiceActionItem81.ToolTip = Nothing
        ChoiceActionItem82.Caption = "كشف دوام موظفين حسب القسم"
        ChoiceActionItem82.Data = "52"
        ChoiceActionItem82.ImageName = Nothing
        ChoiceActionItem82.Shortcut = Nothing
        ChoiceActionItem82.ToolTip = Nothing
        ChoiceActionItem83.Caption = "كشف الحضور الأسبوعي"
        ChoiceActionItem83.Data = "53"
        ChoiceActionItem83.ImageName = Nothing
        ChoiceActionItem83.Shortcut = Nothing
        ChoiceActionItem83.ToolTip = Nothing
        ChoiceActionItem84.Caption = "ملخص الحضور"
        ChoiceActionItem84.Data = "54"
        ChoiceActionItem84.ImageName = Nothing
        ChoiceActionItem84.Shortcut = Nothing
        ChoiceActionItem84.ToolTip = Nothing
        ChoiceActionItem85.Caption = "كشف إجمالي دوام العمال"
        ChoiceActionItem85.Data = "56"
        ChoiceActionItem85.ImageName = Nothing
        ChoiceActionItem85.Shortcut = Nothing
        ChoiceActionItem85.ToolTip = Nothing
        ChoiceActionItem78.Items.Add(ChoiceActionItem79)
        ChoiceActionItem78.Items.Add(ChoiceActionItem80)
        ChoiceActionItem78.Items.Add(ChoiceActionItem81)
        ChoiceActionItem78.Items.Add(ChoiceActionItem82)
        ChoiceActionItem78.Items.Add(ChoiceActionItem83)
        ChoiceActionItem78.Items.Add(ChoiceActionItem84)
        ChoiceActionItem78.Items.Add(ChoiceActionItem85)
        ChoiceActionItem78.Shortcut = Nothing
        ChoiceActionItem78.ToolTip = Nothing
        ChoiceActionItem86.Caption = "Vacation Reports"
        ChoiceActionItem86.Data = "VacationReports"
        ChoiceActionItem86.ImageName = Nothing
        ChoiceActionItem87.Caption = "رصيد إجازات الموظف"
        ChoiceActionItem87.Data = "26"
        ChoiceActionItem87.ImageName = Nothing
        ChoiceActionItem87.Shortcut = Nothing
        ChoiceActionItem87.ToolTip = Nothing
        ChoiceActionItem88.Caption = "نموذج مغادرة"
        ChoiceActionItem88.Data = "33"
        ChoiceActionItem88.ImageName = Nothing
        ChoiceActionItem88.Shortcut = Nothing
        ChoiceActionItem88.ToolTip = Nothing
        ChoiceActionItem89.Caption = "نموذج إجازة"
        ChoiceActionItem89.Data = "60"
        ChoiceActionItem89.ImageName = Nothing
        ChoiceActionItem89.Shortcut = Nothing
        ChoiceActionItem89.ToolTip = Nothing
        ChoiceActionItem90.Caption = "إجازات الموظفين خلال فترة"
        ChoiceActionItem90.Data = "61"
        ChoiceActionItem90.ImageName = Nothing
        ChoiceActionItem90.Shortcut = Nothing
        ChoiceActionItem90.ToolTip = Nothing
        ChoiceActionItem91.Caption = "كشف إجازات موظف"
        ChoiceActionItem91.Data = "62"
        ChoiceActionItem91.ImageName = Nothing
        ChoiceActionItem91.Shortcut = Nothing
        ChoiceActionItem91.ToolTip = Nothing
        ChoiceActionItem92.Caption = "VacationsForEmployee_WithBalance"
        ChoiceActionItem92.Data = "63"
        ChoiceActionItem92.ImageName = Nothing
        ChoiceActionItem92.Shortcut = Nothing
        ChoiceActionItem92.ToolTip = Nothing
        ChoiceActionItem86.Items.Add(ChoiceActionItem87)
        ChoiceActionItem86.Items.Add(ChoiceActionItem88)
        ChoiceActionItem86.Items.Add(ChoiceActionItem89)
        ChoiceActionItem86.Items.Add(ChoiceActionItem90)
        ChoiceActionItem86.Items.Add(ChoiceActionItem91)
        ChoiceActionItem86.Items.Add(ChoiceActionItem92)
        ChoiceActionItem86.Shortcut = Nothing
        ChoiceActionItem86.ToolTip = Nothing
        ChoiceActionItem93.Caption = "Loan Reports"
        ChoiceActionItem93.Data = "LoanReports"
        ChoiceActionItem93.ImageName = Nothing
        ChoiceActionItem94.Caption = "كشف السلف الدورية المستحقة"
        ChoiceActionItem94.Data = "5"
        ChoiceActionItem94.ImageName = Nothing
        ChoiceActionItem94.Shortcut = Nothing
        ChoiceActionItem94.ToolTip = Nothing
        ChoiceActionItem95.Caption = "كشف دفعات السلف الدورية تفصيلي"
        ChoiceActionItem95.Data = "7"
        ChoiceActionItem95.ImageName = Nothing
        ChoiceActionItem95.Shortcut = Nothing
        ChoiceActionItem95.ToolTip = Nothing
        ChoiceActionItem96.Caption = "نموذج قرض"
        ChoiceActionItem96.Data = "34"
        ChoiceActionItem96.ImageName = Nothing
        ChoiceActionItem96.Shortcut = Nothing
        ChoiceActionItem96.ToolTip = Nothing
        ChoiceActionItem97.Caption = "كشف تفاصيل السلف الدورية"
        ChoiceActionItem97.Data = "35"
        ChoiceActionItem97.ImageName = Nothing
        ChoiceActionItem97.Shortcut = Nothing
        ChoiceActionItem97.ToolTip = Nothing
        ChoiceActionItem98.Caption = "كشف دفعات السلف الدورية"
        ChoiceActionItem98.Data = "40"
        ChoiceActionItem98.ImageName = Nothing
        ChoiceActionItem98.Shortcut = Nothing
        ChoiceActionItem98.ToolTip = Nothing
        ChoiceActionItem99.Caption = "كشف السلف الدورية المتوقفة"
        ChoiceActionItem99.Data = "48"
        ChoiceActionItem99.ImageName = Nothing
        ChoiceActionItem99.Shortcut = Nothing
        ChoiceActionItem99.ToolTip = Nothing
        ChoiceActionItem100.Caption = "إجمالي القروض"
        ChoiceActionItem100.Data = "58"
        ChoiceActionItem100.ImageName = Nothing
        ChoiceActionItem100.Shortcut = Nothing
        ChoiceActionItem100.ToolTip = Nothing
        ChoiceActionItem93.Items.Add(ChoiceActionItem94)
        ChoiceActionItem93.Items.Add(ChoiceActionItem95)
        ChoiceActionItem93.Items.Add(ChoiceActionItem96)
        ChoiceActionItem93.Items.Add(ChoiceActionItem97)
        ChoiceActionItem93.Items.Add(ChoiceActionItem98)
        ChoiceActionItem93.Items.Add(ChoiceActionItem99)
        ChoiceActionItem93.Items.Add(ChoiceActionItem100)
        ChoiceActionItem93.Shortcut = Nothing
        ChoiceActionItem93.ToolTip = Nothing
        ChoiceActionItem101.Caption = "Other Reports"
        ChoiceActionItem101.Data = "OtherReports"
        ChoiceActionItem101.ImageName = Nothing
        ChoiceActionItem102.Caption = "بطاقة الموظف"
        ChoiceActionItem102.Data = "12"
        ChoiceActionItem102.ImageName = Nothing
        ChoiceActionItem102.Shortcut = Nothing
        ChoiceActionItem102.ToolTip = Nothing
        ChoiceActionItem103.Caption = "كشف صندوق تقاعد موظف"
        ChoiceActionItem103.Data = "15"
        ChoiceActionItem103.ImageName = Nothing
        ChoiceActionItem103.Shortcut = Nothing
        ChoiceActionItem103.ToolTip = Nothing
        ChoiceActionItem104.Caption = "تقرير بيانات الموظف"
        ChoiceActionItem104.Data = "18"
        ChoiceActionItem104.ImageName = Nothing
        ChoiceActionItem104.Shortcut = Nothing
        ChoiceActionItem104.ToolTip = Nothing
        ChoiceActionItem105.Caption = "نموذج نهاية خدمة موظف"
        ChoiceActionItem105.Data = "27"
        ChoiceActionItem105.ImageName = Nothing
        ChoiceActionItem105.Shortcut = Nothing
        ChoiceActionItem105.ToolTip = Nothing
        ChoiceActionItem106.Caption = "كشف نهاية الخدمة للموظفين"
        ChoiceActionItem106.Data = "28"
        ChoiceActionItem106.ImageName = Nothing
        ChoiceActionItem106.Shortcut = Nothing
        ChoiceActionItem106.ToolTip = Nothing
        ChoiceActionItem107.Caption = "كشف التأمين"
        ChoiceActionItem107.Data = "30"
        ChoiceActionItem107.ImageName = Nothing
        ChoiceActionItem107.Shortcut = Nothing
        ChoiceActionItem107.ToolTip = Nothing
        ChoiceActionItem108.Caption = "كشف التأمين الصحي لمديرية الصحة"
        ChoiceActionItem108.Data = "31"
        ChoiceActionItem108.ImageName = Nothing
        ChoiceActionItem108.Shortcut = Nothing
        ChoiceActionItem108.ToolTip = Nothing
        ChoiceActionItem109.Caption = "كشف للموظفين الجدد"
        ChoiceActionItem109.Data = "38"
        ChoiceActionItem109.ImageName = Nothing
        ChoiceActionItem109.Shortcut = Nothing
        ChoiceActionItem109.ToolTip = Nothing
        ChoiceActionItem110.Caption = "كشف الموظفين المتوقف راتبهم"
        ChoiceActionItem110.Data = "41"
        ChoiceActionItem110.ImageName = Nothing
        ChoiceActionItem110.Shortcut = Nothing
        ChoiceActionItem110.ToolTip = Nothing
        ChoiceActionItem111.Caption = "كشف صندوق التقاعد"
        ChoiceActionItem111.Data = "42"
        ChoiceActionItem111.ImageName = Nothing
        ChoiceActionItem111.Shortcut = Nothing
        ChoiceActionItem111.ToolTip = Nothing
        ChoiceActionItem112.Caption = "كشف صندوق التقاعد للبنك"
        ChoiceActionItem112.Data = "43"
        ChoiceActionItem112.ImageName = Nothing
        ChoiceActionItem112.Shortcut = Nothing
        ChoiceActionItem112.ToolTip = Nothing
        ChoiceActionItem113.Caption = "كشف رصيد التقاعد"
        ChoiceActionItem113.Data = "44"
        ChoiceActionItem113.ImageName = Nothing
        ChoiceActionItem113.Shortcut = Nothing
        ChoiceActionItem113.ToolTip = Nothing
        ChoiceActionItem101.Items.Add(ChoiceActionItem102)
        ChoiceActionItem101.Items.Add(ChoiceActionItem103)
        ChoiceActionItem101.Items.Add(ChoiceActionItem104)
        ChoiceActionItem101.Items.Add(ChoiceActionItem105)
        ChoiceActionItem101.Items.Add(ChoiceActionItem106)
        ChoiceActionItem101.Items.Add(ChoiceActionItem107)
        ChoiceActionItem101.Items.Add(ChoiceActionItem108)
        ChoiceActionItem101.Items.Add(ChoiceActionItem109)
        ChoiceActionItem101.Items.Add(ChoiceActionItem110)
        ChoiceActionItem101.Items.Add(ChoiceActionItem111)
        ChoiceActionItem101.Items.Add(ChoiceActionItem112)
        ChoiceActionItem101.Items.Add(ChoiceActionItem113)
        ChoiceActionItem101.Shortcut = Nothing
        ChoiceActionItem101.ToolTip = Nothing
        ChoiceActionItem114.Caption = "Deduction Reports"
        ChoiceActionItem114.ImageName = Nothing
        ChoiceActionItem115.Caption = "نموذج سلفة"
        ChoiceActionItem115.Data = "4"
        ChoiceActionItem115.ImageName = Nothing
        ChoiceActionItem115.Shortcut = Nothing
        ChoiceActionItem115.ToolTip = Nothing
        ChoiceActionItem116.Caption = " كشف الحسومات والإضافات حسب النوع"
        ChoiceActionItem116.Data = "11"
        ChoiceActionItem116.ImageName = Nothing
        ChoiceActionItem116.Shortcut = Nothing
        ChoiceActionItem116.ToolTip = Nothing
        ChoiceActionItem117.Caption = "كشف الحسومات والإضافات"
        ChoiceActionItem117.Data = "16"
        ChoiceActionItem117.ImageName = Nothing
        ChoiceActionItem117.Shortcut = Nothing
        ChoiceActionItem117.ToolTip = Nothing
        ChoiceActionItem118.Caption = "كشف الحسومات والإضافات خلال شهر"
        ChoiceActionItem118.Data = "17"
        ChoiceActionItem118.ImageName = Nothing
        ChoiceActionItem118.Shortcut = Nothing
        ChoiceActionItem118.ToolTip = Nothing
        ChoiceActionItem119.Caption = "كشف نقص العمل"
        ChoiceActionItem119.Data = "36"
        ChoiceActionItem119.ImageName = Nothing
        ChoiceActionItem119.Shortcut = Nothing
        ChoiceActionItem119.ToolTip = Nothing
        ChoiceActionItem120.Caption = "كشف الأعمال الإضافية"
        ChoiceActionItem120.Data = "39"
        ChoiceActionItem120.ImageName = Nothing
        ChoiceActionItem120.Shortcut = Nothing
        ChoiceActionItem120.ToolTip = Nothing
        ChoiceActionItem121.Caption = "إجمالي حسومات الموظفين"
        ChoiceActionItem121.Data = "55"
        ChoiceActionItem121.ImageName = Nothing
        ChoiceActionItem121.Shortcut = Nothing
        ChoiceActionItem121.ToolTip = Nothing
        ChoiceActionItem122.Caption = "إجمالي الحسميات"
        ChoiceActionItem122.Data = "57"
        ChoiceActionItem122.ImageName = Nothing
        ChoiceActionItem122.Shortcut = Nothing
        ChoiceActionItem122.ToolTip = Nothing
        ChoiceActionItem114.Items.Add(ChoiceActionItem115)
        ChoiceActionItem114.Items.Add(ChoiceActionItem116)
        ChoiceActionItem114.Items.Add(ChoiceActionItem117)
        ChoiceActionItem114.Items.Add(ChoiceActionItem118)
        ChoiceActionItem114.Items.Add(ChoiceActionItem119)
        ChoiceActionItem114.Items.Add(ChoiceActionItem120)
        ChoiceActionItem114.Items.Add(ChoiceActionItem121)
        ChoiceActionItem114.Items.Add(ChoiceActionItem122)
        ChoiceActionItem114.Shortcut = Nothing
        ChoiceActionItem114.ToolTip = Nothing
        ChoiceActionItem123.Caption = "Amwal Reports"
        ChoiceActionItem123.Data = "AmwalReports"
        ChoiceActionItem123.ImageName = Nothing
        ChoiceActionItem124.Caption = "BankVoucherExcel"
        ChoiceActionItem124.Data = "3"
        ChoiceActionItem124.ImageName = Nothing
        ChoiceActionItem124.Shortcut = Nothing
        ChoiceActionItem124.ToolTip = Nothing
        ChoiceActionItem125.Caption = "خلاصة إقتطاعات الموظفين"
        ChoiceActionItem125.Data = "6"
        ChoiceActionItem125.ImageName = Nothing
        ChoiceActionItem125.Shortcut = Nothing
        ChoiceActionItem125.ToolTip = Nothing
        ChoiceActionItem126.Caption = "خلاصة رواتب الموظفين"
        ChoiceActionItem126.Data = "9"
        ChoiceActionItem126.ImageName = Nothing
        ChoiceActionItem126.Shortcut = Nothing
        ChoiceActionItem126.ToolTip = Nothing
        ChoiceActionItem123.Items.Add(ChoiceActionItem124)
        ChoiceActionItem123.Items.Add(ChoiceActionItem125)
        ChoiceActionItem123.Items.Add(ChoiceActionItem126)
        ChoiceActionItem123.Shortcut = Nothing
        ChoiceActionItem123.ToolTip = Nothing
        ChoiceActionItem127.Caption = "TS Admin"
        ChoiceActionItem127.Data = "TSAdmin"
        ChoiceActionItem127.ImageName = Nothing
        ChoiceActionItem128.Caption = "EmployeeBankVoucherSupReport"
        ChoiceActionItem128.Data = "10"
        ChoiceActionItem128.ImageName = Nothing
        ChoiceActionItem128.Shortcut = Nothing
        ChoiceActionItem128.ToolTip = Nothing
        ChoiceActionItem129.Caption = "EmployeeLoanSupReport"
        ChoiceActionItem129.Data = "14"
        ChoiceActionItem129.ImageName = Nothing
        ChoiceActionItem129.Shortcut = Nothing
        ChoiceActionItem129.ToolTip = Nothing
        ChoiceActionItem130.Caption = "Header"
        ChoiceActionItem130.Data = "29"
        ChoiceActionItem130.ImageName = Nothing
        ChoiceActionItem130.Shortcut = Nothing
        ChoiceActionItem130.ToolTip = Nothing
        ChoiceActionItem127.Items.Add(ChoiceActionItem128)
        ChoiceActionItem127.Items.Add(ChoiceActionItem129)
        ChoiceActionItem127.Items.Add(ChoiceActionItem130)
        ChoiceActionItem127.Shortcut = Nothing
        ChoiceActionItem127.ToolTip = Nothing
        ChoiceActionItem131.Caption = "Entry 9"
        ChoiceActionItem131.ImageName = Nothing
        ChoiceActionItem131.Shortcut = Nothing
        ChoiceActionItem131.ToolTip = Nothing
        Me.HrReports.Items.Add(ChoiceActionItem67)
        Me.HrReports.Items.Add(ChoiceActionItem78)
        Me.HrReports.Items.Add(ChoiceActionItem86)
        Me.HrReports.Items.Add(ChoiceActionItem93)
        Me.HrReports.Items.Add(ChoiceActionItem101)
        Me.HrReports.Items.Add(ChoiceActionItem114)
        Me.HrReports.Items.Add(ChoiceActionItem123)
        Me.HrReports.Items.Add(ChoiceActionItem127)
        Me.HrReports.Items.Add(ChoiceActionItem131)
        Me.HrReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.HrReports.SelectionDependencyType = DevExpress.ExpressApp.Actions.SelectionDependencyType.RequireSingleObject
        Me.HrReports.Shortcut = Nothing
        Me.HrReports.Tag = Nothing
        Me.HrReports.TargetObjectsCriteria = Nothing
        Me.HrReports.TargetViewId = Nothing
        Me.HrReports.ToolTip = Nothing
        Me.HrReports.TypeOfView = Nothing
        '
        'EmployeesReports1
        '
        Me.EmployeesReports1.Caption = "Employees Reports 1"
        Me.EmployeesReports1.ConfirmationMessage = Nothing
        Me.EmployeesReports1.Id = "EmployeesReports1"
        Me.EmployeesReports1.ImageName = "Navigation_Item_Report"
        ChoiceActionItem132.Caption = "تقرير بيانات الموظف"
        ChoiceActionItem132.Data = "53"
        ChoiceActionItem132.ImageName = Nothing
        ChoiceActionItem132.Shortcut = Nothing
        ChoiceActionItem132.ToolTip = Nothing
        ChoiceActionItem133.Caption = "كشف للموظفين الجدد"
        ChoiceActionItem133.Data = "54"
        ChoiceActionItem133.ImageName = Nothing
        ChoiceActionItem133.Shortcut = Nothing
        ChoiceActionItem133.ToolTip = Nothing
        ChoiceActionItem134.Caption = "كشف الموظفين المثبتين"
        ChoiceActionItem134.Data = "75"
        ChoiceActionItem134.ImageName = Nothing
        ChoiceActionItem134.Shortcut = Nothing
        ChoiceActionItem134.ToolTip = Nothing
        ChoiceActionItem135.Caption = "بطاقة العائلة"
        ChoiceActionItem135.Data = "71"
        ChoiceActionItem135.ImageName = Nothing
        ChoiceActionItem135.Shortcut = Nothing
        ChoiceActionItem135.ToolTip = Nothing
        ChoiceActionItem136.Caption = "بطاقة موظف 1"
        ChoiceActionItem136.Data = "72"
        ChoiceActionItem136.ImageName = Nothing
        ChoiceActionItem136.Shortcut = Nothing
        ChoiceActionItem136.ToolTip = Nothing
        ChoiceActionItem137.Caption = "بطاقو موظف 2"
        ChoiceActionItem137.Data = "73"
        ChoiceActionItem137.ImageName = Nothing
        ChoiceActionItem137.Shortcut = Nothing
        ChoiceActionItem137.ToolTip = Nothing
        ChoiceActionItem138.Caption = "بطاقو موظف 3"
        ChoiceActionItem138.Data = "74"
        ChoiceActionItem138.ImageName = Nothing
        ChoiceActionItem138.Shortcut = Nothing
        ChoiceActionItem138.ToolTip = Nothing
        Me.EmployeesReports1.Items.Add(ChoiceActionItem132)
        Me.EmployeesReports1.Items.Add(ChoiceActionItem133)
        Me.EmployeesReports1.Items.Add(ChoiceActionItem134)
        Me.EmployeesReports1.Items.Add(ChoiceActionItem135)
        Me.EmployeesReports1.Items.Add(ChoiceActionItem136)
        Me.EmployeesReports1.Items.Add(ChoiceActionItem137)
        Me.EmployeesReports1.Items.Add(ChoiceActionItem138)
        Me.EmployeesReports1.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.EmployeesReports1.Shortcut = Nothing
        Me.EmployeesReports1.Tag = Nothing
        Me.EmployeesReports1.TargetObjectsCriteria = Nothing
        Me.EmployeesReports1.TargetViewId = "HrEmployee_ListView_2"
        Me.EmployeesReports1.ToolTip = Nothing
        Me.EmployeesReports1.TypeOfView = Nothing
        '
        'EmployeesReports2
        '
        Me.EmployeesReports2.Caption = "Employees Reports 2"
        Me.EmployeesReports2.ConfirmationMessage = Nothing
        Me.EmployeesReports2.Id = "EmployeesReports2"
        Me.EmployeesReports2.ImageName = "Navigation_Item_Report"
        ChoiceActionItem139.Caption = "تقرير بيانات الموظف"
        ChoiceActionItem139.Data = "53"
        ChoiceActionItem139.ImageName = Nothing
        ChoiceActionItem139.Shortcut = Nothing
        ChoiceActionItem139.ToolTip = Nothing
        ChoiceActionItem140.Caption = "كشف للموظفين الجدد"
        ChoiceActionItem140.Data = "54"
        ChoiceActionItem140.ImageName = Nothing
        ChoiceActionItem140.Shortcut = Nothing
        ChoiceActionItem140.ToolTip = Nothing
        ChoiceActionItem141.Caption = "كشف الموظفين المثبتين"
        ChoiceActionItem141.Data = "75"
        ChoiceActionItem141.ImageName = Nothing
        ChoiceActionItem141.Shortcut = Nothing
        ChoiceActionItem141.ToolTip = Nothing
        ChoiceActionItem142.Caption = "بطاقة العائلة"
        ChoiceActionItem142.Data = "71"
        ChoiceActionItem142.ImageName = Nothing
        ChoiceActionItem142.Shortcut = Nothing
        ChoiceActionItem142.ToolTip = Nothing
        ChoiceActionItem143.Caption = "بطاقة موظف 1"
        ChoiceActionItem143.Data = "72"
        ChoiceActionItem143.ImageName = Nothing
        ChoiceActionItem143.Shortcut = Nothing
        ChoiceActionItem143.ToolTip = Nothing
        ChoiceActionItem144.Caption = "بطاقو موظف 2"
        ChoiceActionItem144.Data = "73"
        ChoiceActionItem144.ImageName = Nothing
        ChoiceActionItem144.Shortcut = Nothing
        ChoiceActionItem144.ToolTip = Nothing
        ChoiceActionItem145.Caption = "بطاقو موظف 3"
        ChoiceActionItem145.Data = "74"
        ChoiceActionItem145.ImageName = Nothing
        ChoiceActionItem145.Shortcut = Nothing
        ChoiceActionItem145.ToolTip = Nothing
        Me.EmployeesReports2.Items.Add(ChoiceActionItem139)
        Me.EmployeesReports2.Items.Add(ChoiceActionItem140)
        Me.EmployeesReports2.Items.Add(ChoiceActionItem141)
        Me.EmployeesReports2.Items.Add(ChoiceActionItem142)
        Me.EmployeesReports2.Items.Add(ChoiceActionItem143)
        Me.EmployeesReports2.Items.Add(ChoiceActionItem144)
        Me.EmployeesReports2.Items.Add(ChoiceActionItem145)
        Me.EmployeesReports2.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.EmployeesReports2.Shortcut = Nothing
        Me.EmployeesReports2.Tag = Nothing
        Me.EmployeesReports2.TargetObjectsCriteria = Nothing
        Me.EmployeesReports2.TargetViewId = "HrEmployee_ForCompany_ListView"
        Me.EmployeesReports2.ToolTip = Nothing
        Me.EmployeesReports2.TypeOfView = Nothing
        '
        'LoansReports
        '
        Me.LoansReports.Caption = "Loans Reports"
        Me.LoansReports.ConfirmationMessage = Nothing
        Me.LoansReports.Id = "LoansReports"
        Me.LoansReports.ImageName = "Navigation_Item_Report"
        ChoiceActionItem146.Caption = "إجمالي القروض"
        ChoiceActionItem146.Data = "24"
        ChoiceActionItem146.ImageName = Nothing
        ChoiceActionItem146.Shortcut = Nothing
        ChoiceActionItem146.ToolTip = Nothing
        ChoiceActionItem147.Caption = "كشف السلف الدورية المتوقفة"
        ChoiceActionItem147.Data = "25"
        ChoiceActionItem147.ImageName = Nothing
        ChoiceActionItem147.Shortcut = Nothing
        ChoiceActionItem147.ToolTip = Nothing
        ChoiceActionItem148.Caption = "كشف السلف الدورية المستحقة"
        ChoiceActionItem148.Data = "26"
        ChoiceActionItem148.ImageName = Nothing
        ChoiceActionItem148.Shortcut = Nothing
        ChoiceActionItem148.ToolTip = Nothing
        ChoiceActionItem149.Caption = "كشف السلف الدورية"
        ChoiceActionItem149.Data = "27"
        ChoiceActionItem149.ImageName = Nothing
        ChoiceActionItem149.Shortcut = Nothing
        ChoiceActionItem149.ToolTip = Nothing
        ChoiceActionItem150.Caption = "كشف دفعات السلف الدورية"
        ChoiceActionItem150.Data = "29"
        ChoiceActionItem150.ImageName = Nothing
        ChoiceActionItem150.Shortcut = Nothing
        ChoiceActionItem150.ToolTip = Nothing
        ChoiceActionItem151.Caption = "كشف دفعات السلف الدورية تفصيلي"
        ChoiceActionItem151.Data = "30"
        ChoiceActionItem151.ImageName = Nothing
        ChoiceActionItem151.Shortcut = Nothing
        ChoiceActionItem151.ToolTip = Nothing
        ChoiceActionItem152.Caption = "نوذج قرض"
        ChoiceActionItem152.Data = "31"
        ChoiceActionItem152.ImageName = Nothing
        ChoiceActionItem152.Shortcut = Nothing
        ChoiceActionItem152.ToolTip = Nothing
        Me.LoansReports.Items.Add(ChoiceActionItem146)
        Me.LoansReports.Items.Add(ChoiceActionItem147)
        Me.LoansReports.Items.Add(ChoiceActionItem148)
        Me.LoansReports.Items.Add(ChoiceActionItem149)
        Me.LoansReports.Items.Add(ChoiceActionItem150)
        Me.LoansReports.Items.Add(ChoiceActionItem151)
        Me.LoansReports.Items.Add(ChoiceActionItem152)
        Me.LoansReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.LoansReports.Shortcut = Nothing
        Me.LoansReports.Tag = Nothing
        Me.LoansReports.TargetObjectsCriteria = Nothing
        Me.LoansReports.TargetViewId = "HrEmployee_ListView_ForEmpLoansForSupervisor"
        Me.LoansReports.ToolTip = Nothing
        Me.LoansReports.TypeOfView = Nothing
        '
        'TimesEmployeeAttendanceReports
        '
        Me.TimesEmployeeAttendanceReports.Caption = "Times Employee Attendance Reports"
        Me.TimesEmployeeAttendanceReports.ConfirmationMessage = Nothing
        Me.TimesEmployeeAttendanceReports.Id = "TimesEmployeeAttendanceReports"
        Me.TimesEmployeeAttendanceReports.ImageName = "Navigation_Item_Report"
        ChoiceActionItem153.Caption = "كشف دوام موظف"
        ChoiceActionItem153.Data = "83"
        ChoiceActionItem153.ImageName = Nothing
        ChoiceActionItem153.Shortcut = Nothing
        ChoiceActionItem153.ToolTip = Nothing
        ChoiceActionItem154.Caption = "كشف دوام موظف حسب القسم"
        ChoiceActionItem154.Data = "3"
        ChoiceActionItem154.ImageName = Nothing
        ChoiceActionItem154.Shortcut = Nothing
        ChoiceActionItem154.ToolTip = Nothing
        ChoiceActionItem155.Caption = "كشف الحضور الاسبوعي"
        ChoiceActionItem155.Data = "8"
        ChoiceActionItem155.ImageName = Nothing
        ChoiceActionItem155.Shortcut = Nothing
        ChoiceActionItem155.ToolTip = Nothing
        ChoiceActionItem156.Caption = "ملخص الحضور"
        ChoiceActionItem156.Data = "9"
        ChoiceActionItem156.ImageName = Nothing
        ChoiceActionItem156.Shortcut = Nothing
        ChoiceActionItem156.ToolTip = Nothing
        ChoiceActionItem157.Caption = "كشف إجمالي دوام العمال"
        ChoiceActionItem157.Data = "10"
        ChoiceActionItem157.ImageName = Nothing
        ChoiceActionItem157.Shortcut = Nothing
        ChoiceActionItem157.ToolTip = Nothing
        Me.TimesEmployeeAttendanceReports.Items.Add(ChoiceActionItem153)
        Me.TimesEmployeeAttendanceReports.Items.Add(ChoiceActionItem154)
        Me.TimesEmployeeAttendanceReports.Items.Add(ChoiceActionItem155)
        Me.TimesEmployeeAttendanceReports.Items.Add(ChoiceActionItem156)
        Me.TimesEmployeeAttendanceReports.Items.Add(ChoiceActionItem157)
        Me.TimesEmployeeAttendanceReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.TimesEmployeeAttendanceReports.Shortcut = Nothing
        Me.TimesEmployeeAttendanceReports.Tag = Nothing
        Me.TimesEmployeeAttendanceReports.TargetObjectsCriteria = Nothing
        Me.TimesEmployeeAttendanceReports.TargetObjectType = GetType(TimesEmployeeTableView)
        Me.TimesEmployeeAttendanceReports.TargetViewId = Nothing
        Me.TimesEmployeeAttendanceReports.ToolTip = Nothing
        Me.TimesEmployeeAttendanceReports.TypeOfView = Nothing

    End Sub

End Class
