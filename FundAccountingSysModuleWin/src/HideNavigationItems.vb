' Hides main-window navigation items for every user except "Admin". Items are hidden by license
' settings, by fixed item or view ids, and by the user's roles. When the frame is assigned, the
' controller finds ShowNavigationItemController, opens an object space, reads the license type
' from the GeneralSetting whose SerialNo is 1, and subscribes to NavigationItemCreated.
' navigationItemCreated then runs for each navigation item and deactivates it with
' Active.SetItemValue whenever one of its checks fails.
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Data.Filtering
Imports HR
Imports Store
Partial Public Class HideNavigationItems
    Inherits WindowController

    Public Sub New()
        ' Restricting to the main window limits this controller to the frame that holds the
        ' navigation.
        TargetWindowType = WindowType.Main
    End Sub

    Private showNavigationItemController As DevExpress.XtraPrinting.Control.Native.NavigationController
    Private navigationController As ShowNavigationItemController
    ''' <summary>
    ''' Becomes True after the first subscription; while it is True, OnFrameAssigned neither opens
    ''' another object space nor subscribes again.
    ''' </summary>
    Private CheckNavigation As Boolean = False
    ''' <summary>
    ''' Kept open so navigationItemCreated can query LicenseProgramDescription rows for each item.
    ''' </summary>
    Private objectSpace As IObjectSpace
    Private LicenseType As LicenseProgramType
    Private LicenseProgramDescription As LicenseProgramDescription
    Protected Overrides Sub OnFrameAssigned()
        ' Detaches from any previously stored navigation controller before looking up the one for
        ' the new frame.
        UnsubscribeFromEvents()

        MyBase.OnFrameAssigned()
        navigationController = Frame.GetController(Of ShowNavigationItemController)()
        If (navigationController IsNot Nothing) And CheckNavigation = False Then
            objectSpace = Application.CreateObjectSpace

            ' If no GeneralSetting has SerialNo 1, FindObject returns Nothing and reading
            ' LicenseSystemType throws NullReferenceException.
            LicenseType = objectSpace.FindObject(Of GeneralSetting)(New BinaryOperator("SerialNo", 1)).LicenseSystemType 
            AddHandler navigationController.NavigationItemCreated, AddressOf navigationItemCreated
            CheckNavigation = True
        End If
    End Sub

    Private Sub UnsubscribeFromEvents()
        If navigationController IsNot Nothing Then
            RemoveHandler navigationController.NavigationItemCreated, AddressOf navigationItemCreated
            navigationController = Nothing
        End If
    End Sub
    Private Sub navigationItemCreated(ByVal sender As Object, ByVal e As NavigationItemCreatedEventArgs)
        ' The user named exactly "Admin" skips every check below and sees all items.
        If Not SecuritySystem.CurrentUserName = "Admin" Then
            Dim ChoiceItem As DevExpress.ExpressApp.Actions.ChoiceActionItem = e.NavigationItem
            Dim ModelObjectView = TryCast(DirectCast(e.NavigationItem.Model, IModelNavigationItem).View, IModelObjectView)
            ' Matches on both the license type and the item id; if no row matches, the license
            ' check leaves the item untouched.
            LicenseProgramDescription = objectSpace.FindObject(Of LicenseProgramDescription)(New BinaryOperator("LicenseProgramType", LicenseType) And New BinaryOperator("NavigationName", ChoiceItem.Id))
            If Not IsNothing(LicenseType) Then
                If Not IsNothing(LicenseProgramDescription) Then
                    If Not LicenseProgramDescription.Visible Then
                        ' Active is a list of keyed booleans. A single False entry makes the item
                        ' inactive, whatever other keys hold.
                        e.NavigationItem.Active.SetItemValue(ChoiceItem.Id, False)
                    End If
                End If
            End If
            If ChoiceItem.Id.Equals("Users") Then
                e.NavigationItem.Active.SetItemValue(ChoiceItem.Id, False)
            End If
            If ChoiceItem.Id.Equals("CreateEmployeesPlan") Then
                ' The item is hidden if any role is not a supervisor. For example, roles
                ' {supervisor, employee} hide it. A role that is not an ExtendedSecurityRole makes
                ' TryCast return Nothing, and reading IsSupervisor then throws.
                For Each v As Object In SecuritySystem.CurrentUser.Roles
                    If Not TryCast(v, ExtendedSecurityRole).IsSupervisor Then
                        e.NavigationItem.Active.SetItemValue(ChoiceItem.Id, False)
                    End If
                Next
            End If
            If ModelObjectView IsNot Nothing Then
                Dim typeInfo = XafTypesInfo.Instance.FindTypeInfo(ModelObjectView.ModelClass.Name)
                If ModelObjectView.Id.Equals("HrEmployee_UserRole_ListView") Then
                    For Each v As Object In SecuritySystem.CurrentUser.Roles
                        ' Hidden unless every role is named "HR Role"; this check uses the key
                        ' "UserRole" instead of the item id.
                        If Not TryCast(v, ExtendedSecurityRole).Name = "HR Role" Then
                            e.NavigationItem.Active.SetItemValue("UserRole", False)
                        End If
                    Next
                End If
                ' Any role with IsEmployee set hides these five forum and supervisor list views.
                If ModelObjectView.Id.Equals("EmployeeLoanH_ListView_ForSupervisior") Or ModelObjectView.Id.Equals("Vacation_HrForum_ListView") Or ModelObjectView.Id.Equals("Vacation_AdminForum_ListView") Or ModelObjectView.Id.Equals("Leave_HrForum_ListView") Or ModelObjectView.Id.Equals("Leave_AdminForum_ListView") Then
                    For Each v As Object In SecuritySystem.CurrentUser.Roles
                        If TryCast(v, ExtendedSecurityRole).IsEmployee Then
                            e.NavigationItem.Active.SetItemValue(ModelObjectView.Id, False)
                        End If
                    Next
                End If
                ' And and AndAlso bind tighter than Or, so this reads (type is Vacation And id is
                ' Vacation_HrForum_ListView) Or id is Leave_HrForum_ListView.
                ' Leave_HrForum_ListView therefore matches whatever its type.
                If typeInfo IsNot Nothing AndAlso typeInfo.Type Is GetType(HR.Vacation) And ModelObjectView.Id.Equals("Vacation_HrForum_ListView") Or ModelObjectView.Id.Equals("Leave_HrForum_ListView") Then
                    For Each v As Object In SecuritySystem.CurrentUser.Roles
                        If Not TryCast(v, ExtendedSecurityRole).Name = "HR Role" Then
                            e.NavigationItem.Active.SetItemValue(ModelObjectView.Id, False)
                        End If
                    Next
                End If
            End If
        End If
    End Sub
End Class
