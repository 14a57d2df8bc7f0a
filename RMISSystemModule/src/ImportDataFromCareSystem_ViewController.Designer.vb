Partial Class ImportDataFromCareSystem_ViewController
    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer = Nothing

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Component Designer generated code"

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ImportReceiptVouchers = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.ImportRVPreviousPaid = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CancelImport = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.AcceptBillsPreviosPaid = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.AcceptImportedData = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'ImportReceiptVouchers
        '
        Me.ImportReceiptVouchers.Caption = "استيراد البيانات"
        Me.ImportReceiptVouchers.Category = "View"
        Me.ImportReceiptVouchers.ConfirmationMessage = Nothing
        Me.ImportReceiptVouchers.Id = "ImportReceiptVouchers"
        Me.ImportReceiptVouchers.ImageName = "Action_Workflow_Deactivate"
        Me.ImportReceiptVouchers.TargetViewId = "OutPatientDashboard"
        Me.ImportReceiptVouchers.ToolTip = Nothing
        '
        'ImportRVPreviousPaid
        '
        Me.ImportRVPreviousPaid.Caption = "استيراد البيانات"
        Me.ImportRVPreviousPaid.ConfirmationMessage = Nothing
        Me.ImportRVPreviousPaid.Id = "ImportRVPreviousPaid"
        Me.ImportRVPreviousPaid.ImageName = "Action_Workflow_Deactivate"
        Me.ImportRVPreviousPaid.TargetViewId = "PrePayedDashboared"
        Me.ImportRVPreviousPaid.ToolTip = Nothing
        '
        'CancelImport
        '
        Me.CancelImport.Caption = "إلغاء البيانات المستوردة"
        Me.CancelImport.Category = "View"
        Me.CancelImport.ConfirmationMessage = "هل أنت متأكد ؟" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ملاحظة : سيتم حذف جميع البيانات التي حالتها مدخلة  ." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.CancelImport.Id = "CancelImport"
        Me.CancelImport.ImageName = "Action_Delete"
        Me.CancelImport.TargetViewId = "PrePayedDashboared"
        Me.CancelImport.ToolTip = Nothing
        '
        'AcceptBillsPreviosPaid
        '
        Me.AcceptBillsPreviosPaid.Caption = "اعتماد الإستيراد"
        Me.AcceptBillsPreviosPaid.Category = "View"
        Me.AcceptBillsPreviosPaid.ConfirmationMessage = "هل أنت متأكد؟"
        Me.AcceptBillsPreviosPaid.Id = "AcceptBillsPreviosPaid"
        Me.AcceptBillsPreviosPaid.ImageName = "Action_Grant"
        Me.AcceptBillsPreviosPaid.TargetViewId = "PrePayedDashboared"
        Me.AcceptBillsPreviosPaid.ToolTip = Nothing
        '
        'AcceptImportedData
        '
        Me.AcceptImportedData.Caption = "إعتماد الإستيراد"
        Me.AcceptImportedData.Category = "View"
        Me.AcceptImportedData.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.AcceptImportedData.Id = "AcceptImportedData"
        Me.AcceptImportedData.ImageName = "Action_Grant"
        Me.AcceptImportedData.TargetViewId = "OutPatientDashboard"
        Me.AcceptImportedData.ToolTip = Nothing

    End Sub

    Friend WithEvents ImportReceiptVouchers As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents ImportRVPreviousPaid As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents CancelImport As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents AcceptBillsPreviosPaid As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents AcceptImportedData As DevExpress.ExpressApp.Actions.SimpleAction


#End Region
End Class
