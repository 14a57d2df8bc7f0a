' Persistent item with a title, a cover image and a director, shown through the nested
' IPictureItem interface. Through that interface, Image returns the cover, Text joins the title
' and director, and ID is the key as text. The properties keep their values in XPO's name-based
' storage through GetPropertyValue and SetPropertyValue, with no backing fields.
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.BaseImpl

Imports System.Drawing
Imports System.ComponentModel
<DefaultClassOptions()> _
Public Class DefaultPage
    Inherits BaseObject
    Implements DefaultPage.IPictureItem
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    <DevExpress.Xpo.DisplayName()> _
    Property Title() As String

        Get
            Return GetPropertyValue("Title")
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Title", value)
        End Set
    End Property

    ''' <summary>
    ''' Size(-1) gives the column unlimited length. ImageValueConverter turns the Image into stored
    ''' bytes and back.
    ''' </summary>
    <Size(-1), ValueConverter(GetType(DevExpress.Xpo.Metadata.ImageValueConverter))> _
    Property Cover() As Image

        Get
            Return GetPropertyValue("Cover")
        End Get
        Set(ByVal value As Image)
            SetPropertyValue(Of Image)("Cover", value)
        End Set
    End Property

    Property Director() As String

        Get
            Return GetPropertyValue("Director")
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Director", value)
        End Set
    End Property

    Public ReadOnly Property Image() As System.Drawing.Image Implements IPictureItem.Image
        Get
            Return Cover
        End Get
    End Property
    Public ReadOnly Property Text() As String Implements IPictureItem.Text
        Get
            ' A title "A" with director "B" gives "A by B". If either one is Nothing, that part is
            ' blank.
            Return String.Format("{0} by {1}", Title, Director)
        End Get
    End Property
    Public ReadOnly Property ID() As String Implements IPictureItem.ID
        Get
            ' The Guid key is turned into text so the interface can expose a string identifier.
            Return Oid.ToString
        End Get
    End Property
    Public Interface IPictureItem
        ReadOnly Property Image() As Image
        ReadOnly Property Text() As String
        ReadOnly Property ID() As String
    End Interface
End Class
