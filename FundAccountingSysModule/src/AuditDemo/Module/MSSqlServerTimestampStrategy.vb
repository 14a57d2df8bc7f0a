' Gives audit entries a timestamp from the database server clock. OnBeginSaveTransaction reads the
' clock once per save and caches it, so each GetTimestamp call in that save returns the same
' value.
Imports System
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.Xpo
Imports DevExpress.Persistent.AuditTrail

Namespace AuditDemo.Module
    Public Class MSSqlServerTimestampStrategy
        Implements IAuditTimestampStrategy

        Private cachedTimeStamp As DateTime

        Public Function GetTimestamp(ByVal auditDataItem As AuditDataItem) As DateTime Implements IAuditTimestampStrategy.GetTimestamp
            ' Before OnBeginSaveTransaction has run, this returns the default DateTime value.
            Return cachedTimeStamp
        End Function

        Public Sub OnBeginSaveTransaction(ByVal session As Session) Implements IAuditTimestampStrategy.OnBeginSaveTransaction
            cachedTimeStamp = CDate(session.ExecuteScalar("select getdate()"))
        End Sub
    End Class
End Namespace
