' Declares a report-definition business class that takes all its behavior from ReportData and is
' marked with DefaultClassOptions so the application offers it like its other default classes.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Persistent.Validation

<DefaultClassOptions()> _
Public Class BILLING_REPORTS
    Inherits ReportData
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
End Class
