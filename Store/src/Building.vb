' Defines three persistent store records: buildings, the rooms inside them, and committees. Each
' record gets a serial number for its type and is stamped with its creator and last updater. Every
' class follows the same two steps. AfterConstruction gives a new object 1 plus the highest
' SerialNo already stored for its type, and records the current user and time as both creator and
' updater. OnSaving, for an object not yet in the database, reads the stored maximum again so that
' rows saved in the meantime are passed over, then refreshes the updater fields. Rooms belong to a
' building through a paired association, and BuildingRoom also steps past rooms waiting in the
' same save.
Imports System
Imports System.ComponentModel

Imports DevExpress.ExpressApp.DC
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

Imports HR
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
<DevExpress.Persistent.Base.DefaultClassOptions()> _
Public Class Building
 
    Inherits StoreBasicDeffinition
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

  

    ''' <summary>
    ''' Renumbers only a building that is not yet stored, and only when at least one building is
    ''' stored. With an empty table, the number from AfterConstruction stands. Example: two
    ''' buildings are created while the stored maximum is 4, so both start at 5. The first one saved
    ''' reads 4 and keeps 5, and the second, at its own save, reads 5 and becomes 6.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            If (Session.Evaluate(GetType(Building), CriteriaOperator.Parse("COUNT()"), _
                                               CriteriaOperator.And())) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(Building), CriteriaOperator.Parse("MAX(SerialNo)"), _
                                               CriteriaOperator.And())
            End If
        End If
        ' Runs on every save, new or existing, so the updater fields name the user and time of the
        ' latest save; the creator fields are set only once, in AfterConstruction.
        LUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now()
    End Sub
    ''' <summary>
    ''' Called for newly created objects, not loaded ones, so this number is provisional until
    ''' OnSaving checks the maximum again.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(Building), CriteriaOperator.Parse("MAX(SerialNo)"), _
                                               CriteriaOperator.And())

        CRUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = DateTime.Now()
        LUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now()
    End Sub

    Private _symbol As String
    Public Property Symbol() As String
        Get
            Return _symbol
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Symbol", _symbol, value)
        End Set
    End Property

    Private _location As String
    Public Property Location() As String
        Get
            Return _location
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Location", _location, value)
        End Set
    End Property

  
    ''' <summary>
    ''' Paired by name with BuildingRoom.Building: XPO fills this collection from that reference, so
    ''' a room joins a building by setting its Building, and the collection has no setter.
    ''' </summary>
    <Association("BuildingRooms-Building")> _
    Public ReadOnly Property BuildingRooms() As XPCollection(Of BuildingRoom)
        Get
            Return GetCollection(Of BuildingRoom)("BuildingRooms")
        End Get

    End Property
End Class
<DevExpress.Persistent.Base.DefaultClassOptions()> _
  Public Class BuildingRoom
    Inherits StoreBasicDeffinition
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Same numbering and updater rule as Building.OnSaving, plus a pass over the objects this
    ''' session is about to save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        If Session.IsNewObject(Me) Then
            ' While no room is stored, neither the maximum nor the pending pass runs, and each new
            ' room keeps its construction number.
            If (Session.Evaluate(GetType(BuildingRoom), CriteriaOperator.Parse("COUNT()"), _
                                               CriteriaOperator.And())) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(BuildingRoom), CriteriaOperator.Parse("MAX(SerialNo)"), _
                                               CriteriaOperator.And())
                ' Rooms added together in a building's list are not stored yet: numbered past them.
                For Each pending As Object In Session.GetObjectsToSave()
                    Dim other As BuildingRoom = TryCast(pending, BuildingRoom)
                    ' One pass is enough: SerialNo only grows, so any room skipped earlier in the
                    ' loop is already below the final value, and the result ends above every other
                    ' pending room. Example: two new rooms A and B both start at 6. If A is saved
                    ' first, it meets B at 6 and becomes 7; B then meets A at 7 and ends at 8.
                    If other IsNot Nothing AndAlso other IsNot Me AndAlso other.SerialNo >= SerialNo Then
                        SerialNo = other.SerialNo + 1
                    End If
                Next
            End If
        End If
        LUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now()
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The maximum is taken over every stored BuildingRoom, so rooms share one sequence across
        ' all buildings rather than being counted per building.
        SerialNo = 1 + Session.Evaluate(GetType(BuildingRoom), CriteriaOperator.Parse("MAX(SerialNo)"), _
                                               CriteriaOperator.And())

        CRUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = DateTime.Now()
        LUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now()
    End Sub
   
    Private _roomDesc As String
    Public Property RoomDesc() As String
        Get
            Return _roomDesc
        End Get
        Set(ByVal value As String)
            SetPropertyValue("RoomDesc", _roomDesc, value)
        End Set
    End Property

    Private _department As SubDepartment
    Public Property Department() As SubDepartment
        Get
            Return _department
        End Get
        Set(ByVal value As SubDepartment)
            SetPropertyValue("Department", _department, value)
        End Set
    End Property
    
    Private _MainDepartment As Department
    Public Property MainDepartment() As Department
        Get
            Return _MainDepartment
        End Get
        Set(ByVal value As Department)
            ' Assigned through SetPropertyValue, so setting this raises a change
            ' notification.
            SetPropertyValue("MainDepartment", _MainDepartment, value)

        End Set
    End Property
    Private _responsibleEmployee As tblEmployee
    Public Property ResponsibleEmployee() As tblEmployee
        Get
            Return _responsibleEmployee
        End Get
        Set(ByVal value As tblEmployee)
            SetPropertyValue("ResponsibleEmployee", _responsibleEmployee, value)
        End Set
    End Property
    Private _roomUsage As RoomUSage
    <Association("BuildingRooms-RoomUsage")> _
    Public Property RoomUsage() As RoomUSage
        Get
            Return _roomUsage
        End Get
        Set(ByVal value As RoomUsage)
            SetPropertyValue("RoomUsage", _roomUsage, value)
        End Set
    End Property

    Private _building As Building
    ''' <summary>
    ''' Setting this moves the room into the new building's BuildingRooms collection and out of the
    ''' old one's, through the shared association name.
    ''' </summary>
    <Association("BuildingRooms-Building")> _
    Public Property Building() As Building
        Get
            Return _building
        End Get
        Set(ByVal value As Building)
            SetPropertyValue("Building", _building, value)
           
        End Set
    End Property
End Class
<DevExpress.Persistent.Base.DefaultClassOptions()> _
     Public Class Committee
    Inherits StoreBasicDeffinition
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Same numbering and updater steps as Building, applied to committees as a sequence of their
    ''' own.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        If Session.IsNewObject(Me) Then
            If (Session.Evaluate(GetType(Committee), CriteriaOperator.Parse("COUNT()"), _
                                               CriteriaOperator.And())) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(Committee), CriteriaOperator.Parse("MAX(SerialNo)"), _
                                               CriteriaOperator.And())
            End If
        End If
        LUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now()
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(Committee), CriteriaOperator.Parse("MAX(SerialNo)"), _
                                               CriteriaOperator.And())

        CRUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = DateTime.Now()
        LUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now()
    End Sub
    Private _fromDate As DateTime
    Public Property FromDate() As DateTime
        Get
            Return _fromDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("FromDate", _fromDate, value)
        End Set
    End Property
    Private _endDate As DateTime
    Public Property EndDate() As DateTime
        Get
            Return _endDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("EndDate", _endDate, value)
        End Set
    End Property
    Private _committeeDesc As String
    Public Property CommitteeDesc() As String
        Get
            Return _committeeDesc
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CommitteeDesc", _committeeDesc, value)
        End Set
    End Property
    ''' <summary>
    ''' Unlike the other properties, the setter assigns the field directly, so no change
    ''' notification is raised, and the getter returns Nothing until a collection is assigned.
    ''' </summary>
    Private _CommitteeMembers As XPCollection(Of tblEmployee)
    Public Property CommitteeMembers() As XPCollection(Of tblEmployee)
        Get
            Return _CommitteeMembers
        End Get
        Set(ByVal value As XPCollection(Of tblEmployee))
            _CommitteeMembers = value

        End Set
    End Property
End Class
