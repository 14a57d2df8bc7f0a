' A fund group that collects funds and belongs to one fund type. It is numbered in two steps: a
' provisional number on construction and, for a new group, a recount on save.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Data.Filtering

Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Base.General
Imports DevExpress.Persistent.Validation
<DefaultClassOptions> _
<XafDisplayName("Fund Group")> _
Public Class tblFundGroup
	Inherits BasicDefinitionObject
	Private _tblFundType As tblFundType
	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.SerialNo = 1 + Session.Evaluate(GetType(tblFundGroup), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only new groups are renumbered, and only when rows already exist. Unlike tblFund, the
        ' maximum is read without the InTransaction option and without excluding its own Oid. qty
        ' is compared late-bound, which needs Option Strict Off.
        If Session.IsNewObject(Me) Then
            Dim qty As Object = Session.Evaluate(GetType(tblFundGroup), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And())
            If qty > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(tblFundGroup), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub
    ''' <summary>
    ''' Collection end paired with tblFund.tblFundGroup through the shared association name.
    ''' </summary>
    <Association("tblFunds-tblFundGroup")> _
    Public ReadOnly Property tblFunds() As XPCollection(Of tblFund)
        Get
            Return GetCollection(Of tblFund)("tblFunds")
        End Get
    End Property

    <Association("tblFundGroups-tblFundType")> _
    Public Property tblFundType() As tblFundType
        Get
            Return _tblFundType
        End Get
        Set(ByVal value As tblFundType)
            SetPropertyValue(Of tblFundType)("tblFundType", _tblFundType, value)
        End Set
    End Property

End Class
