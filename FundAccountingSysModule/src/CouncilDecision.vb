' Persistent business object with only the inherited key, registered with the application's
' default class options.
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.BaseImpl

<DefaultClassOptions()> _
Public Class CouncilDecision
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
End Class
