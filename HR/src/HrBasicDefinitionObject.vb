Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

''' <summary>
''' Base of HR's definition classes (cadres, scales, sub-departments, vacation types...). It adds
''' nothing to the core BasicDefinitionObject: its SerialNo, NativeName, ForigenName and audit
''' stamps are stored in the BasicDefinitionObject table, which HR's raw SQL joins by Oid.
''' </summary>
<DefaultProperty("NativeName")> _
Public Class HrBasicDefinitionObject
    Inherits BasicDefinitionObject
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
End Class
