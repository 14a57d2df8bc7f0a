' Adds billing-cycle actions to an XAF application: opening reading sheets, closing cycles,
' approving readings, creating bills, editing readings and transferring cycles, plus an import of
' prepayment agreements from an Oracle database. Most handlers follow one path. They read the
' current or first selected object, check preconditions with raw SQL through the XPO session, call
' a stored procedure that receives the current SecuritySystemUser Oid, and then call
' ObjectSpace.Refresh so the view shows rows the procedure changed. Several handlers also read
' shared values from DeActivateActions_ViewController (CRVal, ReadingOid, status, AgreementOid,
' PartNo, PreReading, Customer, SerType), so those values must describe the current selection
' before such an action runs. OnActivated and OnDeactivated add and remove Committed handlers that
' run a stored procedure after saves in two detail views.
Imports System.Data
Imports System.Drawing
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms
Imports System.Data.OracleClient
Imports RMISSystem.Module
Imports System.Text.RegularExpressions
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Win.Editors
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports FundAccountingSys.Module

''' <summary>
''' Each SimpleAction is built in InitializeComponent with a target object type or view id, so XAF
''' shows it only where that target matches. Its Execute event is wired through a Handles clause on
''' the handler below.
''' </summary>
Public Class Buttons_ViewController
    Inherits DevExpress.ExpressApp.ViewController

    'System.ComponentModel.IContainer implementation
    'NOTE: The extra System.ComponentModel.IContainer implementation
    'above is required to Visual Studio's Forms Designer.
    'It can be modified using the Forms Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        ' Chaining to the parameterless constructor makes InitializeComponent and RegisterActions
        ' run before the controller is added to the container.
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)

    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> _
            Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is created only in InitializeComponent, so the null check covers disposal
        ' before that method has run.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows.Forms Class Composition Designer 
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows.Forms Class Composition Designer
    'It can be modified using the Windows.Forms Class Composition Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Open = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.SaveAction = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CreateBill = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.Close = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.Bills = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.TransferAction = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.TranferToFund = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.EditReading = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CombineReadings = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.ImportPrePaymentAgreements = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.ImprotWPrePaymentAgreements = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'Open
        '
        Me.Open.Caption = "Open"
        Me.Open.Category = "View"
        Me.Open.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.Open.Id = "OpenAction"
        Me.Open.ImageName = "Action_SingleChoiceAction"
        Me.Open.TargetViewId = "BIS_CREATE_READINGS_DetailView"
        Me.Open.ToolTip = Nothing
        '
        'SaveAction
        '
        Me.SaveAction.Caption = "حفظ"
        Me.SaveAction.Category = "Save"
        Me.SaveAction.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.SaveAction.Id = "SaveAction"
        Me.SaveAction.ImageName = "Action_Save"
        Me.SaveAction.TargetViewId = ""
        Me.SaveAction.ToolTip = Nothing
        '
        'CreateBill
        '
        Me.CreateBill.Caption = "احتساب فاتورة"
        Me.CreateBill.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.CreateBill.Id = "CreateBill"
        Me.CreateBill.ImageName = "Action_Paste"
        Me.CreateBill.TargetObjectsCriteria = "BillStatus = false"
        Me.CreateBill.TargetObjectType = GetType(Billing.BIS_CYCLES)
        Me.CreateBill.TargetViewId = ""
        Me.CreateBill.ToolTip = Nothing
        '
        'Close
        '
        Me.Close.Caption = "اغلاق الدورة"
        Me.Close.Category = "View"
        Me.Close.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.Close.Id = "CloseAction"
        Me.Close.ImageName = "Action_Logoff"
        Me.Close.TargetObjectType = GetType(Billing.BIS_CYCLES)
        Me.Close.ToolTip = Nothing
        '
        'Bills
        '
        Me.Bills.Caption = "اعتماد القراءات"
        Me.Bills.Category = "View"
        Me.Bills.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.Bills.Id = "BillsAction"
        Me.Bills.ImageName = "Action_Grant"
        Me.Bills.TargetObjectType = GetType(Billing.BIS_CYCLES)
        Me.Bills.TargetViewId = ""
        Me.Bills.ToolTip = Nothing
        '
        'TransferAction
        '
        Me.TransferAction.Caption = "ترحيل إلى نظام الإيرادات"
        Me.TransferAction.Category = "View"
        Me.TransferAction.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.TransferAction.Id = "TransferAction"
        Me.TransferAction.ImageName = "Action_Workflow_Deactivate"
        Me.TransferAction.TargetObjectType = GetType(Billing.BIS_CYCLES)
        Me.TransferAction.ToolTip = Nothing
        '
        'TranferToFund
        '
        Me.TranferToFund.Caption = "ترحيل إلى النظام المالي"
        Me.TranferToFund.Category = "View"
        Me.TranferToFund.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.TranferToFund.Id = "TranferToFund"
        Me.TranferToFund.ImageName = "BO_Transition"
        Me.TranferToFund.TargetObjectType = GetType(Billing.BIS_CYCLES)
        Me.TranferToFund.ToolTip = Nothing
        '
        'EditReading
        '
        Me.EditReading.Caption = "تعديل القراءة"
        Me.EditReading.Category = "View"
        Me.EditReading.ConfirmationMessage = Nothing
        Me.EditReading.Id = "EditReading"
        Me.EditReading.ImageName = "Action_Edit"
        Me.EditReading.TargetObjectType = GetType(Billing.BIS_CYCLES)
        Me.EditReading.ToolTip = Nothing
        '
        'CombineReadings
        '
        Me.CombineReadings.Caption = "دمج القراءات"
        Me.CombineReadings.Category = "View"
        Me.CombineReadings.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.CombineReadings.Id = "CombineReadings"
        Me.CombineReadings.ImageName = "Action_ChartDataVertical"
        Me.CombineReadings.TargetObjectType = GetType(Billing.BIS_CYCLES)
        Me.CombineReadings.TargetViewId = ""
        Me.CombineReadings.ToolTip = Nothing
        '
        'ImportPrePaymentAgreements
        '
        Me.ImportPrePaymentAgreements.Caption = "إستيراد إشتراكات الكهرباء"
        Me.ImportPrePaymentAgreements.Category = "View"
        Me.ImportPrePaymentAgreements.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.ImportPrePaymentAgreements.Id = "ImportPrePaymentAgreements"
        Me.ImportPrePaymentAgreements.ImageName = "Action_Workflow_Deactivate"
        Me.ImportPrePaymentAgreements.TargetViewId = "BIS_PREPAYMENT_AGREEMENTS_ListView"
        Me.ImportPrePaymentAgreements.ToolTip = Nothing
        '
        'ImprotWPrePaymentAgreements
        '
        Me.ImprotWPrePaymentAgreements.Caption = "إستيراد إشتراكات المياه"
        Me.ImprotWPrePaymentAgreements.Category = "View"
        Me.ImprotWPrePaymentAgreements.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.ImprotWPrePaymentAgreements.Id = "ImprotWPrePaymentAgreements"
        Me.ImprotWPrePaymentAgreements.ImageName = "Action_Workflow_Deactivate"
        Me.ImprotWPrePaymentAgreements.TargetViewId = "BIS_PREPAYMENT_AGREEMENTS_ListView"
        Me.ImprotWPrePaymentAgreements.ToolTip = Nothing

    End Sub
    ''' <summary>
    ''' Targets BIS_CYCLES and closes the first selected cycle. Its handler casts View to a
    ''' ListView.
    ''' </summary>
    Friend WithEvents Close As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents Open As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents Bills As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents TransferAction As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents TranferToFund As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents EditReading As DevExpress.ExpressApp.Actions.SimpleAction
    ''' <summary>
    ''' Has an empty TargetViewId and no target type, so it appears in every view; its handler acts
    ''' only on two detail-view ids.
    ''' </summary>
    Friend WithEvents SaveAction As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents CombineReadings As DevExpress.ExpressApp.Actions.SimpleAction
    ''' <summary>
    ''' TargetObjectsCriteria "BillStatus = false" makes XAF enable this action only while the
    ''' selected object meets that criteria.
    ''' </summary>
    Friend WithEvents CreateBill As DevExpress.ExpressApp.Actions.SimpleAction
    ''' <summary>
    ''' Runs the Oracle import into BIS_PREPAYMENT_AGREEMENTS from the BIS_PREPAYMENT_AGREEMENTS
    ''' list view.
    ''' </summary>
    Friend WithEvents ImportPrePaymentAgreements As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents ImprotWPrePaymentAgreements As DevExpress.ExpressApp.Actions.SimpleAction

    ''' <summary>
    ''' RegisterActions(components) registers the actions held in the components container, so
    ''' InitializeComponent must fill that container first.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' Target required Views (via the TargetXXX properties) and create their Actions.
        RegisterActions(components)
    End Sub
    ''' <summary>
    ''' Subscriptions depend on View.Id, so each commit in one of these two detail views calls one
    ''' stored procedure through the matching handler.
    ''' </summary>
    Protected Overrides Sub OnActivated()
        If View.Id.Equals("BIS_CYCLES_DetailView") Then
            AddHandler ObjectSpace.Committed, AddressOf CycleSaved
        End If

        If View.Id.Equals("BIS_CHANGE_READING_NOTE_DetailView") Then
            AddHandler ObjectSpace.Committed, AddressOf ChangeReadingNoteSaved
        End If
        ' Perform various tasks depending on the target View.
    End Sub

    ''' <summary>
    ''' Both handlers are removed whatever the view was, because RemoveHandler on a delegate that
    ''' was never added does nothing. Removing them before the base call stops later commits of this
    ''' ObjectSpace from running the procedures.
    ''' </summary>
    Protected Overrides Sub OnDeactivated()
        RemoveHandler ObjectSpace.Committed, AddressOf CycleSaved
        RemoveHandler ObjectSpace.Committed, AddressOf ChangeReadingNoteSaved
        MyBase.OnDeactivated()
    End Sub

    ''' <summary>
    ''' Closes a cycle in three cases. With no reading sheets, it asks Yes/No before closing. When
    ''' any sheet still has "n" in its tenth column, it refuses. Otherwise it closes at once.
    ''' Closing writes CSTATUS 'c', which TransferAction and TranferToFund require.
    ''' </summary>
    Private Sub Close_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles Close.Execute

        Dim MyControl As GridControl
        Dim MyView As GridView

        ' TryCast to ListView yields Nothing in a detail view, so this line and the query below
        ' need a list view.
        MyControl = CType(TryCast(Me.View, DevExpress.ExpressApp.ListView).Editor.Control, GridControl)
        MyView = CType(MyControl.FocusedView, GridView)


        Dim ss As SelectStatementResult
        ' Only SelectedObjects(0) is used; any other selected cycles are ignored. The cycle Oid is
        ' matched as a quoted string against the CYCLES column.
        ss = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select * from BIS_CREATE_READINGS where CYCLES ='" & TryCast(TryCast(Me.View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_CYCLES).Oid.ToString & "'").ResultSet(0)
        Dim count As Integer = 0

        For Each row As SelectStatementResultRow In ss.Rows
            ' Values(9) is the tenth column of select *, so this test depends on the column order
            ' of BIS_CREATE_READINGS. Example: three sheets, two holding "n", give count 2, and
            ' closing is refused.
            If row.Values(9).Equals("n") Then
                count += 1
            End If
        Next


        ' The empty check must come first: with no rows count is also 0, and the final branch
        ' would then close the cycle without asking.
        If (ss.Rows.Count = 0) Then
            Dim result As Windows.Forms.DialogResult = XtraMessageBox.Show("لا يوجد كشوفات تنتمي للدورة الحالية ، هل تريد إغلاق الدورة ؟؟", "", MessageBoxButtons.YesNo)
            If result = Windows.Forms.DialogResult.Yes Then
                ' This branch also stamps LUDate and LUUser with the current user's Oid; the
                ' branch for sheets that are all settled does not.
                TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("update BIS_CYCLES set CSTATUS = 'c' , CYCLE_STATUSP = 'دورة مغلقة', CLOSE_DATE = GETDATE() , LUDate = GETDATE() , LUUser ='" & TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid.ToString & "' where Oid ='" & TryCast(TryCast(Me.View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_CYCLES).Oid.ToString & "'")
                XtraMessageBox.Show("تم إغلاق الدورة")
                ' The update goes straight to the database around XPO's object cache, so Refresh
                ' reloads the objects to show the new status.
                ObjectSpace.Refresh()
            Else

            End If

        ElseIf (count > 0) Then
            XtraMessageBox.Show("يجب ترحيل كافة الكشوفات التابعة للدورة الحالية قبل إغلاقها")
        Else
            TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("update BIS_CYCLES set CSTATUS = 'c' , CYCLE_STATUSP = 'دورة مغلقة', CLOSE_DATE = GETDATE() where Oid ='" & TryCast(TryCast(Me.View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_CYCLES).Oid.ToString & "'")
            XtraMessageBox.Show("تم إغلاق الدورة")
            ObjectSpace.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' On a BIS_CREATE_READINGS detail view, validates the sheet, links it to the newest open cycle
    ''' of its service type, commits, and then calls one of three stored procedures to generate the
    ''' readings.
    ''' </summary>
    Private Sub Open_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles Open.Execute
        Dim CreateReading As BIS_CREATE_READINGS = TryCast(View.CurrentObject, BIS_CREATE_READINGS)

        ' Service type is checked first because every later query uses SERVICE_TYPE.Oid.
        If IsNothing(CreateReading.SERVICE_TYPE) Then
            XtraMessageBox.Show("يجب اختيار نوع الخدمة")
            Exit Sub
        End If

        Dim AgreementsExisit As SelectStatementResult
        ' Any agreement row for the service type lets the method continue; only an empty result
        ' stops it.
        AgreementsExisit = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select * from BIS_AGREEMENTS where SERVICE_TYPE = '" & CreateReading.SERVICE_TYPE.Oid.ToString & "'").ResultSet(0)
        If AgreementsExisit.Rows.Length = 0 Then
            XtraMessageBox.Show("لا يوجد أي إشتراك ضمن الخدمة المختارة")
            Exit Sub
        End If

        Dim CycleExist As SelectStatementResult
        ' Only cycles whose CSTATUS is 'o' count here; with none for this service type, the method
        ' stops.
        CycleExist = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select * from BIS_CYCLES WHERE CSTATUS = 'o' and SERVICE_TYPE = '" & CreateReading.SERVICE_TYPE.Oid.ToString & "'").ResultSet(0)
        If CycleExist.Rows.Count = 0 Then
            XtraMessageBox.Show("كافة الدورات مغلقة ، قم بفتح دورة جديدة")
            Exit Sub
        End If
        ' Stops only when ALL_AREAS is false and both AREAS and CONSUMPTION_TYPE are empty. With
        ' ALL_AREAS true the check passes even if the other two are empty.
        If Not CreateReading.ALL_AREAS And IsNothing(CreateReading.AREAS) And IsNothing(CreateReading.CONSUMPTION_TYPE) Then
            XtraMessageBox.Show(" الرجاء اختيار المنطقة أو نوع الاستهلاك أو كل المناطق")
            Exit Sub
        End If

        Dim MAXVAL As Integer

        ' The open-cycle check above guarantees at least one BIS_CYCLES row for this service type,
        ' so MAX(CN) has a row to read. It picks the highest CN among the open cycles.
        MAXVAL = CType(TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("sELECT MAX(CN) FROM BIS_CYCLES WHERE CSTATUS = 'o' AND SERVICE_TYPE = '" & CreateReading.SERVICE_TYPE.Oid.ToString & "'").ResultSet(0).Rows(0).Values(0), Integer)


        ' CN is compared as a quoted string: MAXVAL 7 gives CN = '7'. Rows(0) takes the first
        ' matching CYCLE_NO.
        Dim cycleno As String = CType(TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("sELECT CYCLE_NO FROM BIS_CYCLES WHERE SERVICE_TYPE = '" & CreateReading.SERVICE_TYPE.Oid.ToString & "' and CN = '" & MAXVAL.ToString & "'").ResultSet(0).Rows(0).Values(0), String)
        ' FindObject returns the first BIS_CYCLES matching both CYCLE_NO and SERVICE_TYPE, or
        ' Nothing if there is no match.
        CreateReading.CYCLES = TryCast(Me.ObjectSpace, XPObjectSpace).Session.FindObject(Of BIS_CYCLES)(CriteriaOperator.Parse("CYCLE_NO ='" & cycleno.ToString & "' AND SERVICE_TYPE ='" & (CreateReading.SERVICE_TYPE.Oid.ToString) & "'"))

        ' The commit must come before the stored procedure. The sheet row and its CYCLES link must
        ' exist in the database when the procedure receives CreateReading.Oid.
        View.ObjectSpace.CommitChanges()

        Dim BillingCreateReadingsAllArea As SelectedData
        Dim BillingCreateReadingSpecificArea As SelectedData
        Dim CreateReadingsConsumptionType As SelectedData
        ' ALL_AREAS takes precedence, then AREAS, then CONSUMPTION_TYPE. Each procedure receives
        ' that selector, the service type Oid, the sheet Oid, the cycle number and the current
        ' user Oid.
        If CreateReading.ALL_AREAS Then
            BillingCreateReadingsAllArea = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("BillingCreateReadingsAllArea", New OperandValue(CreateReading.ALL_AREAS), New OperandValue(CreateReading.SERVICE_TYPE.Oid), New OperandValue(CreateReading.Oid), New OperandValue(cycleno), New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid))
            ' After success the action is disabled under the key "MyReason" and the view is made
            ' read-only, so this view cannot generate the same sheet twice.
            e.Action.Enabled.SetItemValue("MyReason", False)
            View.AllowEdit.SetItemValue("", False)
            ObjectSpace.Refresh()
            XtraMessageBox.Show("تم إنشاء قائمة القراءات بنجاح")

        Else

            If Not IsNothing(CreateReading.AREAS) Then
                BillingCreateReadingSpecificArea = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("BillingCreateReadingSpecificArea", New OperandValue(CreateReading.AREAS.AreaName), New OperandValue(CreateReading.SERVICE_TYPE.Oid), New OperandValue(CreateReading.Oid), New OperandValue(cycleno), New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid))
                e.Action.Enabled.SetItemValue("MyReason", False)
                View.AllowEdit.SetItemValue("", False)
                ObjectSpace.Refresh()
                XtraMessageBox.Show("تم إنشاء قائمة القراءات بنجاح")

            ElseIf Not IsNothing(CreateReading.CONSUMPTION_TYPE) Then
                ' Only the consumption-type path is wrapped in Try. On any exception,
                ' DeleteSavedData passes the sheet Oid to a cleanup procedure before the message
                ' is shown. Exceptions in the other two branches propagate to the caller.
                Try
                    CreateReadingsConsumptionType = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("CREATE_READINGS_CONSUMPTION_TYPE", New OperandValue(CreateReading.CONSUMPTION_TYPE.Oid), New OperandValue(CreateReading.SERVICE_TYPE.Oid), New OperandValue(CreateReading.Oid), New OperandValue(cycleno), New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid))
                    e.Action.Enabled.SetItemValue("MyReason", False)
                    View.AllowEdit.SetItemValue("", False)
                    ObjectSpace.Refresh()
                    XtraMessageBox.Show("تم إنشاء قائمة القراءات بنجاح")
                Catch ex As Exception
                    DeleteSavedData(CreateReading.Oid)
                    XtraMessageBox.Show("حدث خطأ ما يرجى المحاولة مرة أخرى")



                End Try
            End If


        End If
    End Sub


    ''' <summary>
    ''' Approves the readings of the sheet whose Oid is in DeActivateActions_ViewController.CRVal,
    ''' for the current cycle's service type, and then calls BillingCreateEWBills with the service
    ''' type, sheet, cycle and user.
    ''' </summary>
    Private Sub Bills_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles Bills.Execute
        Dim CountReadings As SelectStatementResult
        Dim cyc As BIS_CYCLES
        cyc = TryCast(View.CurrentObject, BIS_CYCLES)

        ' Any reading of the sheet with ReadingChanged = 0 blocks approval. Example: 120 readings
        ' with 3 unchanged give 3 rows, and the method exits.
        CountReadings = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select * from bis_readings where SERVICE_TYPE ='" & cyc.SERVICE_TYPE.Oid.ToString & "' And CREATE_READING ='" & DeActivateActions_ViewController.CRVal.ToString & "' and ReadingChanged = 0").ResultSet(0)
        If CountReadings.Rows.Count <> 0 Then
            XtraMessageBox.Show("يرجى إدخال القراءة الحالية لكافة القراءات في الكشف الحالي أو دمج القراءات في حالة عدم دمجها")
            Exit Sub

        ElseIf DeActivateActions_ViewController.status = "c" Then
            XtraMessageBox.Show("تم إعتماد القراءات مسبقاً للكشف الحالي")
            Exit Sub
        Else

        End If

        Dim BillingCreateEWBills As SelectedData
        BillingCreateEWBills = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("BillingCreateEWBills", New OperandValue(cyc.SERVICE_TYPE.Oid), New OperandValue(DeActivateActions_ViewController.CRVal), New OperandValue(cyc.Oid), New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid))

        ' The procedure writes outside XPO, so Refresh reloads the cycle and its readings.
        ObjectSpace.Refresh()
        XtraMessageBox.Show("تم إعتماد القراءات بنجاح")

    End Sub

    ''' <summary>
    ''' Transfers only cycles whose CSTATUS is "c", the value Close_Execute writes. The procedure's
    ''' service type and cycle Oid come from SelectedObjects(0) of a list view, while the check uses
    ''' CurrentObject, so both should be the same cycle.
    ''' </summary>
    Private Sub TransferAction_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles TransferAction.Execute
        Dim cyc As BIS_CYCLES
        cyc = TryCast(View.CurrentObject, BIS_CYCLES)

        If cyc.CSTATUS <> "c" Then
            XtraMessageBox.Show("يجب إغلاق الدورة قبل ترحيلها")
            Exit Sub
        Else
            Dim BillingTransferBillsToRMIS As SelectedData
            ' Arguments in order: service type Oid, cycle Oid, current user Oid.
            BillingTransferBillsToRMIS = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("BillingTransferBillsToRMIS", New OperandValue(TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_CYCLES).SERVICE_TYPE.Oid), New OperandValue(TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_CYCLES).Oid), New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid))
            XtraMessageBox.Show("تم ترحيل الدورة بنجاح إلى نظام الإيرادات")
            ObjectSpace.Refresh()
        End If

    End Sub


    ''' <summary>
    ''' Uses the same CSTATUS "c" guard as TransferAction, then calls BillingTrnasferBillsToFund for
    ''' the first selected cycle with its service type and the current user.
    ''' </summary>
    Private Sub TranferToFund_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles TranferToFund.Execute
        Dim cyc As BIS_CYCLES
        cyc = TryCast(View.CurrentObject, BIS_CYCLES)

        If cyc.CSTATUS <> "c" Then
            XtraMessageBox.Show("يجب إغلاق الدورة قبل ترحيلها")
            Exit Sub
        Else
            Dim serial As Integer = CType(TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select MAX(SerialNo) from tblJournalVoucherH").ResultSet(0).Rows(0).Values(0), Integer)
            serial = serial + 1

            Dim BillingTrnasferBillsToFund As SelectedData
            BillingTrnasferBillsToFund = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("BillingTrnasferBillsToFund", New OperandValue(TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_CYCLES).SERVICE_TYPE.Oid), New OperandValue(TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_CYCLES).Oid), New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid))
            XtraMessageBox.Show("تم ترحيل الدورة بنجاح إلى الأستاذ العام وتم إنشاء سند قيد ")
            ObjectSpace.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Opens a BIS_EDIT_READING_NOTE in a new window for the reading whose Oid is in the shared
    ''' ReadingOid. It stops when the cycle's TRANSFERVal is "t", when the reading has no bill yet,
    ''' or when the shared status is "1".
    ''' </summary>
    Private Sub EditReading_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles EditReading.Execute
        Dim cyc As BIS_CYCLES
        cyc = TryCast(View.CurrentObject, BIS_CYCLES)

        If cyc.TRANSFERVal = "t" Then
            XtraMessageBox.Show("لا يمكن تعديل القراءة ; لقد تم ترحيل الدورة")
        Else
            ' The note lives in a new object space, so every object assigned to it is fetched
            ' again by Oid from ObjSpace. Objects from this controller's space, such as cyc, are
            ' not assigned to it.
            Dim ObjSpace As DevExpress.ExpressApp.IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
            Dim reading As BIS_READINGS = ObjSpace.FindObject(Of BIS_READINGS)(CriteriaOperator.Parse("Oid = ?", DeActivateActions_ViewController.ReadingOid))
            If reading.BillStatus = False Then
                XtraMessageBox.Show("لم يتم إنشاء فاتورة للقراءة الحالية يمكن تعديل القراءة الحالية مباشرة")

            Else
                ' The bill is matched on agreement, cycle and participation values. It may be
                ' Nothing, and it is attached only when found (see the check below).
                Dim bill As BIS_BILL_HEADER = ObjSpace.FindObject(Of BIS_BILL_HEADER)(CriteriaOperator.Parse("AGREEMENT_NO = '" & DeActivateActions_ViewController.AgreementOid.ToString & "' and CYCLE_NO ='" & cyc.Oid.ToString & "' and PARTICIPATION_NO ='" & DeActivateActions_ViewController.PartNo.ToString & "'"))
                If DeActivateActions_ViewController.status = "1" Then
                    XtraMessageBox.Show("لم يتم إنشاء فاتورة للقراءة الحالية يمكنك تعديل القراءة يدوياً")
                    Exit Sub
                Else


                    Dim editReadingNote As BIS_EDIT_READING_NOTE = ObjSpace.CreateObject(Of BIS_EDIT_READING_NOTE)()
                    editReadingNote.BIS_READINGSs.Add(reading)
                    If Not IsNothing(bill) Then
                        editReadingNote.BIS_BILL_HEADERs.Add(bill)
                    End If
                    editReadingNote.NOTE_DATE = Today.Date
                    editReadingNote.CYCLE_NO = ObjSpace.FindObject(Of BIS_CYCLES)(CriteriaOperator.Parse("Oid = ?", cyc.Oid))
                    editReadingNote.PARTICIPATION_NO = ObjSpace.FindObject(Of BIS_CREATE_READINGS)(CriteriaOperator.Parse("Oid = ?", DeActivateActions_ViewController.CRVal))
                    editReadingNote.PREVIOUS_READING = DeActivateActions_ViewController.PreReading
                    editReadingNote.CUSTOMER = ObjSpace.FindObject(Of BIS_CUSTOMER)(CriteriaOperator.Parse("Oid = ?", DeActivateActions_ViewController.Customer))
                    Dim svp As New ShowViewParameters
                    ' The detail view is created on ObjSpace as the root view, so the new window
                    ' owns that space; SaveAction then runs inside it.
                    svp.CreatedView = Application.CreateDetailView(ObjSpace, "BIS_EDIT_READING_NOTE_DetailView", True, editReadingNote)
                    svp.TargetWindow = TargetWindow.NewWindow

                    Dim svs As New ShowViewSource(Frame, Nothing)
                    Application.ShowViewStrategy.ShowView(svp, svs)
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles two views. For an edit-reading note, it commits first so the note exists. Each
    ''' attached bill then gets BILL_STATUS 3 and a BillingCreateReadingByEditReading1 call. With no
    ''' bills, BillingCreateReadingByEditReading2 runs instead. For an edit-counter view, it writes
    ''' the new value into the reading's PREVIOUS_READING.
    ''' </summary>
    Private Sub SaveAction_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles SaveAction.Execute

        If View.Id.Equals("BIS_EDIT_READING_NOTE_DetailView") Then

            ObjectSpace.CommitChanges()
            Dim editReadingNote As BIS_EDIT_READING_NOTE = TryCast(View.CurrentObject, BIS_EDIT_READING_NOTE)
            ' SAVE_VAL and the disabling of the action run once per attached bill. EditReading
            ' attaches at most one bill, so with notes it creates this loop runs at most once.
            If editReadingNote.BIS_BILL_HEADERs.Count <> 0 Then
                For Each row As BIS_BILL_HEADER In editReadingNote.BIS_BILL_HEADERs
                    TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update BIS_BILL_HEADER Set BILL_STATUS = 3 where ( Oid ='" & Convert.ToString(row.Oid) & "')")
                    Dim BillingCreateReadingByEditReading1 As SelectedData
                    ' Arguments: bill Oid, new reading, shared sheet Oid, shared reading Oid,
                    ' shared service type, then the current user Oid.
                    BillingCreateReadingByEditReading1 = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("BillingCreateReadingByEditReading1", New OperandValue(row.Oid), New OperandValue(editReadingNote.NEW_READING), New OperandValue(DeActivateActions_ViewController.CRVal), New OperandValue(DeActivateActions_ViewController.ReadingOid), New OperandValue(DeActivateActions_ViewController.SerType), New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid))
                    editReadingNote.SAVE_VAL = True
                    e.Action.Enabled.SetItemValue("MyReason", False)
                Next
            Else
                Dim BillingCreateReadingByEditReading2 As SelectedData
                BillingCreateReadingByEditReading2 = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("BillingCreateReadingByEditReading2", New OperandValue(editReadingNote.NEW_READING), New OperandValue(DeActivateActions_ViewController.CRVal), New OperandValue(DeActivateActions_ViewController.ReadingOid), New OperandValue(DeActivateActions_ViewController.SerType), New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid))
                editReadingNote.SAVE_VAL = True
                e.Action.Enabled.SetItemValue("MyReason", False)
            End If
            ' The second commit stores SAVE_VAL = True, which was set after the first commit.
            ObjectSpace.CommitChanges()
        ElseIf View.Id.Equals("BIS_EDIT_COUNTER_DetailView") Then
            ' ServiceType, Cycle and Reading are checked in that order; the first empty one shows
            ' a message and nothing is written.
            Dim editcounter As BIS_EDIT_COUNTER = TryCast(View.CurrentObject, BIS_EDIT_COUNTER)
            If IsNothing(editcounter.ServiceType) Then
                XtraMessageBox.Show("حقل نوع الخدمة يجب أن لا يكون فارغاً")
            ElseIf IsNothing(editcounter.Cycle) Then
                XtraMessageBox.Show("حقل رقم الدورة يجب أن لا يكون فارغاً")


            ElseIf IsNothing(editcounter.Reading) Then
                XtraMessageBox.Show("حقل القراءة يجب أن لا يكون فارغاً")

            Else
                ' NewReading goes into PREVIOUS_READING of the chosen reading by direct SQL, and
                ' the commit then saves the BIS_EDIT_COUNTER object itself.
                TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update BIS_READINGS set PREVIOUS_READING ='" & editcounter.NewReading.ToString & "' where Oid ='" & editcounter.Reading.Oid.ToString & "'")
                ObjectSpace.CommitChanges()
            End If

        End If
    End Sub


    ''' <summary>
    ''' Passes a reading-sheet Oid to the ERROT_WHEN_CREATE_READINGS procedure; only Open_Execute's
    ''' Catch block calls it.
    ''' </summary>
    Private Function DeleteSavedData(ByVal OidVal As Guid)

        Dim ERRORT As SelectedData
        ERRORT = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("ERROT_WHEN_CREATE_READINGS", New OperandValue(OidVal))

    End Function
    ''' <summary>
    ''' Counts readings of the shared sheet that have current_reading = 0 and ReadingChanged = 0.
    ''' When there are none it only shows a message; otherwise BillingCombineReadings receives the
    ''' sheet Oid and the user.
    ''' </summary>
    Private Sub CombineReadings_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles CombineReadings.Execute
        Dim cyc As BIS_CYCLES
        cyc = TryCast(View.CurrentObject, BIS_CYCLES)


        Dim count As Object

        count = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select Count(Oid) from bis_readings where SERVICE_TYPE ='" & cyc.SERVICE_TYPE.Oid.ToString & "' And CREATE_READING ='" & DeActivateActions_ViewController.CRVal.ToString & "' and current_reading = 0 and ReadingChanged = 0").ResultSet(0).Rows(0).Values(0)

        ' count is an Object holding the scalar COUNT result, so the comparison uses late binding.
        ' Example: 5 readings not yet entered skip this branch and call the procedure.
        If count = 0 Then
            XtraMessageBox.Show("كافة القراءات مدخلة لا يوجد إشتراكات يمكن دمج قرائاتها")
        Else
            Dim combine As SelectedData
            combine = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("BillingCombineReadings", New OperandValue(DeActivateActions_ViewController.CRVal), New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid))
            XtraMessageBox.Show("تم دمج القراءات بنجاح")

            ObjectSpace.Refresh()

        End If

    End Sub

    ''' <summary>
    ''' Creates one bill for the reading in the shared ReadingOid. It refuses if the reading is
    ''' already billed or its CONSUMPTION_AMOUNT is 0; otherwise it calls
    ''' BillingCreateIndividualBill with the service type, sheet, cycle, user and reading Oid.
    ''' </summary>
    Private Sub CreateBill_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles CreateBill.Execute
        Dim cyc As BIS_CYCLES
        cyc = TryCast(View.CurrentObject, BIS_CYCLES)
        ' The reading is loaded through this controller's session, so the Refresh after the
        ' procedure reloads its BillStatus for the next run of this action.
        Dim reading As BIS_READINGS = TryCast(Me.ObjectSpace, XPObjectSpace).Session.FindObject(Of BIS_READINGS)(CriteriaOperator.Parse("Oid='" & DeActivateActions_ViewController.ReadingOid.ToString & "'"))

        If reading.BillStatus Then
            XtraMessageBox.Show("تم انشاء فاتورة للقراءة الحالية")
            Exit Sub
        ElseIf reading.CONSUMPTION_AMOUNT = 0 Then
            XtraMessageBox.Show("كمية الإستهلاك تساوي صفر لا يمكن إنشاء فاتورة")
            Exit Sub
        Else
        End If
        Dim ss As SelectedData = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("BillingCreateIndividualBill", New OperandValue(cyc.SERVICE_TYPE.Oid), New OperandValue(DeActivateActions_ViewController.CRVal), New OperandValue(cyc.Oid), New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid), New OperandValue(reading.Oid))
        ObjectSpace.Refresh()
        XtraMessageBox.Show("تم إنشاء الفاتورة بنجاح")
    End Sub
    ''' <summary>
    ''' Runs after every commit in BIS_CYCLES_DetailView, including saves of an existing cycle. On
    ''' each save it passes the cycle's service type, the cycle Oid and the user to
    ''' BillingCreateNewCycle.
    ''' </summary>
    Private Sub CycleSaved(ByVal sender As Object, ByVal e As EventArgs)


        Dim cycle As BIS_CYCLES
        cycle = TryCast(View.CurrentObject, BIS_CYCLES)

        Dim BillingCreateNewCycle As SelectedData
        BillingCreateNewCycle = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("BillingCreateNewCycle", New OperandValue(cycle.SERVICE_TYPE.Oid), New OperandValue(cycle.Oid), New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid))

    End Sub

    ''' <summary>
    ''' Builds an Oracle connection from the first RMIS_Settings row and reads active ABN_ABONE rows
    ''' (ABONE_DURUM 'A'). Each row not yet recorded in IMPORTED_DATA gets a
    ''' BIS_PREPAYMENT_AGREEMENTS row and an IMPORTED_DATA marker, while a borderless form shows a
    ''' progress bar.
    ''' </summary>
    Private Sub ImportPrePaymentAgreements_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles ImportPrePaymentAgreements.Execute
        Dim DBSettings As SelectStatementResultRow = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select DateSource ,UserName , Password from RMIS_Settings ").ResultSet(0).Rows(0)
        ' Data source, user and password are each wrapped in single quotes inside the connection
        ' string.
        Dim ConStr As String = "Data Source= '" & DBSettings.Values(0).ToString & "'; User Id='" & DBSettings.Values(1).ToString & "';Password='" & DBSettings.Values(2).ToString & "';"
        ' Using closes the Oracle connection at End Using, also when an exception leaves the
        ' block.
        Using connection As New OracleConnection(ConStr)
        connection.Open()
        Dim CurrentUser As SecuritySystemUser = TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Dim OraSelectString As String = "select * from ABN_ABONE where ABONE_DURUM = 'A'"
        Dim Comm As OracleCommand = New OracleCommand(OraSelectString, connection)
        Comm.CommandType = CommandType.Text
        Dim resultT As OracleDataReader = Comm.ExecuteReader
        Dim Cmd As New OracleCommand("select count(ABONE_ID) from ABN_ABONE where ABONE_DURUM = 'A'", connection)

        ' The active-row count sets the progress bar Maximum. Rows skipped as already imported do
        ' not step the bar, so it can stop short of 100 percent.
        Dim numberd As Integer = CType(Cmd.ExecuteScalar, Integer)
        Dim counting As Integer = 0
        Dim NotificationForm As New Form
        NotificationForm.Size = New Drawing.Size(300, 25)
        NotificationForm.FormBorderStyle = FormBorderStyle.None

        Dim BarNotification As New ProgressBarControl()

        BarNotification.Properties.ShowTitle = True

        BarNotification.Properties.Appearance.Options.UseFont = True
        BarNotification.Properties.Appearance.Font = New Font(BarNotification.Properties.Appearance.Font, FontStyle.Regular)

        BarNotification.Properties.Appearance.Options.UseTextOptions = True
        BarNotification.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

        BarNotification.Properties.Step = 1
        BarNotification.Properties.Minimum = 0
        BarNotification.Properties.PercentView = True
        NotificationForm.Controls.Add(BarNotification)
        BarNotification.Dock = DockStyle.Fill
        NotificationForm.StartPosition = FormStartPosition.CenterScreen
        NotificationForm.Show()
        BarNotification.Properties.Maximum = numberd
        Dim ExistCountVal As Integer = 0
        Dim count As Integer
        Dim snoIndex As Integer
        Dim AgreementDate As Date
        Dim Revenue As Guid
        Dim AgreementNaNomber As Boolean
        Dim IntegratedAgreementNo As Long
        Dim AgreementExist As Integer
        Dim ServiceAgreement As RMISSystem.Module.RMIS_AGREEMENTS


        While resultT.Read()
            ' ABONE_ID is matched against VoucherNo with VoucherType 2. Any earlier import of that
            ' subscription skips the row, so a rerun imports only new subscriptions.
            count = CType(TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select ISNULL(Count(VoucherNo),0) from IMPORTED_DATA where VoucherNo ='" & resultT.Item("ABONE_ID").ToString().Replace("'", "''") & "' and VoucherType= 2").ResultSet(0).Rows(0).Values(0), Integer)
            If count = 0 Then
                counting += 1
                ' SerialNo is recomputed as MAX + 1 for each row, and each insert lands before the
                ' next read. Example: an existing maximum of 40 gives 41, 42 and so on.
                snoIndex = CType(TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select max(SerialNo) from BIS_PREPAYMENT_AGREEMENTS").ResultSet(0).Rows(0).Values(0), Integer)
                snoIndex += 1

                AgreementDate = CType(resultT("KAYIT_TARIH"), Date)
                Revenue = CType(TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select ElectricityRevenue from RMIS_Settings").ResultSet(0).Rows(0).Values(0), Guid)
                ' A row is linked (AgreementStatus 1) only when ESKI_ABONE_NO is present, made
                ' only of digits, and matches an RMIS agreement under the electricity revenue.
                ' Every other row is inserted with status 0 and counted in ExistCountVal.
                If Not (resultT("ESKI_ABONE_NO") Is System.DBNull.Value) Then


                    ' A False result here means ESKI_ABONE_NO holds only letters and digits. A
                    ' value of digits only is then converted to an integer and used to look up an
                    ' RMIS agreement under the electricity revenue.
                    AgreementNaNomber = CheckForAlphaCharacters(resultT("ESKI_ABONE_NO"))
                    If AgreementNaNomber = False AndAlso Regex.IsMatch(resultT.Item("ESKI_ABONE_NO").ToString(), "^[0-9]+$") Then
                        ' Convert.ToInt32 limits digits-only values to the Int32 range, even
                        ' though IntegratedAgreementNo is a Long. A longer number throws here.
                        IntegratedAgreementNo = Convert.ToInt32(resultT.Item("ESKI_ABONE_NO").ToString())
                        ' The count matches SystemAgreementNo, while the next FindObject matches
                        ' PRE_AGREEMENT_ID, both under the same revenue.
                        AgreementExist = CType(TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select Count(Oid) From RMIS_AGREEMENTS where SystemAgreementNo = '" & IntegratedAgreementNo.ToString & "' and REVENUE = '" & Revenue.ToString & "'").ResultSet(0).Rows(0).Values(0), Integer)
                        If AgreementExist <> 0 Then
                            ServiceAgreement = TryCast(Me.ObjectSpace, XPObjectSpace).Session.FindObject(Of RMISSystem.Module.RMIS_AGREEMENTS)(CriteriaOperator.Parse("PRE_AGREEMENT_ID = '" & IntegratedAgreementNo.ToString & "' and REVENUE = '" & Revenue.ToString & "'"))
                            ' The linked row also carries AgreementNo and Customer from the RMIS
                            ' agreement. Dates use the format yyyy-MM-dd HH:mm:ss, and .Date makes
                            ' the time part zero. Single quotes in ABONE_ID and KULLANICI_KOD are
                            ' doubled.
                            TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into BIS_PREPAYMENT_AGREEMENTS (Oid , SerialNo , SystemAgreementNo ,SystemUser,AgreementDate,CRDate,CRUser,AgreementNo,Customer,LUDate,LUUser,AgreementStatus) values (NEWID() ,'" & snoIndex.ToString & "','" & resultT.Item("ABONE_ID").ToString().Replace("'", "''") & "','" & resultT.Item("KULLANICI_KOD").ToString().Replace("'", "''") & "','" & AgreementDate.Date.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Today.Date.ToString("yyyy-MM-dd HH:mm:ss") & "','" & CurrentUser.Oid.ToString & "','" & ServiceAgreement.Oid.ToString & "','" & ServiceAgreement.RMIS_CUSTOMER.Oid.ToString & "','" & Today.Date.ToString("yyyy-MM-dd HH:mm:ss") & "','" & CurrentUser.Oid.ToString & "',1)")
                        Else
                            TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into BIS_PREPAYMENT_AGREEMENTS (Oid , SerialNo , SystemAgreementNo ,SystemUser,AgreementDate,CRDate,CRUser,LUDate,LUUser,AgreementStatus) values (NEWID() ,'" & snoIndex.ToString & "','" & resultT.Item("ABONE_ID").ToString().Replace("'", "''") & "','" & resultT.Item("KULLANICI_KOD").ToString().Replace("'", "''") & "','" & AgreementDate.Date.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Today.Date.ToString("yyyy-MM-dd HH:mm:ss") & "','" & CurrentUser.Oid.ToString & "','" & Today.Date.ToString("yyyy-MM-dd HH:mm:ss") & "','" & CurrentUser.Oid.ToString & "',0)")
                            ExistCountVal = ExistCountVal + 1
                        End If
                    Else
                        TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into BIS_PREPAYMENT_AGREEMENTS (Oid , SerialNo , SystemAgreementNo ,SystemUser,AgreementDate,CRDate,CRUser,LUDate,LUUser,AgreementStatus) values (NEWID() ,'" & snoIndex.ToString & "','" & resultT.Item("ABONE_ID").ToString().Replace("'", "''") & "','" & resultT.Item("KULLANICI_KOD").ToString().Replace("'", "''") & "','" & AgreementDate.Date.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Today.Date.ToString("yyyy-MM-dd HH:mm:ss") & "','" & CurrentUser.Oid.ToString & "','" & Today.Date.ToString("yyyy-MM-dd HH:mm:ss") & "','" & CurrentUser.Oid.ToString & "',0)")
                        ExistCountVal = ExistCountVal + 1
                    End If

                Else
                    TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into BIS_PREPAYMENT_AGREEMENTS (Oid , SerialNo , SystemAgreementNo ,SystemUser,AgreementDate,CRDate,CRUser,LUDate,LUUser,AgreementStatus) values (NEWID() ,'" & snoIndex.ToString & "','" & resultT.Item("ABONE_ID").ToString().Replace("'", "''") & "','" & resultT.Item("KULLANICI_KOD").ToString().Replace("'", "''") & "','" & AgreementDate.Date.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Today.Date.ToString("yyyy-MM-dd HH:mm:ss") & "','" & CurrentUser.Oid.ToString & "','" & Today.Date.ToString("yyyy-MM-dd HH:mm:ss") & "','" & CurrentUser.Oid.ToString & "',0)")
                    ExistCountVal = ExistCountVal + 1
                End If
                ' The marker is written for every imported row in all branches, and the duplicate
                ' check above depends on it in later runs.
                TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into IMPORTED_DATA (Oid,VoucherNo,CRUser,CRDate,VoucherType) values (NEWID(),'" & resultT.Item("ABONE_ID").ToString().Replace("'", "''") & "','" & CurrentUser.Oid.ToString & "',GETDATE(),2 )")
                ' The bar steps by 1 per imported row. Update repaints it at once because the loop
                ' runs on the UI thread without processing messages.
                BarNotification.PerformStep()
                BarNotification.Update()

            End If

        End While
        NotificationForm.Close()
        NotificationForm.Dispose()

        ' counting holds the number of imported rows and ExistCountVal the number left unlinked.
        ' Example: 10 imported with 2 unlinked show the partial-success message; 0 imported show
        ' the nothing-new message.
        If counting > 0 Then
            If ExistCountVal = 0 Then
                XtraMessageBox.Show("تم إستيراد الإشتراكات بنجاح")
            Else

                XtraMessageBox.Show(" تم إستيراد الإشتراكات بنجاح ، ولكن يوجد بعض الإشتراكات لا يوجد لها بيانات معرفة في نظام الإيرادات")

            End If
            ObjectSpace.Refresh()

        Else
            XtraMessageBox.Show("لا يوجد اشتراكات غير مضافة إلى النظام")
        End If
        End Using

    End Sub

    ''' <summary>
    ''' Returns True when the string contains any character other than a to z or 0 to 9, ignoring
    ''' case, and False otherwise; an empty string gives False. Example: "AB12" gives False and
    ''' "12-3" gives True. No return type is declared, so the result is an Object.
    ''' </summary>
    Function CheckForAlphaCharacters(ByVal StringToCheck As String)
        Dim NoOfAlphaChars As Integer = 0
        Dim ValidInputCheckRE As System.Text.RegularExpressions.Match
        ValidInputCheckRE = Regex.Match(StringToCheck, "[^a-z0-9]", RegexOptions.IgnoreCase)
        If ValidInputCheckRE.Success Then NoOfAlphaChars += 1

        If (NoOfAlphaChars = 0) Then
            Return False
        Else
            Return True

        End If
    End Function

    Private Sub ImprotWPrePaymentAgreements_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles ImprotWPrePaymentAgreements.Execute


    End Sub

    ''' <summary>
    ''' Runs after every commit in BIS_CHANGE_READING_NOTE_DetailView. It passes the user, the
    ''' note's customer, its total amount, the revenue of its agreement, its serial number and the
    ''' agreement Oid to RMISChangeCounterReadingNote, so Customer, Agreement and Agreement.REVENUE
    ''' must be set when saving.
    ''' </summary>
    Private Sub ChangeReadingNoteSaved(ByVal sender As Object, ByVal e As EventArgs)


        Dim note As BIS_CHANGE_READING_NOTE
        note = TryCast(View.CurrentObject, BIS_CHANGE_READING_NOTE)

        Dim RMISChangeCounterReadingNote As SelectedData
        RMISChangeCounterReadingNote = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISChangeCounterReadingNote", New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid), New OperandValue(note.Customer.Oid), New OperandValue(note.TotalAmount), New OperandValue(note.Agreement.REVENUE.Oid), New OperandValue(note.SerialNo), New OperandValue(note.Agreement.Oid))
    End Sub


End Class
