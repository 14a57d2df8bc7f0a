''' <summary>
''' Exposes a settable database name string on any class that implements it.
''' </summary>
Public Interface IDatabaseNameParameter
    Property DatabaseName As String
End Interface
