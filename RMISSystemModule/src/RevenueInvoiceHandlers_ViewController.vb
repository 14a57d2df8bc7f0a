' Restricts a view controller to views whose objects are tblRMISRevenueInvoiceH and registers any
' actions held in its component container. Its lifecycle overrides only defer to the base class.
Imports System
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.Xpo
Imports DevExpress.Persistent
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.XtraPrinting
Imports DevExpress.Data.Filtering

Public Class RevenueInvoiceHandlers_ViewController
    Inherits ViewController

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As IContainer)
        ' Chains to the parameterless constructor so that the container, the actions and the
        ' target type are set up before the controller joins the designer's container.
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is created in InitializeComponent and is disposed only on an explicit Dispose
        ' call, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
        ' With TargetObjectType set, XAF activates this controller only in views of
        ' tblRMISRevenueInvoiceH objects.
        TargetObjectType = GetType(tblRMISRevenueInvoiceH)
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


    Protected Overrides Sub OnFrameAssigned()
        MyBase.OnFrameAssigned()

    End Sub

    Private Sub standardController_ObjectCreated(ByVal sender As Object, ByVal e As ObjectCreatedEventArgs)

    End Sub

End Class
