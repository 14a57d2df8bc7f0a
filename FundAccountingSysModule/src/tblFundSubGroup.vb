' Defines a fund sub-group that numbers itself and lists the funds that reference it, with a
' cached audit trail.
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base


<DefaultClassOptions> _
<XafDisplayName("FundSubGroup")> _
Public Class tblFundSubGroup
    Inherits BasicDefinitionObject

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Proposed on creation as one more than the current maximum, then recomputed on the first
    ''' save.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(tblFundSubGroup), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    ''' <summary>
    ''' The COUNT() guard keeps the constructed number when no sub-group is stored yet; with stored
    ''' numbers 4 and 9, a new sub-group saves as 10.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If (Session.IsNewObject(Me)) Then
            If Session.Evaluate(GetType(tblFundSubGroup), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(tblFundSubGroup), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub
    ''' <summary>
    ''' Many end of the "tblFunds-tblFundSubGroup" association; the fund side holds the reference.
    ''' </summary>
    <Association("tblFunds-tblFundSubGroup")> _
    Public ReadOnly Property tblFunds() As XPCollection(Of tblFund)
        Get
            Return GetCollection(Of tblFund)("tblFunds")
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
