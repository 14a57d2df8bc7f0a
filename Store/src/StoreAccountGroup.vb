Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Validation

Imports FundAccountingSys.Module

''' <summary>
''' Links the store module to a general tblAccountGroup.
''' </summary>
<DefaultClassOptions()> _
Public Class StoreAccountGroup
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub
    Dim _AccountGroup As tblAccountGroup
    Public Property AccountGroup() As tblAccountGroup
        Get
            Return _AccountGroup
        End Get
        Set(ByVal value As tblAccountGroup)
            ' The field is assigned through SetPropertyValue, so a property change
            ' notification is raised.
            SetPropertyValue("AccountGroup", _AccountGroup, value)
        End Set
    End Property
End Class
