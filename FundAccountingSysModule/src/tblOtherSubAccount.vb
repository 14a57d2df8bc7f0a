' Persistent sub-account derived from tblSubAccount that adds references to a cost center, an
' activity, a sector and a project, plus a cached audit trail. In AfterConstruction a new object
' gets a serial number one above the highest stored among tblOtherSubAccount rows, and OnSaving
' recomputes it for a new object when such rows exist, so the number reflects what is stored at
' save time.
Imports System.Security.Principal
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Win.Templates
Imports DevExpress.Utils
Imports DevExpress.ExpressApp.Win
Imports DevExpress.Persistent.BaseImpl

<DefaultClassOptions> _
Public Class tblOtherSubAccount
    Inherits tblSubAccount
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' if (!IsLoading){
        '  It is now OK to place your initialization code here.
        ' }
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    Private _changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' The audit trail is built on first access and reused for the life of this instance.
            If _changeHistory Is Nothing Then
                _changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return _changeHistory
        End Get
    End Property
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' This runs after the base initialization and goes through the SerialNo property; with a
        ' stored maximum of 4 the new object starts at 5.
        SerialNo = CLng(1 + Session.Evaluate(GetType(tblOtherSubAccount), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only new objects are renumbered, so editing an existing account keeps its serial; with
        ' no stored rows the recalculation is skipped and the construction value stays.
        If Session.IsNewObject(Me) Then
            If (Session.Evaluate(GetType(tblOtherSubAccount), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And())) > 0 Then
                SerialNo = CLng(1 + Session.Evaluate(GetType(tblOtherSubAccount), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each of the four references is the single side of a named association; the matching
    ''' collection on the referenced class must carry the same association name.
    ''' </summary>
    <Association("tblOtherSubAccounts-tblCostCenter")> _
    Public Property tblCostCenter() As tblCostCenter
        Get
            Return _tblCostCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue(Of tblCostCenter)("tblCostCenter", _tblCostCenter, value)
        End Set
    End Property
    Private _tblCostCenter As tblCostCenter
    <Association("tblOtherSubAccounts-tblActivity")> _
    Public Property tblActivity() As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue(Of tblActivity)("tblActivity", _tblActivity, value)
        End Set
    End Property
    Private _tblActivity As tblActivity
    <Association("tblOtherSubAccounts-tblSector")> _
    Public Property tblSector() As tblSector
        Get
            Return _tblSector
        End Get
        Set(ByVal value As tblSector)
            SetPropertyValue(Of tblSector)("tblSector", _tblSector, value)
        End Set
    End Property
    Private _tblSector As tblSector
    ''' <summary>
    ''' None of these setters validates the assigned object, so any of the four references may
    ''' remain Nothing.
    ''' </summary>
    <Association("tblOtherSubAccounts-tblProject")> _
    Public Property tblProject() As tblProject
        Get
            Return _tblProject
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue(Of tblProject)("tblProject", _tblProject, value)
        End Set
    End Property
    Private _tblProject As tblProject
End Class
