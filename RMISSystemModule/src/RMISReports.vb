Imports System
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Layout
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Templates
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Utils
Imports DevExpress.XtraLayout.Utils
''' <summary>
''' Report definitions for this module are stored through the XAF ReportData base, and this
''' class adds no members of its own. DefaultClassOptions makes these reports reachable from
''' navigation.
''' </summary>
<DefaultClassOptions()> _
Public Class RMISReports
    Inherits ReportData
    '-----------------------------------------------------------------------------------------------------
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the Is Loading Is False condition is met.
    End Sub

End Class
'-----------------------------------------------------------------------------------------------------
