Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports System.Drawing
Imports DevExpress.Data.Filtering


''' <summary>
''' Holds one image that users see under the caption Main Page.
''' </summary>
<DefaultClassOptions()> _
<ImageName("BO_Address")> _
<XafDisplayName("Main Page")> _
Public Class AdvImages
    Inherits BaseObject

    Private _image As Image

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '  It is now OK to place your initialization code here.
        ' End If
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub

    ''' <summary>
    ''' Image cannot be stored as a column directly. The converter turns it into bytes on save and
    ''' back into an Image on load.
    ''' </summary>
    <ValueConverter(GetType(ImageValueConverter))> _
    Public Property Image() As Image
        Get
            Return _image
        End Get
        Set(ByVal value As Image)
            SetPropertyValue(Of Image)("Image", _image, value)
        End Set
    End Property


End Class
