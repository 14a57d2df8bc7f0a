' Fills in two fields of each new tblRMISRevenue created through the frame's
' NewObjectViewController. The revenue type is chosen from the list view the object was created
' in, and the serial number continues the numbering within that type. The subscription is made
' once the frame is assigned, and the other lifecycle overrides only defer to the base class.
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
Public Class RevenuesHandlers_ViewController
    Inherits ViewController

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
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
        components = New System.ComponentModel.Container()
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Limits activation of this controller to views of tblRMISRevenue objects.
        TargetObjectType = GetType(tblRMISRevenue)
    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
    End Sub

    Protected Overrides Sub OnFrameAssigned()
        MyBase.OnFrameAssigned()
        ' NewObjectViewController raises ObjectCreated after its New action creates an object, so
        ' handling it here lets defaults be set before the user edits the record.
        Dim droppedController As NewObjectViewController = Frame.GetController(Of NewObjectViewController)()
        AddHandler droppedController.ObjectCreated, AddressOf RevenueObjectCreated
    End Sub

    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()
    End Sub

    Protected Overrides Sub OnDeactivated()
        MyBase.OnDeactivated()
    End Sub

    ''' <summary>
    ''' Each of the four list view Ids pairs an enum member with the number used in the criteria
    ''' string, and the two must stay in step for the serial to count the right records. Any other
    ''' view leaves the new object untouched.
    ''' </summary>
    Private Sub RevenueObjectCreated(ByVal sender As Object, ByVal e As ObjectCreatedEventArgs)
        If Me.View.Id.Equals("HospitalRevenues_ListView") Then
           DirectCast(e.CreatedObject, tblRMISRevenue).RevenueType = RevType.مرضى
            ' Session.Evaluate computes MAX(RTSerialNo) over stored revenues that match the type
            ' criterion, and the code adds one: if type 1 revenues hold serials 4, 9 and 12, the
            ' new one gets 13.
            DirectCast(e.CreatedObject, tblRMISRevenue).RTSerialNo = (TryCast(Me.ObjectSpace, XPObjectSpace)).Session.Evaluate(GetType(tblRMISRevenue), CriteriaOperator.Parse("MAX(RTSerialNo)"), CriteriaOperator.Parse("RevenueType = 1")) + 1
        ElseIf Me.View.Id.Equals("StudentsHospitalRevenues_ListView") Then
            DirectCast(e.CreatedObject, tblRMISRevenue).RevenueType = RevType.كلية_التمريض
            DirectCast(e.CreatedObject, tblRMISRevenue).RTSerialNo = (TryCast(Me.ObjectSpace, XPObjectSpace)).Session.Evaluate(GetType(tblRMISRevenue), CriteriaOperator.Parse("MAX(RTSerialNo)"), CriteriaOperator.Parse("RevenueType = 3")) + 1

        ElseIf Me.View.Id.Equals("MembersHospitalRevenues_ListView") Then
            DirectCast(e.CreatedObject, tblRMISRevenue).RevenueType = RevType.هيئة_عامة
            DirectCast(e.CreatedObject, tblRMISRevenue).RTSerialNo = (TryCast(Me.ObjectSpace, XPObjectSpace)).Session.Evaluate(GetType(tblRMISRevenue), CriteriaOperator.Parse("MAX(RTSerialNo)"), CriteriaOperator.Parse("RevenueType = 2")) + 1

        ElseIf Me.View.Id.Equals("DonorsHospitalRevenues_ListView") Then
            DirectCast(e.CreatedObject, tblRMISRevenue).RevenueType = RevType.مانحين_متبرعين
            DirectCast(e.CreatedObject, tblRMISRevenue).RTSerialNo = (TryCast(Me.ObjectSpace, XPObjectSpace)).Session.Evaluate(GetType(tblRMISRevenue), CriteriaOperator.Parse("MAX(RTSerialNo)"), CriteriaOperator.Parse("RevenueType = 4")) + 1
        End If
    End Sub

End Class
