' Defines a store room as store master data, with a responsible employee, an account, a fund, and
' the item lines and inventory vouchers linked to it. The employee picker is limited through
' AvailableEmployees, which restricts employees to the users of a store-manager role. New rooms
' take the next serial number and audit stamps through the inherited properties. Saving a new room
' recomputes the number from the stored maximum.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module

<DefaultClassOptions()> _
Public Class StoreRoom
    Inherits StoreBasicDeffinition

    Dim _employee As tblEmployee
    ''' <summary>
    ''' The editor lists only AvailableEmployees; an assignment made in code is not limited by that
    ''' list.
    ''' </summary>
    <DataSourceProperty("AvailableEmployees")> _
    Public Property Employee() As tblEmployee
        Get
            Return _employee
        End Get
        Set(ByVal Value As tblEmployee)
            SetPropertyValue(Of tblEmployee)("Employee", _employee, Value)
        End Set
    End Property

    Dim _Account As tblAccount
    Public Property Account() As tblAccount
        Get
            Return _Account
        End Get
        Set(ByVal value As tblAccount)
            ' Account and Fund are assigned through SetPropertyValue, so a property
            ' change notification is raised.
            SetPropertyValue(Of tblAccount)("Account", _Account, value)
        End Set
    End Property

    Dim _Fund As tblFund
    Public Property Fund() As tblFund
        Get
            Return _Fund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue(Of tblFund)("Fund", _Fund, value)
        End Set
    End Property

    ''' <summary>
    ''' Association names must match the ones declared on ItemD and InventoryVoucherH; the inventory
    ''' vouchers are hidden from all views.
    ''' </summary>
    <Association("ItemDs-StoreRoom")> _
    Public ReadOnly Property ItemDs() As XPCollection(Of ItemD)
        Get
            Return GetCollection(Of ItemD)("ItemDs")
        End Get
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False), Association("InventoryVoucherHs-StoreRoom")> _
    Public ReadOnly Property InventoryVoucherHs() As XPCollection(Of InventoryVoucherH)
        Get
            Return GetCollection(Of InventoryVoucherH)("InventoryVoucherHs")
        End Get
    End Property

    Private fAvailableEmployees As XPCollection(Of tblEmployee)
    ''' <summary>
    ''' The collection is built once per instance, but its criteria are refreshed on every read, so
    ''' a change to the store-manager role shows on the next access.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property AvailableEmployees() As XPCollection(Of tblEmployee)
        Get
            If fAvailableEmployees Is Nothing Then
                fAvailableEmployees = New XPCollection(Of tblEmployee)(Session)
            End If
            RefreshAvailableEmployees()
            Return fAvailableEmployees
        End Get
    End Property
    ''' <summary>
    ''' Takes the first ExtendedSecurityRole whose IsStoreManager is 1 and keeps the employees whose
    ''' Oid is among that role's users. With no such role, the criteria is left as it was (none at
    ''' first), so all employees are listed. With several such roles, only the first one counts.
    ''' </summary>
    Private Sub RefreshAvailableEmployees()
        If fAvailableEmployees Is Nothing Then
            Return
        End If
        Dim DirectManipulationControlsManagerRoles As New XPCollection(Of ExtendedSecurityRole)(Session)
        DirectManipulationControlsManagerRoles.Criteria = CriteriaOperator.Parse("IsStoreManager = 1")
        If DirectManipulationControlsManagerRoles.Count > 0 Then
            Dim Role As SecuritySystemRole = DirectManipulationControlsManagerRoles(0)
            fAvailableEmployees.Criteria = New InOperator("Oid", Role.Users)
        End If
    End Sub

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub

    ''' <summary>
    ''' Uses the property setters, unlike ShippedVoucherH, so LUUser and LUDate changes are
    ''' reported; the inherited LUUser setter keeps the value passed.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(StoreRoom), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(StoreRoom), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        SerialNo = 1 + Session.Evaluate(GetType(StoreRoom), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = DateTime.Now
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
    End Sub

End Class
