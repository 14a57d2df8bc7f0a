' Lets a security role hide navigation items by name. The role keeps the names in one text field,
' separated by semicolons or commas. When its permissions are gathered, it adds one
' NavigationItemPermission for each name. NavigationItemPermissionRequestProcessor answers a
' NavigationItemPermissionRequest from a permission dictionary: it denies the request when any
' stored name equals the requested item and grants it otherwise. A request's hash key combines its
' type name and item name, so requests for the same item share one key.
Option Explicit On
Option Strict On
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Persistent.Base.General
Imports DevExpress.Persistent.Validation

''' <summary>
''' The Appearance rule hides the HiddenNavigationItems layout item whenever the role's
''' IsAdministrative criterion is true.
''' </summary>
<DefaultClassOptions, ImageName("BO_Role"), Appearance("HideHiddenNavigationItemsForAdministrators", AppearanceItemType := "LayoutItem", TargetItems := "HiddenNavigationItems", Visibility := DevExpress.ExpressApp.Editors.ViewItemVisibility.Hide, Criteria := "IsAdministrative")> _
Public Class CustomSecurityRole
    Inherits SecuritySystemRole
    
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    
    Private _HiddenNavigationItems As String
    
    Public Property HiddenNavigationItems As String
        Get
            Return _HiddenNavigationItems
        End Get
        Set(ByVal value As String)
            ' SetPropertyValue writes the backing field and raises XPO change notification, so the
            ' edit is tracked for saving.
            SetPropertyValue(Of String)("HiddenNavigationItems", _HiddenNavigationItems, value)
        End Set
    End Property
    
    ''' <summary>
    ''' Starts from the base permissions and appends one NavigationItemPermission for each listed
    ''' name. For example, "Reports; Users,Tasks" splits into three names, which are trimmed to
    ''' Reports, Users and Tasks.
    ''' </summary>
    Protected Overrides Function GetPermissionsCore() As System.Collections.Generic.IEnumerable(Of DevExpress.ExpressApp.Security.IOperationPermission)
        Dim permissions As System.Collections.Generic.List(Of DevExpress.ExpressApp.Security.IOperationPermission) = New System.Collections.Generic.List(Of DevExpress.ExpressApp.Security.IOperationPermission)()
        permissions.AddRange(MyBase.GetPermissionsCore())
        ' Null or empty text adds no navigation permissions. Adjacent separators produce an empty
        ' name, and that name is still added.
        If Not String.IsNullOrEmpty(Me.HiddenNavigationItems) Then
            Dim items As String() = Me.HiddenNavigationItems.Split(New Char() {";"c, ","c})
            For Each item As String In items
                permissions.Add(New NavigationItemPermission(item.Trim()))
            Next
        End If
        Return permissions
    End Function
End Class

Public Class NavigationItemPermission
    Implements DevExpress.ExpressApp.Security.IOperationPermission
    
    Public Sub New(ByVal hiddenNavigationItem As String)
        m_hiddenNavigationItem = hiddenNavigationItem
    End Sub
    
    Private m_hiddenNavigationItem As String
    
    ''' <summary>
    ''' Every instance reports this same operation name, whatever its item.
    ''' </summary>
    Public ReadOnly Property Operation As String Implements DevExpress.ExpressApp.Security.IOperationPermission.Operation
        Get
            Return "NavigateToItem"
        End Get
    End Property
    
    Public Property HiddenNavigationItem As String
        Get
            Return m_hiddenNavigationItem
        End Get
        Set(ByVal value As String)
            m_hiddenNavigationItem = value
        End Set
    End Property
End Class

Public Class NavigationItemPermissionRequest
    Implements DevExpress.ExpressApp.Security.IPermissionRequest
    
    Public Sub New(ByVal navigationItem As String)
        Me.m_navigationItem = navigationItem
    End Sub
    
    Private m_navigationItem As String
    
    Public Property NavigationItem As String
        Get
            Return Me.m_navigationItem
        End Get
        Set(ByVal value As String)
            Me.m_navigationItem = value
        End Set
    End Property
    
    Public Function GetHashObject() As Object Implements DevExpress.ExpressApp.Security.IPermissionRequest.GetHashObject
        ' Two requests for the same item give equal keys, because the key depends only on the type
        ' name and NavigationItem.
        Return String.Format("{0} - {1}", Me.GetType().FullName, Me.NavigationItem)
    End Function
End Class

Public Class NavigationItemPermissionRequestProcessor
    Inherits DevExpress.ExpressApp.Security.PermissionRequestProcessorBase(Of NavigationItemPermissionRequest)
    
    ''' <summary>
    ''' The permission dictionary passed in by the caller. IsGranted reads only its
    ''' NavigationItemPermission entries.
    ''' </summary>
    Private permissions As DevExpress.ExpressApp.Security.IPermissionDictionary
    
    Public Sub New(ByVal permissions As DevExpress.ExpressApp.Security.IPermissionDictionary)
        Me.permissions = permissions
    End Sub
    
    ''' <summary>
    ''' Returns False at the first stored hidden name that equals the requested item under the =
    ''' operator, and True when none match or there are none. Stored names are trimmed but the
    ''' request is not, so a request for " Reports" does not match a stored Reports.
    ''' </summary>
    Public Overrides Function IsGranted(ByVal permissionRequest As NavigationItemPermissionRequest) As Boolean
        For Each permission As NavigationItemPermission In Me.permissions.GetPermissions(Of NavigationItemPermission)()
            If permission.HiddenNavigationItem = permissionRequest.NavigationItem Then
                Return False
            End If
        Next
        Return True
    End Function
End Class
