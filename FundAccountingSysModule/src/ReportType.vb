' Names a report category with a serial number. It lists the ReportAll and ReportV2Object reports
' that refer to it through two associations.
Imports System
Imports System.ComponentModel
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports Microsoft.VisualBasic
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Validation


<DefaultClassOptions()> _
Public Class ReportType
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Private _serialNO As Long
    Public Property SerialNO() As Long
        Get
            Return _serialNO
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNO", _serialNO, value)
        End Set
    End Property
    Private _name As String
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Name", _name, value)
        End Set
    End Property
    ''' <summary>
    ''' Both ends of an association use the same name; here the other end is ReportAll.ReportType.
    ''' </summary>
    <Association("ReportAlls-ReportType")> _
    Public ReadOnly Property ReportAlls() As XPCollection(Of ReportAll)
        Get
            Return GetCollection(Of ReportAll)("ReportAlls")
        End Get
    End Property

    ''' <summary>
    ''' GetCollection looks up the member by name, so this string must stay equal to the property
    ''' name ReportV2Object. Its other end is ReportV2Object.ReportType.
    ''' </summary>
    <Association("ReportV2Object-ReportType")> _
Public ReadOnly Property ReportV2Object() As XPCollection(Of ReportV2Object)
        Get
            Return GetCollection(Of ReportV2Object)("ReportV2Object")
        End Get
    End Property

End Class
