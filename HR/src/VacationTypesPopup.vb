Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

''' <summary>
''' Never stored; it only carries the vacation type chosen in the popup of the automatic vacation
''' action (ManageAbsenceDaysController.CreateAutomaticVacation).
''' </summary>
<NonPersistent()> _
Public Class VacationTypesPopup
    Inherits BaseObject
    ' Fields...
    Private _vacationType As VacationType
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    <NonPersistent()> _
    Public Property VacationType() As VacationType
        Get
            Return _vacationType
        End Get
        Set(ByVal value As VacationType)
            SetPropertyValue("VacationType", _vacationType, value)
        End Set
    End Property
End Class
