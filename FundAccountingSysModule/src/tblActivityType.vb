Imports System.ComponentModel
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp

''' <summary>
''' Activity type linked to one activity category and owning its activities. SerialNo comes from
''' BasicDefinitionObject.
''' </summary>
<DefaultClassOptions> _
Public Class tblActivityType
    Inherits BasicDefinitionObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Runs only for a new object, not when one is loaded. Example: if the highest stored
    ''' SerialNo is 7, the new record starts as 8.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(tblActivityType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' Don't call code that may change persistent properties here. See https://documentation.devexpress.com/#Xaf/CustomDocument113146 for more details.
        If Session.IsNewObject(Me) Then
            ' The number is taken again at save time so that records saved after this one was
            ' built, or with it (from their category's window), are counted. With no others,
            ' the first record gets 1, as at construction.
            SerialNo = 1 + Session.Evaluate(Session.GetClassInfo(GetType(tblActivityType)), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.Parse("Oid <> ?", Oid), PersistentCriteriaEvaluationBehavior.InTransaction)
        End If
    End Sub

    Private _tblActivityCategory As tblActivityCategory
    <Association("tblActivityTypes-tblActivityCategory")> _
    Public Property tblActivityCategory() As tblActivityCategory
        Get
            Return _tblActivityCategory
        End Get
        Set(value As tblActivityCategory)
            SetPropertyValue(Of tblActivityCategory)("tblActivityCategory", _tblActivityCategory, value)
        End Set
    End Property

    <Association("tblActivities-tblActivityType")> _
    Public ReadOnly Property tblActivities() As XPCollection(Of tblActivity)
        Get
            Return GetCollection(Of tblActivity)("tblActivities")
        End Get
    End Property

    Dim changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' The change history is fetched once per instance and reused on later reads.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
End Class
