' Adds F1 field help to XAF detail views. When a view's controls are created, a KeyDown handler is
' attached to each property editor that has a control. Pressing F1 in one of those controls works
' out the field name and builds a key from it and the view's object type, then looks that key up
' as a HelpClass record. A user holding an administrative role gets an input box to write or edit
' the text, which is saved at once. Any other user sees the stored text in a message box, or
' nothing if no record exists.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.XtraEditors
Public Class HelpClassController
    Inherits ViewController(Of DetailView)
    ''' <summary>
    ''' Shared across all instances of this controller, so it holds whichever view last created its
    ''' controls or last handled an administrative F1 press.
    ''' </summary>
    Public Shared NHView As View
    ''' <summary>
    ''' Field name found by the latest F1 press; it is shared, and each name search starts by
    ''' resetting it to an empty string.
    ''' </summary>
    Private Shared focusedItem As String
    Public Shared focusedControl As System.Windows.Forms.Control
#Region "initializeComponentVB"
    Sub New()
        InitializeComponent()
        Me.RegisterActions(Me.components)
    End Sub
#End Region
#Region "https://www.devexpress.com/Support/Center/Question/Details/955"
    ''' <summary>
    ''' Returns the view's property editors, or Nothing when no view is attached; the cast to
    ''' CompositeView is what gives access to GetItems.
    ''' </summary>
    Private Function GetEditors() As IList(Of PropertyEditor)
        If IsNothing(Me.View) Then
            Return Nothing
        End If
        Return DirectCast(Me.View, CompositeView).GetItems(Of PropertyEditor)()
    End Function
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' Hooks ControlsCreated rather than the editors directly, because editor controls are
        ' created only when this event fires; OnDeactivated removes the handler so a reactivated
        ' controller does not subscribe twice.
        AddHandler MyBase.View.ControlsCreated, AddressOf View_ControlesCreated
    End Sub
    Protected Overrides Sub OnDeactivated()
        RemoveHandler MyBase.View.ControlsCreated, AddressOf View_ControlesCreated
        MyBase.OnDeactivated()
    End Sub
    Private Sub View_ControlesCreated(ByVal sender As Object, ByVal e As EventArgs)
        Dim myFlag As Boolean = False
        For Each item As PropertyEditor In DirectCast(MyBase.View, CompositeView).GetItems(Of PropertyEditor)()
            ' An editor whose control has not been created gives Nothing here and gets no KeyDown
            ' handler.
            Dim ctrl As System.Windows.Forms.Control = CType(item.Control, System.Windows.Forms.Control)
            If Not IsNothing(ctrl) Then

                AddHandler ctrl.KeyDown, AddressOf keyPressed
            End If
        Next
        NHView = MyBase.View
    End Sub
    Private keysPressed As New HashSet(Of System.Windows.Forms.Keys)()
    Private Sub keyPressed(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        ' Only F1 is handled; every other key passes through untouched.
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then

            ' ActiveControl is the inner control that has focus; its Parent's name is read below
            ' as the first source of the field name.
            Dim c As DevExpress.XtraLayout.LayoutControl = TryCast(View.Control, DevExpress.XtraLayout.LayoutControl)
            Dim currentfocusedControl As System.Windows.Forms.Control = c.ActiveControl
            Dim myFlag As Boolean = False
            ' The TryCasts give Nothing for other editor types, and a name without "(" makes
            ' Substring throw. Errors are skipped and the variable stays Nothing. Error skipping is
            ' switched off again after the last of these lines.
            On Error Resume Next
            ' Keeps the part of the editor's name before the first "(", so a name such as
            ' Amount(Edit) yields Amount; only the variable that matches the sender's editor type
            ' can get a value.
            Dim LicupEditName As String = TryCast(sender, DevExpress.ExpressApp.Win.Editors.LookupEdit).Name.Substring(0, TryCast(sender, DevExpress.ExpressApp.Win.Editors.LookupEdit).Name.IndexOf("(")).ToString
            On Error Resume Next
            Dim EnumEditName As String = TryCast(sender, DevExpress.ExpressApp.Win.Editors.EnumEdit).Name.Substring(0, TryCast(sender, DevExpress.ExpressApp.Win.Editors.EnumEdit).Name.IndexOf("(")).ToString
            On Error Resume Next
            Dim BoolEditName As String = TryCast(sender, DevExpress.ExpressApp.Win.Editors.BooleanEdit).Name.Substring(0, TryCast(sender, DevExpress.ExpressApp.Win.Editors.BooleanEdit).Name.IndexOf("(")).ToString
            On Error Resume Next
            Dim IntegerEditName As String = TryCast(sender, DevExpress.ExpressApp.Win.Editors.IntegerEdit).Name.Substring(0, TryCast(sender, DevExpress.ExpressApp.Win.Editors.IntegerEdit).Name.IndexOf("(")).ToString
            On Error Resume Next
            Dim DoubleEditName As String = TryCast(sender, DevExpress.ExpressApp.Win.Editors.DoubleEdit).Name.Substring(0, TryCast(sender, DevExpress.ExpressApp.Win.Editors.DoubleEdit).Name.IndexOf("(")).ToString
            On Error GoTo 0


            ' Scans the current user's roles; the first administrative role found switches to edit
            ' mode and ends the loop, so no later role is checked.
            For Each role As ExtendedSecurityRole In DevExpress.ExpressApp.SecuritySystem.CurrentUser.Roles

                If role.IsAdministrative = True Then
                    myFlag = True
                    NHView = MyBase.View


                    Dim HelpStr As String = ""

                    focusedItem = ""
                    ' The parent name is tried first; if it is non-empty but has no "(",
                    ' focusedItem stays empty and no input box appears. Only an empty parent name
                    ' falls back to the sender's editor names, in the order lookup, enum, Boolean,
                    ' integer, double.
                    If Not c.ActiveControl.Parent.Name.Equals("") Then
                        If c.ActiveControl.Parent.Name.IndexOf("(") >= 0 Then
                            focusedItem = c.ActiveControl.Parent.Name.Substring(0, c.ActiveControl.Parent.Name.IndexOf("(")).ToString
                        End If
                    Else
                        If LicupEditName <> "" Then
                            focusedItem = LicupEditName
                        Else
                            If EnumEditName <> "" Then
                                focusedItem = EnumEditName
                            Else
                                If BoolEditName <> "" Then
                                    focusedItem = BoolEditName
                                Else
                                    If IntegerEditName <> "" Then
                                        focusedItem = IntegerEditName
                                    Else
                                        If DoubleEditName <> "" Then
                                            focusedItem = DoubleEditName
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                    If focusedItem <> "" Then

                        ' Joins field and object type, so field Amount gives "Amount/" followed by
                        ' the type info text, and the same field name on different business
                        ' classes gets separate help.
                        Dim RefID As String = focusedItem + "/" + Me.View.ObjectTypeInfo.ToString
                        Dim HELPITEM As HelpClass = Me.ObjectSpace.FindObject(Of HelpClass)(New DevExpress.Data.Filtering.BinaryOperator("ReferrerncelID", RefID))
                        ' Cancelling the input box saves no new record, because InputBox
                        ' returns an empty string on Cancel.
                        If IsNothing(HELPITEM) Then
                            HelpStr = InputBox(RefID, focusedItem)
                            If HelpStr <> "" Then
                                HELPITEM = Me.ObjectSpace.CreateObject(Of HelpClass)()
                                HELPITEM.CRDate = Now
                                HELPITEM.NativeName = focusedItem
                                HELPITEM.ReferrerncelID = RefID
                                HELPITEM.NativeText = HelpStr
                                Me.ObjectSpace.CommitChanges()
                            End If
                        Else

                            ' The existing text is offered as the default; an empty result,
                            ' whether from Cancel or a cleared box, leaves the record unchanged,
                            ' while an accepted edit also stamps LUDate.
                            HelpStr = InputBox(RefID, focusedItem, HELPITEM.NativeText)

                            If Not HelpStr Is Nothing Then
                                If HelpStr <> "" Then
                                    HELPITEM.NativeText = HelpStr
                                    HELPITEM.LUDate = Now
                                    Me.ObjectSpace.CommitChanges()
                                End If
                            End If
                        End If

                    End If
                    Exit For
                End If
            Next
            ' Non-administrative path: the same name search runs, but the help record is only
            ' read, never created or changed.
            If myFlag = False Then
                focusedItem = ""
                If Not c.ActiveControl.Parent.Name.Equals("") Then
                    If c.ActiveControl.Parent.Name.IndexOf("(") >= 0 Then
                        focusedItem = c.ActiveControl.Parent.Name.Substring(0, c.ActiveControl.Parent.Name.IndexOf("(")).ToString
                    End If
                Else
                    If LicupEditName <> "" Then
                        focusedItem = LicupEditName
                    Else
                        If EnumEditName <> "" Then
                            focusedItem = EnumEditName
                        Else
                            If BoolEditName <> "" Then
                                focusedItem = BoolEditName
                            Else
                                If IntegerEditName <> "" Then
                                    focusedItem = IntegerEditName
                                Else
                                    If DoubleEditName <> "" Then
                                        focusedItem = DoubleEditName
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                Dim RefID As String = focusedItem + "/" + Me.View.ObjectTypeInfo.ToString
                Dim HELPITEM As HelpClass = Me.ObjectSpace.FindObject(Of HelpClass)(New DevExpress.Data.Filtering.BinaryOperator("ReferrerncelID", RefID))
                ' When no record matches, nothing is shown, so F1 on a field without help does
                ' nothing for these users.
                If Not IsNothing(HELPITEM) Then
                    XtraMessageBox.Show(HELPITEM.NativeText, HELPITEM.NativeName)
                End If

            End If

        End If

    End Sub
    Private Sub keyup(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        keysPressed.Clear()

    End Sub

#End Region

    Private Sub ShowInputMSG(sender As [Object])
    End Sub
    Private Sub ShowMSG(sender As [Object])
    End Sub
End Class
