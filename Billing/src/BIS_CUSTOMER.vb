' Persists a customer record on top of the RMIS customer base class. On every save it copies
' AreaName into ZONE and stamps the current security user and the local time. It also exposes the
' customer's agreements as an XPO association collection.
Imports System
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp
Imports System.ComponentModel
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()> _
Public Class BIS_CUSTOMER
  Inherits RMISSystem.Module.tblRMISCustomer
  Public Sub New(ByVal session As Session)
    MyBase.New(session)
    ' This constructor is used when an object is loaded from a persistent storage.
    ' Do not place any code here.
  End Sub
  ''' <summary>
  ''' Base saving logic runs first, so the ZONE and audit values set after it win over anything the
  ''' base class assigns.
  ''' </summary>
  Protected Overrides Sub OnSaving()
    MyBase.OnSaving()
    Me.ZONE = Me.AreaName
    ' Fetching the user through this object's own Session keeps the reference in the same session
    ' that commits the customer.
    Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
    Me.LUDate = Date.Now
  End Sub

  Private fZONE As String
  <ImmediatePostData()> _
  Public Property ZONE() As String
    Get
      Return fZONE
    End Get
    Set(ByVal value As String)
      ' SetPropertyValue stores the value and raises change notification, so the UI can react to
      ' ZONE edits.
      SetPropertyValue("ZONE", fZONE, value)
    End Set
  End Property

  <Association("BIS_AGREEMENTSs-BIS_CUSTOMER"), ImmediatePostData()> _
  Public ReadOnly Property BIS_AGREEMENTSs() As XPCollection(Of BIS_AGREEMENTS)
    Get
      ' The string must match the association name declared on the BIS_AGREEMENTS side, or XPO
      ' cannot pair the collection.
      Return GetCollection(Of BIS_AGREEMENTS)("BIS_AGREEMENTSs")
    End Get
  End Property

End Class
