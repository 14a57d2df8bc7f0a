' On the journal voucher detail view, watches the voucher-type editor and, when the chosen type
' has SerialNo 2, opens a modal list of months used to date the voucher. View_ControlCreated hooks
' the editor once its controls exist. Property_LeaveEditor resolves the typed text to a
' tblJVoucherType, stores it on the voucher and opens the popup. MonthSelected_Execute then sets
' both voucher dates from the picked month and refreshes the view.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.XtraEditors

Public Class MonthPopUp
    Inherits DevExpress.ExpressApp.ViewController(Of DevExpress.ExpressApp.DetailView)

    Private Isleaved As Boolean = False
    Private NAME_PROPERTY_EDITOR As DevExpress.ExpressApp.Editors.PropertyEditor
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub
    Private components As System.ComponentModel.IContainer
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Register controller actions for instant editors (http://www.devexpress.com/Support/Center/e/T69784.aspx).
        RegisterActions(components)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        AddHandler Me.View.ControlsCreated, AddressOf View_ControlCreated
    End Sub
    Protected Overrides Sub OnDeactivated()
        RemoveHandler Me.View.ControlsCreated, AddressOf View_ControlCreated
        MyBase.OnDeactivated()
    End Sub
    ''' <summary>
    ''' Any failure while hooking the editor is caught and ignored, for example a missing
    ''' tblJVoucherType item or a control that is not a TextEdit. The view is then left without this
    ''' behaviour.
    ''' </summary>
    Private Sub View_ControlCreated(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim frm10 As String = Me.View.Id
            Select Case frm10
                ' Only this view Id is handled; other detail views get no editor hook.
                Case "FundAccountingSys.Module.tblJournalVoucherH_DetailView"
                    NAME_PROPERTY_EDITOR = TryCast(CType(Me.View, DevExpress.ExpressApp.CompositeView).FindItem("tblJVoucherType"), DevExpress.ExpressApp.Editors.PropertyEditor)
                    AddHandler TryCast(CType(NAME_PROPERTY_EDITOR, DevExpress.ExpressApp.Editors.ViewItem).Control, TextEdit).EditValueChanged, AddressOf Property_LeaveEditor
            End Select

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Runs on EditValueChanged, not on leaving the editor; IsModified limits it to changes made in
    ''' the editor.
    ''' </summary>
    Private Sub Property_LeaveEditor(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim B As DevExpress.XtraEditors.TextEdit = CType(sender, DevExpress.XtraEditors.TextEdit)
        If B.IsModified Then
            Dim AccVoucher As tblJournalVoucherH = Me.View.CurrentObject
            Dim D As tblJVoucherType = AccVoucher.tblJVoucherType

            If Not IsNothing(B.EditValue) Then
                ' The editor text is matched against NativeName of tblJVoucherType in the
                ' voucher's object space.
                Dim jvt As tblJVoucherType = Me.ObjectSpace.FindObject(Of tblJVoucherType)((DevExpress.Data.Filtering.CriteriaOperator.Parse("NativeName = ?", B.EditValue.ToString())))
                AccVoucher.tblJVoucherType = jvt
                Dim IsOpenMonthListView As ListView
                ' Only the voucher type with SerialNo 2 asks for a month.
                If jvt.SerialNo = 2 Then
                    ' The month list gets its own object space, which is disposed when the list
                    ' view closes.
                    Dim Newos As IObjectSpace = Application.CreateObjectSpace()
                    Dim MonthList As CollectionSource = New CollectionSource(Newos, GetType(OpenedClosedMonths))
                    ' Lists only OpenedClosedMonths whose JournalVoucher equals 1.
                    MonthList.Criteria.Add("IsOpenMonth", New BinaryOperator("JournalVoucher", 1))
                    IsOpenMonthListView = Application.CreateListView("OpenedClosedMonths_ListView_ForJournalVoucher", MonthList, False)
                    AddHandler IsOpenMonthListView.Closed, Sub(s As Object, ev As EventArgs) Newos.Dispose()

                    Dim monthViewParameters As ShowViewParameters = New ShowViewParameters(IsOpenMonthListView)
                    monthViewParameters.TargetWindow = TargetWindow.NewModalWindow
                    monthViewParameters.Context = TemplateContext.PopupWindow
                    monthViewParameters.Controllers.Add(Application.CreateController(Of DialogController)())
                    Dim Accpt As SimpleAction = CType(monthViewParameters.Controllers(0).Actions("DialogOK"), SimpleAction)

                    ' The handler is bound to this controller instance, so Me.View in it is still
                    ' the journal voucher detail view.
                    AddHandler Accpt.ProcessCreatedView, AddressOf MonthSelected_Execute
                    Application.ShowViewStrategy.ShowView(monthViewParameters, New ShowViewSource(Me.Frame, Nothing))

                End If
            End If

        End If


    End Sub


    ''' <summary>
    ''' Uses the first selected month, and the dates it sets fall in the current year.
    ''' </summary>
    Private Sub MonthSelected_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs)
        Dim AccVoucher As tblJournalVoucherH = TryCast(Me.View.CurrentObject, tblJournalVoucherH)

        Dim dt1 As Date = Now
        ' DateSerial rolls an overflowing month into the next year. MonthOrder 12 gives January 1
        ' of next year, and one day less is December 31; MonthOrder 2 gives the last day of
        ' February, 28 or 29.
        dt1 = DateSerial(dt1.Year, CType(e.SelectedObjects(0), OpenedClosedMonths).MonthOrder + 1, 1)
        AccVoucher.JournalVoucheDate = dt1.AddDays(-1)

        Dim AccVoucher1 As tblJournalVoucherH = TryCast(Me.View.CurrentObject, tblJournalVoucherH)

        Dim dt As Date = Now
        dt = DateSerial(dt.Year, CType(e.SelectedObjects(0), OpenedClosedMonths).MonthOrder + 1, 1)
        ' FinancialOperationDate receives the same month-end date as JournalVoucheDate.
        AccVoucher1.FinancialOperationDate = dt.AddDays(-1)

        ' Refreshes the view so its editors show the new dates.
        Me.View.Refresh()


    End Sub
End Class
