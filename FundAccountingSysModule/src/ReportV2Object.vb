' Extends the framework's version-2 stored report with a Caption and a link to a ReportType, which
' gathers these reports in its ReportV2Object collection.
Imports System
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports Microsoft.VisualBasic
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.XtraReports.UI
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.ReportsV2

<DefaultClassOptions()> _
Public Class ReportV2Object
    Inherits ReportDataV2
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Private _nameForiegn As String
    ''' <summary>
    ''' Backs Caption, whose change notification is raised under the name Caption rather than the
    ''' field's name.
    ''' </summary>
    Private _name As String
    ''' <summary>
    ''' The setter writes the field through SetPropertyValue, so setting Caption raises a
    ''' change notification.
    ''' </summary>
    Public Property Caption() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Caption", _name, value)
        End Set
    End Property

    Private _reportType As ReportType

    ''' <summary>
    ''' The association name is shared with ReportType.ReportV2Object, and renaming one end without
    ''' the other breaks the pairing.
    ''' </summary>
    <Association("ReportV2Object-ReportType")> _
    Public Property ReportType() As ReportType
        Get
            Return _reportType
        End Get
        Set(ByVal value As ReportType)
            SetPropertyValue("ReportType", _reportType, value)
        End Set
    End Property


End Class
