' Defines a persistent subset within an ItemSet, with its own account and fund and the items that
' use it. Unlike ItemSet and ItemH, it does not number itself from a table-wide maximum; its
' SerialNo is counted inside its parent set through the parent's DMax. BeginEdit hands out the
' next number, and OnDeleting gives the number back only when it is the last one issued. Creator
' and last-updater stamps work as in the other store classes.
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
Public Class ItemSubSet
    Inherits StoreBasicDeffinition
    Private _itemSet As ItemSet

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' No renumbering at save time; only the last-update stamp is refreshed after the base work.
    ''' </summary>
    Protected Overrides Sub OnSaving()


        MyBase.OnSaving()

        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
    End Sub
    ''' <summary>
    ''' SerialNo is left at 0 here so that BeginEdit later recognises the subset as unnumbered.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = DateTime.Now
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now


    End Sub
    ''' <summary>
    ''' Reclaims the number only if it is the parent's current DMax. For example, with subsets 1 to
    ''' 5 and DMax 5, deleting 5 sets DMax to 4 so the next subset gets 5 again; deleting 3 leaves
    ''' DMax at 5 and the gap stays.
    ''' </summary>
    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        If SerialNo = ItemSet.DMax Then
            ItemSet.DMax -= 1
        End If
    End Sub
    ''' <summary>
    ''' SerialNo 0 marks a subset that has no number yet. The first edit takes the next number from
    ''' the parent, for example DMax 5 gives 6; a subset without an ItemSet takes none. The changed
    ''' DMax makes the parent need saving too.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If SerialNo = 0 AndAlso ItemSet IsNot Nothing Then


            ItemSet.DMax += 1
            SerialNo = ItemSet.DMax
        End If
    End Sub

    Private _Account As tblAccount
    Public Property Account() As tblAccount
        Get
            Return _Account
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("Account", _Account, value)
        End Set
    End Property
    Private _Fund As tblFund
    Public Property Fund() As tblFund
        Get
            Return _Fund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("Fund", _Fund, value)
        End Set
    End Property
    ''' <summary>
    ''' Same association name as ItemSet.ItemSubSets, so assigning a set here adds the subset to
    ''' that collection.
    ''' </summary>
    <Association("ItemSubSets-ItremSet")> _
    Public Property ItemSet() As ItemSet
        Get
            Return _itemSet
        End Get
        Set(ByVal value As ItemSet)
            SetPropertyValue("ItemSet", _itemSet, value)
        End Set
    End Property
    ''' <summary>
    ''' Items whose ItemSubSet points at this subset.
    ''' </summary>
    <Association("ItemHs-ItemSubSet")> _
    Public ReadOnly Property ItemHs() As XPCollection(Of ItemH)
        Get
            Return GetCollection(Of ItemH)("ItemHs")
        End Get

    End Property


End Class
