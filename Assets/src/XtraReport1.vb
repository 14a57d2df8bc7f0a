''' <summary>
''' Empty report class with no members of its own.
''' </summary>
Public Class XtraReport1

End Class
