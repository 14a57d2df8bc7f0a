' Persistent XPO record for one balance sheet line. Each line belongs to one tblBalanceSheetSub
' and gathers many tblAccount records through named associations. Its SerialNo, which comes from
' the base class, is first guessed at construction from stored records. It is then fixed on the
' first save from stored and same-transaction records. The record also exposes its audit history,
' read lazily.
Imports System.Xml.Serialization

Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports System.ComponentModel
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()> _
<XafDisplayName("Balance Sheet")> _
Partial Public Class tblBalanceSheet
    Inherits BasicDefinitionObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' This is a first guess shown while the record is new: one above the highest stored
        ' SerialNo, so with a stored maximum of 12 it starts at 13. Unsaved records in the same
        ' session are not counted here.
        SerialNo = 1 + Session.Evaluate(GetType(tblBalanceSheet), CriteriaOperator.Parse("MAX(SerialNo)"), Nothing)
    End Sub
    Private _tblBalanceSheetSub As tblBalanceSheetSub
    <Association("tblAccounts-tblBalanceSheet")> _
      Public ReadOnly Property tblAccounts() As XPCollection(Of tblAccount)
        Get
            Return GetCollection(Of tblAccount)("tblAccounts")
        End Get
    End Property
    <Association("tblBalanceSheets-tblBalanceSheetSub")> _
    Public Property tblBalanceSheetSub() As tblBalanceSheetSub
        Get
            Return _tblBalanceSheetSub
        End Get
        Set(ByVal value As tblBalanceSheetSub)
            ' SetPropertyValue keeps the other end of the association in step, so the line joins
            ' the new sub group's tblBalanceSheets and leaves the old one's.
            SetPropertyValue(Of tblBalanceSheetSub)("tblBalanceSheetSub", _tblBalanceSheetSub, value)

        End Set
    End Property
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                ' Fetched once on first read and then kept for the life of this instance.
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Not (Session.IsNewObject(Me)) Then Exit Sub
        ' One above the highest of the others stored or saved with it (from their sub group's
        ' window), so each gets its own number; with no others, 1 as set at construction.
        SerialNo = 1 + Session.Evaluate(Session.GetClassInfo(GetType(tblBalanceSheet)), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.Parse("Oid <> ?", Oid), PersistentCriteriaEvaluationBehavior.InTransaction)
    End Sub
End Class
