Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy

''' <summary>Logon switches shared by the Windows Forms application.</summary>
Public Class WinChangeDatabaseHelper
    ''' <summary>When set, a failed logon does not show the logon window again.</summary>
    Public Shared Property SkipLogonDialog As Boolean
End Class

''' <summary>
''' Standard logon whose parameters also carry the database to work in; the application casts
''' them to ChangeDatabaseStandardAuthenticationLogonParameters.
''' </summary>
Public Class WinChangeDatabaseStandardAuthentication
    Inherits AuthenticationStandard

    Public Sub New()
        MyBase.New(GetType(SecuritySystemUser), GetType(ChangeDatabaseStandardAuthenticationLogonParameters))
    End Sub
End Class
