Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports System.Data.SqlClient

Imports DevExpress.ExpressApp.Security
Imports DevExpress.XtraEditors
''' <summary>
''' Toolbar controller that records a holiday over the HolidayForAll date range.
''' </summary>
Public Class AddHolidayForAllEmployees
    ' Inherits from ViewController (http://documentation.devexpress.com/#Xaf/CustomDocument2526).
    ' ViewController is a base class that can be used to create controllers for both Windows Forms and ASP.NET applications.

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(Container As IContainer)
        Me.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows.Forms Form Designer.
        InitializeComponent()

        'Place any initialization after the InitializeComponent() call.
        Me.RegisterActions(Me.components)
    End Sub

    Protected Overrides Sub OnFrameAssigned()
        MyBase.OnFrameAssigned()

        ' Perform various tasks depending on the target Frame.
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' Perform various tasks depending on the target View.
    End Sub
    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()
        ' Access and customize the target View control.
    End Sub
    Protected Overrides Sub OnDeactivated()
        ' Unsubscribe from previously subscribed events and release other references and resources.
        MyBase.OnDeactivated()
    End Sub

    Private Sub AddHoliday_Execute(sender As Object, e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles AddHoliday.Execute

        ' Pending form edits are saved and reloaded so the dialog reads the stored dates.
        Me.ObjectSpace.CommitChanges()
        Me.ObjectSpace.Refresh()

        Dim HFA As HolidayForAll = Me.View.CurrentObject
        ' The day count is inclusive: the 1st to the 3rd gives DateDiff 2, plus 1, so 3 days.
        Dim x As Integer = MsgBox(" سوف يتم إضافة عطلة للموظفين خلال الفترة من " & CDate(HFA.StartDate.Date) & " إلى " & CDate(HFA.EndDate.Date) & Environment.NewLine & Environment.NewLine & "                                           عدد أيام العطلة هو " & (DateDiff(DateInterval.Day, HFA.StartDate.Date, HFA.EndDate.Date) + 1) & " يوم ", vbQuestion + vbYesNo, "إضافة عطلة")
        If x = vbYes Then

            If HFA.StartDate = DateTime.MinValue Or HFA.EndDate = DateTime.MinValue Then
                XtraMessageBox.Show("رجاء إدخال تاريخ البداية والنهاية")
                Exit Sub
            End If

            ' These steps move the start to 23:59:59 of the previous day, so the 5th at 10:15:30
            ' becomes the 4th at 23:59:59.
            HFA.StartDate = HFA.StartDate.AddHours(23 - HFA.StartDate.Hour)
            HFA.StartDate = HFA.StartDate.AddMinutes(59 - HFA.StartDate.Minute)
            HFA.StartDate = HFA.StartDate.AddSeconds(59 - HFA.StartDate.Second)
            HFA.StartDate = HFA.StartDate.AddDays(-1)
            ' Only the hour is set here, so the 7th at 00:00 becomes the 7th at 23:00.
            HFA.EndDate = HFA.EndDate.AddHours(23 - HFA.EndDate.Hour)

            ' The dates are not passed to the procedure, so the adjusted values are saved before
            ' it runs.
            Me.ObjectSpace.CommitChanges()

            If IsNothing(HFA.StartDate) Or IsNothing(HFA.EndDate) Then
                XtraMessageBox.Show("رجاء إدخال تاريخ البداية والنهاية")
            Else
                Dim Sess As DevExpress.Xpo.Session = CType(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session
                ' Flag 0 covers all employees; flag 1 covers the chosen sub-department.
                If IsNothing(HFA.SubDepartment) Then
                    Sess.ExecuteSproc("AddHoliday", New DevExpress.Data.Filtering.OperandValue(Convert.ToString(HFA.Notes)), New DevExpress.Data.Filtering.OperandValue(0))
                Else
                    Sess.ExecuteSproc("AddHoliday", New DevExpress.Data.Filtering.OperandValue(Convert.ToString(HFA.Notes)), New DevExpress.Data.Filtering.OperandValue(1))
                End If
                ' This clears the form's fields in the table directly, and the refresh below loads
                ' the emptied values into the view.
                Sess.ExecuteNonQuery(" Update HolidayForAll set StartDate = NULL , EndDate = NULL , SubDepartment = NULL , Notes = NULL ")
                XtraMessageBox.Show("تم إضافة العطلة بنجاح")
            End If

        End If

            Me.ObjectSpace.CommitChanges()
            Me.ObjectSpace.Refresh()

    End Sub
End Class
