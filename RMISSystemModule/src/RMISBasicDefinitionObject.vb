' Persistent definition type that adds to BasicDefinitionObject only NativeName as its default
' display property and the default XAF class options. Both of its members just call the base.
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Model

<DefaultProperty("NativeName")> _
<DefaultClassOptions()> _
Public Class RMISBasicDefinitionObject
    Inherits BasicDefinitionObject
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
End Class
