' Defines a persistent item set that numbers itself like ItemH and records who created and last
' changed it. DMax holds the highest SerialNo handed to its subsets: ItemSubSet.BeginEdit
' increments it when a subset takes a number, and ItemSubSet.OnDeleting steps it back when the
' highest-numbered subset is deleted. ItemSubSets and ItemHs expose the children linked through
' their shared association names.
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports System

Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Validation
Imports DevExpress.Xpo.Metadata
Imports FundAccountingSys.Module
Imports FundAccountingSys.Module.HR
Imports FundAccountingSys.Module.General
<DefaultClassOptions> _
Public Class ItemSet
    Inherits StoreBasicDeffinition
    Private _Fund As tblFund
    Private _Account As tblAccount
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Here the base OnSaving runs first and the renumbering and last-update stamp follow it.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        If Session.IsNewObject(Me) Then
            ' With no sets stored, the number from AfterConstruction is kept; otherwise it becomes
            ' one above the stored maximum.
            If Session.Evaluate(GetType(ItemSet), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(ItemSet), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If

        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Provisional SerialNo one above the stored maximum, possibly replaced when the new set is
        ' saved.
        SerialNo = 1 + Session.Evaluate(GetType(ItemSet), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = DateTime.Now
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now


    End Sub

    Public Property Account() As tblAccount
        Get
            Return _Account
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("Account", _Account, value)
        End Set
    End Property
    Public Property Fund() As tblFund
        Get
            Return _Fund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("Fund", _Fund, value)
        End Set
    End Property
    ''' <summary>
    ''' Counter shared with ItemSubSet; for example, after subsets numbered 1 to 4 have been given
    ''' out it is 4, and the next one gets 5.
    ''' </summary>
    Private _DMax As Integer
    Public Property DMax() As Integer
        Get
            Return _DMax
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("DMax", _DMax, value)
        End Set
    End Property
    ''' <summary>
    ''' The association name must match the one on ItemSubSet.ItemSet for the two sides to pair.
    ''' </summary>
    <Association("ItemSubSets-ItremSet")> _
        Public ReadOnly Property ItemSubSets() As XPCollection(Of ItemSubSet)
        Get
            Return GetCollection(Of ItemSubSet)("ItemSubSets")
        End Get

    End Property
    <Association("ItemHs-ItemSet")> _
   Public ReadOnly Property ItemHs() As XPCollection(Of ItemH)
        Get
            Return GetCollection(Of ItemH)("ItemHs")
        End Get

    End Property


End Class
