' Adds two actions that work on the EmployeeFundH shown as the view's current object. Each handler
' reaches the XPO session by casting the object space to XPObjectSpace and looks up the signed-in
' user. It passes the fund's Oid and then the user's Oid to a stored procedure, then shows a
' confirmation message box.
Imports Microsoft.VisualBasic
Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Data.Filtering

Partial Public Class EmployeeFundsController
    Inherits ViewController

    Public Sub New()
        InitializeComponent()
        ' InitializeComponent creates the components container, and RegisterActions then reads it,
        ' so this order must be kept.
        RegisterActions(components)
    End Sub
    Protected Overrides Sub OnActivated()

        MyBase.OnActivated()
    End Sub
    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()
    End Sub
    Protected Overrides Sub OnDeactivated()
        MyBase.OnDeactivated()
    End Sub
    Private Sub StopFundForAllEmployee_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles StopFundForAllEmployee.Execute
        Dim FundH As EmployeeFundH = CType(View.CurrentObject, EmployeeFundH)
        ' With no current object, for example an empty list view, the action does nothing.
        If FundH Is Nothing Then Return
        ' The cast throws if the view's object space is not an XPObjectSpace.
        Dim currentSession As Session = CType(Me.ObjectSpace, XPObjectSpace).Session
        Dim currentUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser = currentSession.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        ' Parameters are positional, fund key first and user key second. The message box appears
        ' only if the call returns without throwing.
        currentSession.ExecuteSproc("StopFundForAllEmployee", New OperandValue() {New OperandValue(FundH.Oid), New OperandValue(currentUser.Oid)})

        DevExpress.XtraEditors.XtraMessageBox.Show("تم إيقاف هذا الصندوق عن جميع الموظفين")
    End Sub
    Private Sub AddFundForAllEmployee_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles AddFundForAllEmployee.Execute
        Dim FundH As EmployeeFundH = CType(View.CurrentObject, EmployeeFundH)
        If FundH Is Nothing Then Return
        Dim currentSession As Session = CType(Me.ObjectSpace, XPObjectSpace).Session
        Dim currentUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser = currentSession.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)

        ' This uses the same parameter order as the stop action; only the procedure name differs.
        currentSession.ExecuteSproc("AddFundsForAllEmployee", New OperandValue() {New OperandValue(FundH.Oid), New OperandValue(currentUser.Oid)})

        DevExpress.XtraEditors.XtraMessageBox.Show("تم إضافة هذا الصندوق لجميع الموظفين")
    End Sub

End Class
