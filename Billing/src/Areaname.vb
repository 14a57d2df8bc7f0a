' Persistent area lookup keyed by an AREA_STRUCT whose one AreaName field maps to the AreaName
' column. Both report parameter classes filter on that name.
Imports DevExpress.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.Xpo.Metadata

<DefaultClassOptionsAttribute()> _
            Public Class AREANAME
    Inherits XPLiteObject
    ' Fields...
    <Key()> _
    <Persistent()> _
    Public Key1 As AREA_STRUCT
    Public Shared tot As Decimal = 0
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

    End Sub

    ''' <summary>
    ''' Reads straight through to the key, so it returns Nothing until Key1 holds a name.
    ''' </summary>
    Public ReadOnly Property AreaName() As String
        Get
            Return Key1.AreaName
        End Get
    End Property
End Class
