Imports System
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl


''' <summary>
''' A stored file: its name and content, as the framework's FileData keeps them. Objects that
''' hold an attached or imported file (source discounts here, clock devices and models in HR)
''' reference this type.
''' </summary>
Public Class FileDataEx
    Inherits FileData
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
End Class
