' Persistent XPO object with a serial number and an image, listed in the application's navigation
' through DefaultClassOptions.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports System.ComponentModel.DataAnnotations
Imports DevExpress.ExpressApp.Model
Imports System.Drawing
<DefaultClassOptions(), ImageName("BO_Address")> _
Public Class HrMainPage
    Inherits BaseObject
    Private _oidKey As HrMainPage
    Private _image As Image
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub

    Private _serialNo As Long
    ''' <summary>
    ''' SetPropertyValue stores the value and raises the change notification only when the new value
    ''' differs from the old one.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property


    ''' <summary>
    ''' ImageValueConverter turns the Image into bytes for the database column and back into an
    ''' Image when loading.
    ''' </summary>
    <ValueConverter(GetType(DevExpress.Xpo.Metadata.ImageValueConverter))> _
    Public Property Image() As Image
        Get
            Return _image
        End Get
        Set(ByVal value As Image)
            SetPropertyValue("Image", _image, value)
        End Set
    End Property

End Class
