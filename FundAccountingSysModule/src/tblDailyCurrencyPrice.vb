' Defines a persistent business class on top of BasicDefinitionObject, built in the XPO Session
' passed to its constructor and exposed by XAF through DefaultClassOptions.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

<DefaultClassOptions> _
 Public Class tblDailyCurrencyPrice
     Inherits BasicDefinitionObject
     Public Sub New(ByVal session As Session)
         MyBase.New(session)
     End Sub

     Private _NativeName As String

 End Class
