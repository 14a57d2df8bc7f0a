' Declares an empty Item class with no members or behavior.
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Public Class Item

End Class
