' Persistent XPO class that carries every member of tblAccount unchanged; its only addition is the
' constructor that hands the session to that base.
Imports DevExpress.ExpressApp
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports FundAccountingSys.Module.WorkFlow
Imports FundAccountingSys.Module.Enumeration

<DefaultClassOptions> _
Public Class BankAccountReportParameter
    Inherits tblAccount

    Public Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub
End Class
