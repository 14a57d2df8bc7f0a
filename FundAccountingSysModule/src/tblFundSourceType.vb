' Defines a fund source type that sits between a category above it and the fund sources below it,
' numbering itself by the same create-then-save rule as its category.
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base


<DefaultClassOptions> _
Public Class tblFundSourceType
    Inherits BasicDefinitionObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(tblFundSourceType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    ''' <summary>
    ''' Unlike tblFundSource, this query has no Oid exclusion and no in-transaction behavior, and it
    ''' runs only when COUNT() finds at least one record; otherwise the constructed number stands.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If (Session.IsNewObject(Me)) Then
            If Session.Evaluate(GetType(tblFundSourceType), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(tblFundSourceType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each fund source whose tblFundSourceType property references this type appears here.
    ''' </summary>
    <Association("tblFundSources-tblFundSourceType")> _
    Public ReadOnly Property tblFundSources() As XPCollection(Of tblFundSource)
        Get
            Return GetCollection(Of tblFundSource)("tblFundSources")
        End Get
    End Property
    Private _tblFundSourceCategory As tblFundSourceCategory

    ''' <summary>
    ''' Both ends carry the same association name, so setting this places the type in the chosen
    ''' category's tblFundSourceTypes collection.
    ''' </summary>
    <Association("tblFundSourceTypes-tblFundSourceCategory")> _
    Public Property tblFundSourceCategory() As tblFundSourceCategory
        Get
            Return _tblFundSourceCategory
        End Get
        Set(ByVal value As tblFundSourceCategory)
            SetPropertyValue("tblFundSourceCategory", _tblFundSourceCategory, value)
        End Set
    End Property
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    ''' <summary>
    ''' Fetched once per object, then reused from changeHistory.
    ''' </summary>
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property

End Class
