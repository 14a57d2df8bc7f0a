''' <summary>
''' Declares an empty class whose only member is a parameterless constructor that does nothing.
''' </summary>
Class column

    Public Sub New()

    End Sub

End Class
