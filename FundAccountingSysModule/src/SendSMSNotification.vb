''' <summary>
''' Declares no members, so it carries no data or behaviour.
''' </summary>
Public Class SendSMSNotification
End Class
