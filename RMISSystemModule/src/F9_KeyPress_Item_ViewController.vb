' Opens a lookup popup when F9 or Space is pressed in an editable text editor of two detail views,
' and writes a chosen customer back into the invoice being edited. Once the view's controls exist,
' keyPressed is attached to each text editor. keyPressed stores the focused layout item's name in
' the shared focusedItem, builds a list view in a fresh object space and shows it as a popup with
' a DialogController. LookupDialogOK_Execute then uses focusedItem to decide which property to
' fill.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Xpo

Public Class F9_KeyPress_Item_ViewController
    Inherits ViewController(Of DetailView)

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Runs the parameterless constructor first, so components and actions exist, then adds this
    ''' controller to the given container, which disposes it along with its other components.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Sub New(Container As IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on explicit disposal, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent so that components is not Nothing when actions are
        ' registered into it.
        RegisterActions(components)
    End Sub

    ''' <summary>
    ''' Holds the customer that was last the current object. It is set when a customer view's
    ''' controls are created and on each key press, and is Nothing when the current object is not a
    ''' customer.
    ''' </summary>
    Private sharedCustomer As tblRMISCustomer
    ''' <summary>
    ''' Shared, so every instance of this controller sees the same value; keyPressed sets it and
    ''' LookupDialogOK_Execute reads it after the popup is confirmed.
    ''' </summary>
    Public Shared focusedItem As String
    ''' <summary>
    ''' Returns Nothing rather than an empty list when no view is attached.
    ''' </summary>
    Private Function GetEditors() As IList(Of PropertyEditor)
        If IsNothing(View) Then
            Return Nothing
        End If

        Return View.GetItems(Of PropertyEditor)()
    End Function


    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()

        ' Controls do not exist yet at activation, so the editor hooks wait for ControlsCreated.
        AddHandler View.ControlsCreated, AddressOf View_ControlesCreated

    End Sub

    Protected Overrides Sub OnDeactivated()
        ' Uses the same method reference as the AddHandler, so a later activation does not stack a
        ' second handler.
        RemoveHandler View.ControlsCreated, AddressOf View_ControlesCreated
        MyBase.OnDeactivated()
    End Sub

    Private Sub View_ControlesCreated(sender As Object, e As EventArgs)

        ' Only these two view ids get the key hook; any other detail view still reaches the
        ' customer check below.
        If View.Id.Equals("OutPatientInvoices_DetailView") _
            Or View.Id.Equals("RMISCancellationNoteH_DetailView") _
            Then
            For Each propertyEditor As PropertyEditor In View.GetItems(Of PropertyEditor)()
                ' Only controls that are DevExpress TextEdit instances, including subclasses, are
                ' hooked; other casts yield Nothing and are skipped.
                Dim container As Control = TryCast(propertyEditor.Control, DevExpress.XtraEditors.TextEdit)
                If Not IsNothing(container) Then
                    ' Removing before adding keeps exactly one subscription per editor if
                    ' ControlsCreated fires again for the same controls.
                    RemoveHandler container.KeyDown, AddressOf keyPressed
                    AddHandler container.KeyDown, AddressOf keyPressed
                End If
            Next

        End If

        ' Needs an exact type match, so a view of a tblRMISCustomer subclass leaves sharedCustomer
        ' as it was.
        If View.ObjectTypeInfo.Type Is GetType(tblRMISCustomer) Then
            sharedCustomer = TryCast(View.CurrentObject, tblRMISCustomer)
        End If
    End Sub



    Private Sub keyPressed(sender As Object, e As KeyEventArgs)
        ' The detail view's root control is taken as a LayoutControl, and its ActiveControl is the
        ' editor that has focus.
        Dim datalayout As DevExpress.XtraLayout.LayoutControl = TryCast(CType(View, DetailView).Control, DevExpress.XtraLayout.LayoutControl)
        Dim activeCnt As Control = datalayout.ActiveControl
        sharedCustomer = TryCast(View.CurrentObject, tblRMISCustomer)
        If e.KeyCode = Keys.F9 Or e.KeyCode = Keys.Space Then

            If datalayout.ActiveControl.Parent.Name.Contains("(") Then
                ' The layout item name is cut at its first "(", e.g. "CustomerName(5)" gives
                ' "CustomerName". A name without "(" is skipped.
                focusedItem = datalayout.ActiveControl.Parent.Name.Substring(0, datalayout.ActiveControl.Parent.Name.IndexOf("(")).ToString
                ' sender is the editor that raised KeyDown; a read-only editor never opens a
                ' popup.
                If (TryCast(sender, DevExpress.XtraEditors.BaseEdit)).Properties.ReadOnly = False Then

                    If View.Id.Equals("OutPatientInvoices_DetailView") Then
                        ' Only the CustomerName item opens the customer lookup; any other item
                        ' returns without showing anything.
                        Select Case focusedItem
                            Case "CustomerName"
                            Case Else : Return
                        End Select


                        ' The popup gets its own object space, so the customer it returns is not
                        ' in this view's session; see the re-fetch in LookupDialogOK_Execute.
                        Dim objectSpace1 As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
                        Dim CustomerCollectionSource As CollectionSource = CType(Application.CreateCollectionSource(objectSpace1, GetType(tblRMISCustomer), "tblRMISCustomer_LookupListView"), CollectionSource)


                        Dim lookupParams As ShowViewParameters = New ShowViewParameters()

                        lookupParams.CreatedView = Application.CreateListView("tblRMISCustomer_LookupListView", CustomerCollectionSource, True)

                        ' Shows the list in a popup over the current window. The DialogController
                        ' added next is the only controller in the list, so Controllers(0) below
                        ' refers to it.
                        lookupParams.TargetWindow = TargetWindow.Current
                        lookupParams.Context = TemplateContext.PopupWindow
                        lookupParams.Controllers.Add(Application.CreateController(Of DialogController))

                        Dim dial As SimpleAction = CType(lookupParams.Controllers(0).Actions("DialogOK"), SimpleAction)
                        ' Routes OK processing to LookupDialogOK_Execute; the note lookup below
                        ' uses the same handler.
                        AddHandler lookupParams.Controllers(0).Actions("DialogOK").ProcessCreatedView, AddressOf LookupDialogOK_Execute

                        AddHandler CType(lookupParams.CreatedView, DevExpress.ExpressApp.ListView).ProcessSelectedItem, AddressOf ProcessSelectedItem
                        ' This controller's frame is the source, with no source action.
                        Dim src = New ShowViewSource(Frame, Nothing)
                        Application.ShowViewStrategy.ShowView(lookupParams, src)
                    ElseIf View.Id.Equals("RMISCancellationNoteH_DetailView") Then
                        Select Case focusedItem
                            ' Only the NoteNo item opens the note lookup.
                            Case "NoteNo"
                            Case Else : Return
                        End Select


                        Dim objectSpace1 As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
                        ' Lists RMISDBDetail objects. LookupDialogOK_Execute acts only when
                        ' focusedItem is CustomerName, so picking a note changes no property here.
                        Dim NoteCollectionSource As CollectionSource = CType(Application.CreateCollectionSource(objectSpace1, GetType(RMISDBDetail), "RMISDBCancellationNote_listView"), CollectionSource)


                        Dim lookupParams As ShowViewParameters = New ShowViewParameters()

                        lookupParams.CreatedView = Application.CreateListView("RMISDBCancellationNote_listView", NoteCollectionSource, True)

                        lookupParams.TargetWindow = TargetWindow.Current
                        lookupParams.Context = TemplateContext.PopupWindow
                        lookupParams.Controllers.Add(Application.CreateController(Of DialogController))

                        Dim dial As SimpleAction = CType(lookupParams.Controllers(0).Actions("DialogOK"), SimpleAction)
                        AddHandler lookupParams.Controllers(0).Actions("DialogOK").ProcessCreatedView, AddressOf LookupDialogOK_Execute

                        AddHandler CType(lookupParams.CreatedView, DevExpress.ExpressApp.ListView).ProcessSelectedItem, AddressOf ProcessSelectedItem
                        Dim src = New ShowViewSource(Frame, Nothing)
                        Application.ShowViewStrategy.ShowView(lookupParams, src)

                    End If

                End If
            End If
        End If


    End Sub


    Private Sub ProcessSelectedItem(sender As Object, e As EventArgs)
        If IsNothing(sharedCustomer) = False Then

        End If
    End Sub

    Private Sub LookupDialogOK_Execute(sender As Object, e As SimpleActionExecuteEventArgs)
        ' Each TryCast yields Nothing on a type mismatch; when the view's object is not an
        ' invoice, nothing is changed.
        Dim inv As tblRMISRevenueInvoiceH = TryCast(View.CurrentObject, tblRMISRevenueInvoiceH)
        Dim sCustomer As tblRMISCustomer = TryCast(e.CurrentObject, tblRMISCustomer)
        If IsNothing(inv) = False Then
            ' The selected customer lives in the popup's object space, so it is found again by
            ' SerialNo in this view's session before it is assigned. For example, picking a
            ' customer whose SerialNo is 42 assigns the session object matching "42".
            If focusedItem.Equals("CustomerName") Then inv.tblRMISCustomer = TryCast(ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISCustomer)(CriteriaOperator.Parse("SerialNo = ?", sCustomer.SerialNo.ToString))
        End If

    End Sub
End Class
