' Extends the XAF type permission object with two extra Boolean columns, UpdateStatus and
' AllowPrint, shown under the caption Type Operation Permissions. Both are stored by name through
' GetPropertyValue and SetPropertyValue without backing fields, and their names equal the
' constants in UpdateStatusOperation and AllowPrintOperation.
Imports System.Security.Principal
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Win.Templates
Imports DevExpress.Utils
Imports DevExpress.ExpressApp.Win
Imports DevExpress.ExpressApp.Security.Strategy


<XafDisplayName("Type Operation Permissions")> _
Public Class CustomTypePermissionObject
    Inherits SecuritySystemTypePermissionObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    <XafDisplayName("UpdateStatus")> _
    Public Property UpdateStatus() As Boolean
        Get
            ' The literal must stay identical in the getter and the setter, or reads and writes
            ' would go to different slots.
            Return GetPropertyValue(Of Boolean)("UpdateStatus")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("UpdateStatus", value)
        End Set
    End Property

    <XafDisplayName("AllowPrint")> _
    Public Property AllowPrint() As Boolean
        Get
            Return GetPropertyValue(Of Boolean)("AllowPrint")
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("AllowPrint", value)
        End Set
    End Property

End Class
