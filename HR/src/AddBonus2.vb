Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Data.Filtering

''' <summary>
''' Runs a stored procedure with the current record's bonus value. This controller makes no role
''' check.
''' </summary>
Public Class AddBonus2

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        RegisterActions(components)
        ' Target required Views (via the TargetXXX properties) and create their Actions.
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

    Private Sub AddBonus_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles AddBonus.Execute
        Dim currentRec As TestObjectForBonus = CType(Me.View.CurrentObject, TestObjectForBonus)
        ' CInt rounds fractions half to even: 2.5 becomes 2 and 3.5 becomes 4.
        Dim myBzValue As Integer = CInt(currentRec.BonusValue)

        Dim myXPSession As DevExpress.Xpo.Session = CType(Me.ObjectSpace, XPObjectSpace).Session
        ' The procedure runs directly on the session's connection. The commit persists pending
        ' edits, and the refresh reloads what the procedure changed.
        myXPSession.ExecuteSproc("AddBounsesForEmpsAtView", New OperandValue(myBzValue))

        Me.ObjectSpace.CommitChanges()
        Me.ObjectSpace.Refresh()

    End Sub
End Class
