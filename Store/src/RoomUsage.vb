' Defines a kind of room usage: a description linked to many building rooms, built on the shared
' store definition base class. AfterConstruction seeds a serial number one above the stored
' maximum, together with creator and update stamps. OnSaving refreshes the update stamps on every
' save and recomputes the serial for new objects when records already exist.
Imports Microsoft.VisualBasic
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.Persistent.BaseImpl
Imports System.Linq
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Data.Filtering
<DefaultClassOptions()> _
Public Class RoomUsage
    Inherits StoreBasicDeffinition
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub
    ''' <summary>
    ''' Unlike the status classes, assigns through properties declared in the base class rather than
    ''' through fields, so those setters run here.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' The COUNT() check skips recomputation for the first record, which keeps the serial
            ' chosen at construction.
            If Session.Evaluate(GetType(RoomUsage), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(RoomUsage), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now

    End Sub

    ''' <summary>
    ''' Runs only for newly created objects, so the creator stamps are not overwritten when a stored
    ''' room usage is loaded.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.SerialNo = 1 + Session.Evaluate(GetType(RoomUsage), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.CRDate = DateTime.Now
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now

    End Sub
    Private _usageDescription As String
    Public Property UsageDescription() As String
        Get
            Return _usageDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("UsageDescription", _usageDescription, value)
        End Set
    End Property
    ''' <summary>
    ''' The other end of this association lies on BuildingRoom, and XPO pairs the two ends by this
    ''' association name, so both must use the same name. GetCollection creates the collection on
    ''' first access and loads it from the store.
    ''' </summary>
    <Association("BuildingRooms-RoomUsage")> _
    Public ReadOnly Property BuildingRooms() As XPCollection(Of BuildingRoom)
        Get
            Return GetCollection(Of BuildingRoom)("BuildingRooms")
        End Get
    End Property

End Class
