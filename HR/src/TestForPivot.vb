Imports System
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Data.Filtering
''' <summary>
''' Persistent class with no properties of its own, so only the Oid key from BaseObject is stored.
''' </summary>
<DevExpress.Persistent.Base.DefaultClassOptions()> _
Public Class TestForPivot
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false.
        ' Or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    
End Class
