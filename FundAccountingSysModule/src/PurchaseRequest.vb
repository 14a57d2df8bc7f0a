' Declares PurchaseRequest as an XPO-persisted business object with no fields of its own.
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base

''' <summary>
''' DefaultClassOptions lists the class in XAF navigation and reports.
''' </summary>
<DefaultClassOptions()> _
Public Class PurchaseRequest
    Inherits DevExpress.Persistent.BaseImpl.BaseObject

    ''' <summary>
    ''' XPO creates and loads instances through this session constructor.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
End Class
