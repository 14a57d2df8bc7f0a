' Lets callers obtain a WinApplication without naming its concrete class.
Imports DevExpress.ExpressApp.Win

Public Interface IApplicationFactory
	Function CreateApplication() As WinApplication
End Interface
