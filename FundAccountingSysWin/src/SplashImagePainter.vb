' Draws the start-up stage and a percentage at the bottom-left of the splash image. One shared
' instance holds the view info, whose values each Draw call reads.
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraSplashScreen

''' <summary>
''' Draws the start-up stage and its progress over the splash image, as the application sets
''' them while it initializes.
''' </summary>
Public Class SplashImagePainter
    Implements ICustomImagePainter

    Private Shared ReadOnly _painter As New SplashImagePainter()
    Private ReadOnly _viewInfo As New SplashViewInfo()

    Public Shared ReadOnly Property Painter As SplashImagePainter
        Get
            Return _painter
        End Get
    End Property

    Public ReadOnly Property ViewInfo As SplashViewInfo
        Get
            Return _viewInfo
        End Get
    End Property

    Public Sub Draw(ByVal cache As GraphicsCache, ByVal bounds As Rectangle) Implements ICustomImagePainter.Draw
        ' Counter is multiplied by 5, so Counter 12 shows as "60%". Stage starts empty, so the
        ' text then begins with a space.
        Dim text As String = ViewInfo.Stage & " " & (ViewInfo.Counter * 5).ToString() & "%"
        Using font As New Font("Tahoma", 9)
            ' The text is drawn 10 pixels in from the left edge and 25 pixels up from the bottom
            ' edge.
            cache.Graphics.DrawString(text, font, Brushes.Black, bounds.Left + 10, bounds.Bottom - 25)
        End Using
    End Sub

    Public Class SplashViewInfo
        Public Property Stage As String = ""
        Public Property Counter As Integer
    End Class
End Class
