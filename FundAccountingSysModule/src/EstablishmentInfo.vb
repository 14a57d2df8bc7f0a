' Extends tblSupplier with a PO box number, a logo image, and references to a governorate and an
' agency type. The two references are XPO association ends. XPO pairs each one by its association
' name with a collection of the same name on the referenced class.
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.BaseImpl
Imports System.Drawing
<DefaultClassOptions()> _
Public Class EstablishmentInfo
    Inherits tblSupplier
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Stored as a number, so leading zeros are not kept: "00123" is saved as 123.
    ''' </summary>
    Dim _POBox As Long
    Public Property POBox() As Long
        Get
            Return _POBox
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("POBox", _POBox, value)
        End Set
    End Property

    Dim _logo As Image
    ''' <summary>
    ''' ImageValueConverter stores the logo as bytes and rebuilds the Image when the record is read.
    ''' </summary>
    <ValueConverter(GetType(DevExpress.Xpo.Metadata.ImageValueConverter))> _
    Public Property Logo() As Image
        Get
            Return _logo
        End Get
        Set(ByVal value As Image)
            SetPropertyValue(Of Image)("Logo", _logo, value)
        End Set
    End Property

    Dim _tblGovernorate As tblGovernorate
    <Association("EstablishmentInfoes-tblGovernorate")> _
    Public Property tblGovernorate() As tblGovernorate
        Get
            Return _tblGovernorate
        End Get
        Set(ByVal value As tblGovernorate)
            SetPropertyValue("tblGovernorate", _tblGovernorate, value)
        End Set
    End Property

    Dim _tblAgencyType As tblAgencyType
    <Association("EstablishmentInfoes-tblAgencyType")> _
    Public Property tblAgencyType() As tblAgencyType
        Get
            Return _tblAgencyType
        End Get
        Set(ByVal value As tblAgencyType)
            SetPropertyValue("tblAgencyType", _tblAgencyType, value)
        End Set
    End Property

End Class
