Imports System
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

''' <summary>
''' Never stored. The customer chosen in a dashboard's filter item (FILTER_OBJECT_DetailView);
''' choosing one raises Changed, and the dashboard filters its lists by that customer.
''' </summary>
<NonPersistent()> _
Public Class FILTER_OBJECT
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Private fCustomer As tblRMISCustomer
    <ImmediatePostData()> _
    Public Property Customer() As tblRMISCustomer
        Get
            Return fCustomer
        End Get
        Set(ByVal value As tblRMISCustomer)
            SetPropertyValue(Of tblRMISCustomer)("Customer", fCustomer, value)
        End Set
    End Property
End Class
