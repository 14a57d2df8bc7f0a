' Defines a persistent XPO header for an equipment request, with its detail lines in
' EquipmentsRequestDs and audit, approval and status data on the header. A new instance proposes
' the next serial number, stamps creator and updater, takes the status whose SerialNo is 1 and
' tries to fill requester, supervisor and department from the current user's employee records.
' Saving a new instance recomputes the serial from the database. Changing either header decision
' copies it into every detail line. GetUserType matches the current user's roles and identity
' against the status approval flags, and three read-only flags come from the StoreSetting row with
' SerialNo 1.
Imports System
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports System.ComponentModel
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Filtering
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.[Module]
Imports HR
''' <summary>
''' DefaultProperty makes SerialNo the text XAF shows for this object in captions and lookups.
''' </summary>
<DefaultProperty("SerialNo"), DefaultClassOptions()>
Public Class EquipmentsRequestH
    Inherits BaseObject
   

#Region "Properties"

    ''' <summary>
    ''' Hidden from every view; the constructor starts it at Low, so an unset priority is never the
    ''' enum's default value.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property Priority() As StoreVouchersPriorityTrans.StoreVouchersPriorities
        Get
            Return _Priority
        End Get
        Set(ByVal value As StoreVouchersPriorityTrans.StoreVouchersPriorities)
            ' SetPropertyValue updates the field and raises change notification, which also
            ' reaches OnChanged.
            SetPropertyValue("Priority", _Priority, value)
        End Set
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property StoreOfficer() As SecuritySystemUser
        Get
            Return _storeOfficer
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("StoreOfficer", _storeOfficer, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property PrintedUser() As SecuritySystemUser
        Get
            Return _PrintedUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("PrintedUser", _PrintedUser, value)
        End Set
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property Printed() As Boolean
        Get
            Return _Printed
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Printed", _Printed, value)
        End Set
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property Rejected() As Boolean
        Get
            Return _Rejected
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Rejected", _Rejected, value)
        End Set
    End Property
    ''' <summary>
    ''' AfterConstruction fills this from the supervisor of the requester's sub-department;
    ''' GetUserType compares the current user id with its Oid to find the responsible approver.
    ''' </summary>
    Public Property Responsible() As tblEmployee
        Get
            Return _Responsible
        End Get
        Set(ByVal value As tblEmployee)
            SetPropertyValue("Responsible", _Responsible, value)
        End Set
    End Property
    ''' <summary>
    ''' AfterConstruction fills this by looking up a tblEmployee whose key is the current user's id.
    ''' </summary>
    Public Property Employee() As tblEmployee
        Get
            Return _Employee
        End Get
        Set(ByVal value As tblEmployee)
            SetPropertyValue("Employee", _Employee, value)
        End Set
    End Property
    ''' <summary>
    ''' Runs both for new objects and for objects loaded from the database. It writes the field
    ''' directly, so no change notification is raised.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)

        _Priority = StoreVouchersPriorityTrans.StoreVouchersPriorities.Low
    End Sub

    ''' <summary>
    ''' Hidden and not change-tracked: the setter writes the field without SetPropertyValue. The
    ''' backing field is Int16, so it only holds -32768 to 32767; with VB's default overflow checks
    ''' a larger Long raises OverflowException.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property DMaxNumber() As Long
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Long)
            _dmaxSerial = value
        End Set
    End Property

    ''' <summary>
    ''' Runs on every save. Only a new object gets its serial recomputed, because another request
    ''' may have taken the number proposed in AfterConstruction. Example: the stored max is 7 at
    ''' construction, giving 8; another request saves 8; this save reads max 8 and stores 9.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then

            ' With no stored requests the serial from AfterConstruction is kept, and MAX is never
            ' evaluated over an empty table.
            If Session.Evaluate(GetType(EquipmentsRequestH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(EquipmentsRequestH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
        ' FirstSaveFlag moves from 0 to 1 on the first save of this instance and then stays 1.
        If FirstSaveFlag = 0 Then
            FirstSaveFlag = 1
        End If
        ' Fields are written directly, so the LUUser setter and change notifications are bypassed.
        ' Every save restamps the last updater and the time.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)


        _lUDate = System.DateTime.Now
    End Sub
    ''' <summary>
    ''' XPO calls this only when a new object is created, not when one is loaded, so these defaults
    ''' never overwrite stored data.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Proposed serial is the stored maximum plus one: with a max of 41 the new request shows
        ' 42 until OnSaving checks it again.
        SerialNo = 1 + Session.Evaluate(GetType(EquipmentsRequestH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' PreviousSerialNo records the proposed number. OnSaving does not update it when it
        ' replaces SerialNo.
        _previousSerialNo = _serialNo
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

        ' The starting status is the EquipmentsRequestStatus with SerialNo 1, or Nothing if none
        ' exists. GetUserType reads its approval flags.
        _EquipmentsRequestStatus = Session.FindObject(Of EquipmentsRequestStatus)(New BinaryOperator("SerialNo", "1"))
        ' Any failure here is swallowed and leaves the remaining fields unset. A missing
        ' tblEmployee, HrEmployee or sub-department means Employee may be filled while Responsible
        ' and the departments stay empty.
        Try
            Employee = Session.GetObjectByKey(Of tblEmployee)(SecuritySystem.CurrentUserId)
            Dim emp As HrEmployee = Session.GetObjectByKey(Of HrEmployee)(Employee.Oid)
            ' The supervisor of the requester's sub-department becomes the responsible approver.
            Responsible = (emp.SubDepartment.Supervisor)
            Department = emp.Department
            SubDepartment = emp.SubDepartment
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Pushes a header-level decision down to all detail lines. The Case strings must match the
    ''' property names exactly as spelled, "ResponsibleDescision" and "TopManagerDescision".
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)

        Select Case propertyName
            Case "ResponsibleDescision"

                ' Skipped during loading, so reading a request from the database never rewrites
                ' its lines, and skipped when the value did not really change.
                If Not IsLoading AndAlso CInt(newValue) <> CInt(oldValue) Then
                    ' 0 is Waiting, so going back to Waiting leaves the lines' own decisions
                    ' alone. Example: Waiting (0) to AcceptAll (1) sets every line's
                    ' ResponsibleDecision to AcceptAll.
                    If CInt(newValue) <> 0 Then
                        For Each item As EquipmentsRequestD In EquipmentsRequestDs
                            item.ResponsibleDecision = ResponsibleDescision
                        Next
                    End If
                End If
            Case "TopManagerDescision"
                ' The same rules as the responsible decision apply, this time writing each line's
                ' TopManagerDecision.
                If Not IsLoading AndAlso CInt(newValue) <> CInt(oldValue) Then
                    If CInt(newValue) <> 0 Then
                        For Each item As EquipmentsRequestD In EquipmentsRequestDs
                            item.TopManagerDecision = TopManagerDescision
                        Next
                    End If
                End If
        End Select
    End Sub
    Private _statement As String
    Private _EquipmentsRequestStatus As EquipmentsRequestStatus
    Private _previousSerialNo As Long
    Private _lUUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _cRDate As DateTime
    Private _manualRef As String
    Private _description As String
    Private _serialNo As Long
    ''' <summary>
    ''' Public field behind DMaxNumber.
    ''' </summary>
    Public _dmaxSerial As Int16 = 0
    Public FirstSaveFlag As Int16 = 0
    Private _MakePositive As Boolean
    Private _ResponsibleDescision As DecisionType
    Private _TopManagerDescision As DecisionType
    Private _Employee As tblEmployee
    Private _Responsible As tblEmployee
    Private _Rejected As Boolean
    Private _Printed As Boolean
    Private _PrintedUser As SecuritySystemUser
    Private _storeOfficer As SecuritySystemUser
    Private _Priority As StoreVouchersPriorityTrans.StoreVouchersPriorities
    Private _StoreRoom As StoreRoom
    Private _department As Department
    Private _subDepartment As SubDepartment

    ''' <summary>
    ''' Last result of GetUserType; the UserType property recomputes rather than reading this.
    ''' </summary>
    Private _UserType As Integer
    ''' <summary>
    ''' Values are Waiting = 0, AcceptAll = 1 and RejectAll = 2. OnChanged copies only non-zero
    ''' values into the detail lines.
    ''' </summary>
    Public Enum DecisionType
        Waiting
        AcceptAll
        RejectAll
    End Enum
    ''' <summary>
    ''' Serial number of equipment request for enduser.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)

            ' OnSaving may replace this value for a new object, so the number seen before the
            ' first save is only a proposal.
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    ''' <summary>
    ''' Eauipment request description.
    ''' </summary>
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Description", _description, value)
        End Set
    End Property
    ''' <summary>
    ''' Reference number from enduser.
    ''' </summary>
    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ManualRef", _manualRef, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Outside loading the value passed in is ignored, so LUUser becomes the current user.
            ' While the object is loading, the stored value is kept.
            If Not IsLoading Then

                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Starts equal to the serial proposed in AfterConstruction.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property

    Public Property EquipmentsRequestStatus() As EquipmentsRequestStatus
        Get
            Return _EquipmentsRequestStatus
        End Get
        Set(ByVal value As EquipmentsRequestStatus)
            SetPropertyValue("EquipmentsRequestStatus", _EquipmentsRequestStatus, value)
        End Set
    End Property

    Public Property Statement() As String
        Get
            Return _statement
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Statement", _statement, value)
        End Set
    End Property

    ''' <summary>
    ''' The same association name must appear on the EquipmentsRequestD side. These lines receive
    ''' the decision cascade from OnChanged and feed TotalAmount.
    ''' </summary>
    <Association("EquipmentsRequestDs-EquipmentsRequestH")>
    Public ReadOnly Property EquipmentsRequestDs() As XPCollection(Of EquipmentsRequestD)
        Get
            Return GetCollection(Of EquipmentsRequestD)("EquipmentsRequestDs")
        End Get
    End Property

    <Association("EquipmentsRequestDocStatuses-EquipmentsRequestH"), VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public ReadOnly Property EquipmentsRequestDocStatuses() As XPCollection(Of EquipmentsRequestDocStatus)
        Get
            Return GetCollection(Of EquipmentsRequestDocStatus)("EquipmentsRequestDocStatuses")
        End Get
    End Property

    ''' <summary>
    ''' Not change-tracked: the setter writes the field without SetPropertyValue.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property MakePositive() As Boolean
        Get
            Return _MakePositive
        End Get
        Set(ByVal value As Boolean)
            _MakePositive = value
        End Set
    End Property

    ''' <summary>
    ''' Computed on each read by summing every line's Resposible_TotalPrice, which loads the
    ''' collection. It is 0 with no lines; lines of 10.5 and 4 give 14.5.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public ReadOnly Property TotalAmount() As Double
        Get
            Dim amount As Double = 0
            For Each item As EquipmentsRequestD In EquipmentsRequestDs
                amount += item.Resposible_TotalPrice
            Next
            Return amount
        End Get
    End Property

    ''' <summary>
    ''' Returns 5 administrator, 4 store manager, 3 top manager, 2 responsible employee, 1 creator,
    ''' or 0. The first pass matches stages whose status flag is True, checking from highest to
    ''' lowest code within each role. The first role that matches any branch wins, even if a later
    ''' role would give a higher code.
    ''' </summary>
    Public Function GetUserType() As Integer

        Dim y As Integer = 0
        Try
            For Each role As ExtendedSecurityRole In SecuritySystem.CurrentUser.Roles
                If role.IsAdministrative Then
                    y = 5
                    Exit For
                ElseIf (role.IsStoreManager And Me.EquipmentsRequestStatus.StoreReponsibleApprove = True) Then
                    y = 4
                    Exit For
                ElseIf (role.IsTopManager And Me.EquipmentsRequestStatus.TopManagerApprove = True) Then
                    y = 3
                    Exit For
                ElseIf Responsible IsNot Nothing AndAlso CType(SecuritySystem.CurrentUserId, Guid) = Responsible.Oid AndAlso Me.EquipmentsRequestStatus.ResponsibleApprove = True Then
                    y = 2
                    Exit For
                ElseIf (CType(SecuritySystem.CurrentUserId, Guid) = CRUser.Oid And Me.EquipmentsRequestStatus.EquipmintsRequest) Then
                    y = 1
                    Exit For
                End If
            Next
            ' The second pass runs only if nothing matched. It looks for stages whose flag is
            ' still False, in the opposite order, so the creator is checked first. The checks sit
            ' inside the role loop, so a user with no roles gets 0 even as creator.
            If (y = 0) Then
                For Each role As ExtendedSecurityRole In SecuritySystem.CurrentUser.Roles
                    If (CType(SecuritySystem.CurrentUserId, Guid) = CRUser.Oid And Me.EquipmentsRequestStatus.EquipmintsRequest = False) Then
                        y = 1
                        Exit For
                    ElseIf (Responsible IsNot Nothing AndAlso CType(SecuritySystem.CurrentUserId, Guid) = Responsible.Oid AndAlso Me.EquipmentsRequestStatus.ResponsibleApprove = False) Then
                        y = 2
                        Exit For
                    ElseIf (role.IsTopManager And Me.EquipmentsRequestStatus.TopManagerApprove = False) Then
                        y = 3
                        Exit For
                    ElseIf (role.IsStoreManager And Me.EquipmentsRequestStatus.StoreReponsibleApprove = False) Then
                        y = 4
                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception

        End Try
        ' The result is cached in _UserType as well as returned.
        _UserType = y
        Return y
    End Function
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public ReadOnly Property UserType() As Integer
        Get
            ' Recalculated on every read, so it follows changes to roles, status flags and
            ' Responsible at once.
            Return GetUserType()
        End Get
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public ReadOnly Property RStatus() As String
        Get
            ' "Rejected" when the flag is set and an empty string otherwise.
            If Rejected = True Then
                Return "Rejected"
            Else
                Return ""
            End If
        End Get

    End Property
    ''' <summary>
    ''' Setting a non-Waiting value copies it into each line's TopManagerDecision through OnChanged.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property TopManagerDescision() As DecisionType
        Get
            Return _TopManagerDescision
        End Get

        Set(ByVal value As DecisionType)
            SetPropertyValue("TopManagerDescision", _TopManagerDescision, value)
        End Set
    End Property

    ''' <summary>
    ''' Setting a non-Waiting value copies it into each line's ResponsibleDecision through
    ''' OnChanged.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property ResponsibleDescision() As DecisionType
        Get
            Return _ResponsibleDescision
        End Get

        Set(ByVal value As DecisionType)
            SetPropertyValue("ResponsibleDescision", _ResponsibleDescision, value)
        End Set
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public ReadOnly Property CanEditShippedQuantities() As Boolean
        Get
            ' Each read queries the StoreSetting row with SerialNo 1. If that row is missing the
            ' answer is False.
            Dim settings As StoreSetting = Session.FindObject(Of StoreSetting)(CriteriaOperator.Parse("SerialNo = 1"))
            Dim val As Boolean = False
            If Not IsNothing(settings) Then
                val = settings.CanEditShippedQuantity
            End If
            Return val
        End Get
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public ReadOnly Property CanEditSuppliesOrderQuantity() As Boolean
        Get
            ' Same lookup as CanEditShippedQuantities: the SerialNo 1 settings row, with False
            ' when it is absent.
            Dim settings As StoreSetting = Session.FindObject(Of StoreSetting)(CriteriaOperator.Parse("SerialNo = 1"))
            Dim val As Boolean = False
            If Not IsNothing(settings) Then
                val = settings.CanEditSuppliesOrderQuantity
            End If
            Return val
        End Get
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public ReadOnly Property IsRequiredFieldEquipmentsRequest() As Boolean
        Get
            ' Reads the settings flag for detail lines, again False when no settings row with
            ' SerialNo 1 exists.
            Dim settings As StoreSetting = Session.FindObject(Of StoreSetting)(CriteriaOperator.Parse("SerialNo = 1"))
            Dim val As Boolean = False
            If Not IsNothing(settings) Then
                val = settings.IsRequiredFieldEquipmentsRequestD
            End If
            Return val
        End Get
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property StoreRoom() As StoreRoom
        Get
            Return _StoreRoom
        End Get
        Set(ByVal value As StoreRoom)
            SetPropertyValue("StoreRoom", _StoreRoom, value)
        End Set
    End Property

    ''' <summary>
    ''' AfterConstruction fills this and SubDepartment from the requester's HrEmployee record when
    ''' that lookup succeeds.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property Department() As Department
        Get
            Return _department
        End Get
        Set(ByVal value As Department)
            SetPropertyValue("Department", _department, value)
        End Set
    End Property
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property SubDepartment() As SubDepartment
        Get
            Return _subDepartment
        End Get
        Set(ByVal value As SubDepartment)
            SetPropertyValue("SubDepartment", _subDepartment, value)
        End Set
    End Property
#End Region

End Class
