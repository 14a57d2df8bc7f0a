' Fills in numbering and the customer type when a tblRMISCustomer is created from one of several
' customer views. Once the frame is assigned, the controller subscribes to
' NewObjectViewController.ObjectCreated. The handler picks a customer kind from the current view's
' Id. It sets CTSerialNo to the highest value already stored for that Customer_Type plus one, sets
' the kind's own number to the highest over all customers plus one, and sets Customer_Type.
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports FundAccountingSys.Module

''' <summary>
''' Setting TargetObjectType in the constructor means the controller is active only in views of
''' tblRMISCustomer.
''' </summary>
Public Class CustomersHandlers_ViewController
    Inherits ViewController

    ''' <summary>
    '''  Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Chains to the parameterless constructor first, so actions and the target type are set up
    ''' before the controller joins the container.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    ''' <summary>
    '''  Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">True is managed resources should be disposed; otherwise, False.</param>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer container is released only on explicit disposal, not from a finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "VSDesignerGeneratedCode"

    ''' <summary>
    '''  Required method for Designer support - do not modify
    '''  the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
    End Sub
#End Region

    ''' <summary>
    ''' InitializeComponent must run before RegisterActions, because it creates the components
    ''' container that RegisterActions receives.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' This call is required by the Component Designer.
        InitializeComponent()

        ' Register your components here.
        RegisterActions(components)

        ' Specify the ViewController's target View (Object View, ListView, etc.) using the TargetXXX properties.
        TargetObjectType = GetType(tblRMISCustomer)
    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
    End Sub

    ''' <summary>
    ''' The handler is attached here because the frame, and so its NewObjectViewController, exists
    ''' only after assignment.
    ''' </summary>
    Protected Overrides Sub OnFrameAssigned()
        MyBase.OnFrameAssigned()



        Dim newController As NewObjectViewController = Frame.GetController(Of NewObjectViewController)()
        AddHandler newController.ObjectCreated, AddressOf standardController_ObjectCreated
    End Sub
#Region "DebugCode"
    ''' <summary>
    ''' Runs for every object created in the frame; views whose Id is not listed leave the new
    ''' object untouched.
    ''' </summary>
    Private Sub standardController_ObjectCreated(ByVal sender As Object, ByVal e As ObjectCreatedEventArgs)
        If View.Id.Equals("HospitalMembersCustomers_ListView") Or View.Id.Equals("HospitalMembersCustomers_DetailView") Then
            ' CTSerialNo is the largest CTSerialNo stored among Customer_Type 4 rows plus one, so
            ' a maximum of 120 gives 121. The query reads stored rows, so customers created but
            ' not yet saved are not counted.
            CType(e.CreatedObject, tblRMISCustomer).CTSerialNo = CLng(CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select MAX(CTSerialNo) from tblRMISCustomer where Customer_Type= 4").ResultSet(0).Rows(0).Values(0) + 1)
            ' The empty CriteriaOperator.And() puts no condition on Evaluate, so MemberNo is the
            ' maximum across all customers plus one, regardless of type.
            CType(e.CreatedObject, tblRMISCustomer).MemberNo = CLng(CType(ObjectSpace, XPObjectSpace).Session.Evaluate(GetType(tblRMISCustomer), CriteriaOperator.Parse("MAX(MemberNo)"), CriteriaOperator.And()) + 1)
            CType(e.CreatedObject, tblRMISCustomer).Customer_Type = CustomerTypeEnum.عضو
        ElseIf View.Id.Equals("HospitalStudentsCustomers_ListView") Or View.Id.Equals("HospitalStudentsList_DetailView") Then
            ' Students follow the same pattern, with CTSerialNo counted within Customer_Type 3 and
            ' StudentNo taken over all customers.
            CType(e.CreatedObject, tblRMISCustomer).CTSerialNo = CLng(CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select MAX(CTSerialNo) from tblRMISCustomer where Customer_Type= 3").ResultSet(0).Rows(0).Values(0) + 1)
            CType(e.CreatedObject, tblRMISCustomer).StudentNo = CLng(CType(ObjectSpace, XPObjectSpace).Session.Evaluate(GetType(tblRMISCustomer), CriteriaOperator.Parse("MAX(StudentNo)"), CriteriaOperator.And()) + 1)
            CType(e.CreatedObject, tblRMISCustomer).Customer_Type = CustomerTypeEnum.طالب
        ElseIf View.Id.Equals("HospitalPatientsCustomers_ListView") Or View.Id.Equals("tblRMISCustomer_LookupListView") Then
            ' For patients, CTSerialNo is counted within Customer_Type 1 and PatientNo is taken
            ' over all customers.
            CType(e.CreatedObject, tblRMISCustomer).CTSerialNo = CLng(CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select MAX(CTSerialNo) from tblRMISCustomer where Customer_Type= 1").ResultSet(0).Rows(0).Values(0) + 1)
            CType(e.CreatedObject, tblRMISCustomer).PatientNo = CLng(CType(ObjectSpace, XPObjectSpace).Session.Evaluate(GetType(tblRMISCustomer), CriteriaOperator.Parse("MAX(PatientNo)"), CriteriaOperator.And()) + 1)
            CType(e.CreatedObject, tblRMISCustomer).Customer_Type = CustomerTypeEnum.مريض
        ElseIf View.Id.Equals("HospitalPayorsCustomers_ListView") Then
            ' For payors, CTSerialNo is counted within Customer_Type 2 and PayorNo is taken over
            ' all customers.
            CType(e.CreatedObject, tblRMISCustomer).CTSerialNo = CLng(CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select MAX(CTSerialNo) from tblRMISCustomer where Customer_Type= 2").ResultSet(0).Rows(0).Values(0) + 1)
            CType(e.CreatedObject, tblRMISCustomer).PayorNo = CLng(CType(ObjectSpace, XPObjectSpace).Session.Evaluate(GetType(tblRMISCustomer), CriteriaOperator.Parse("MAX(PayorNo)"), CriteriaOperator.And()) + 1)
            CType(e.CreatedObject, tblRMISCustomer).Customer_Type = CustomerTypeEnum.جهة_تأمين
        ElseIf View.Id.Equals("HospitalDonorsCustomers_ListView") Then
            ' For donors, CTSerialNo is counted within Customer_Type 5 and DonorsNo is taken over
            ' all customers.
            CType(e.CreatedObject, tblRMISCustomer).CTSerialNo = CLng(CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select MAX(CTSerialNo) from tblRMISCustomer where Customer_Type= 5").ResultSet(0).Rows(0).Values(0) + 1)
            CType(e.CreatedObject, tblRMISCustomer).DonorsNo = CLng(CType(ObjectSpace, XPObjectSpace).Session.Evaluate(GetType(tblRMISCustomer), CriteriaOperator.Parse("MAX(DonorsNo)"), CriteriaOperator.And()) + 1)
            CType(e.CreatedObject, tblRMISCustomer).Customer_Type = CustomerTypeEnum.مانحين_متبرعين
        End If
    End Sub
#End Region
End Class
