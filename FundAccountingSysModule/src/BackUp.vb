' Adds a "BackUp" action in the Edit category to views of DBbackUp objects, enabled only when
' exactly one object is selected. Running it flags the selected object by setting its ToUpdate
' property to True and does nothing else here.
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions


Public Class BackUp
    Inherits ViewController

    Private components As System.ComponentModel.IContainer
    Private CurrentObj As DBbackUp

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim backupbtn As New SimpleAction(Me, "BackUp", "Edit")
        backupbtn.Caption = "BackUp"
        backupbtn.TargetObjectType = GetType(DBbackUp)
        backupbtn.SelectionDependencyType = SelectionDependencyType.RequireSingleObject
        AddHandler backupbtn.Execute, AddressOf backupbtn_Execute
    End Sub

    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub
    Protected Overrides Sub OnDeactivated()
        MyBase.OnDeactivated()
    End Sub

    Private Sub backupbtn_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs)
        ' CurrentObject is assigned to the DBbackUp field without an explicit cast, and the
        ' single-object rule means exactly one object is selected when this runs.
        CurrentObj = View.CurrentObject
        CurrentObj.ToUpdate = True

    End Sub
End Class
