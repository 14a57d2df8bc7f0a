' Declares an empty class that has no members, implements no interface and holds no state.
Namespace AuditDemo.Module
    Public Class WebServiceTimestampStrategy
    End Class
End Namespace
