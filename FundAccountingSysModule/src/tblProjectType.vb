' Defines a project type lookup entry and is the one side of its link to projects. SerialNo is set
' to one past the current maximum on creation and recomputed on first save. Audit history is read
' on first access and then cached.
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports System
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo

<DefaultClassOptions>
Public Class tblProjectType
    Inherits BasicDefinitionObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' The maximum is taken over all project types: with serials 1 to 4 stored, the new type gets
    ''' 5.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place your initialization code here. 
        Me.SerialNo = 1 + Me.Session.Evaluate(GetType(tblProjectType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Place your save action code here.
        If Session.IsNewObject(Me) Then
            If Me.Session.Evaluate(GetType(tblProjectType), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Me.Session.Evaluate(GetType(tblProjectType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pairs with tblProject.tblProjectType through the shared name, so setting a project's type
    ''' adds the project to this collection.
    ''' </summary>
    <Association("tblProjects-tblProjectType")>
    Public ReadOnly Property tblProjects() As XPCollection(Of tblProject)
        Get
            Return GetCollection(Of tblProject)("tblProjects")
        End Get
    End Property
    Private changeHistory As XPCollection(Of DevExpress.Persistent.BaseImpl.AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail As XPCollection(Of DevExpress.Persistent.BaseImpl.AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = DevExpress.Persistent.BaseImpl.AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
End Class
