' Defines a fund source category that numbers itself, owns the fund source types assigned to it
' and keeps a lazily cached audit trail.
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base


<DefaultClassOptions> _
Public Class tblFundSourceCategory
    Inherits BasicDefinitionObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(tblFundSourceCategory), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    ''' <summary>
    ''' On the first save, if any stored category exists, the serial becomes one more than the
    ''' largest stored SerialNo, not the count: with records numbered 1, 2 and 5 a new one gets 6.
    ''' When the count is zero, the number set in AfterConstruction is kept.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If (Session.IsNewObject(Me)) Then
            If Session.Evaluate(GetType(tblFundSourceCategory), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(tblFundSourceCategory), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub
    ''' <summary>
    ''' Collection end of the association whose reference end is
    ''' tblFundSourceType.tblFundSourceCategory.
    ''' </summary>
    <Association("tblFundSourceTypes-tblFundSourceCategory")> _
    Public ReadOnly Property tblFundSourceTypes() As XPCollection(Of tblFundSourceType)
        Get
            Return GetCollection(Of tblFundSourceType)("tblFundSourceTypes")
        End Get
    End Property
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property


End Class
