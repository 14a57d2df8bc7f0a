' Records one custody of an asset: which employee in which department and sub-department holds it,
' from and to which date, and under which voucher numbers. It also carries its own serial number
' and audit stamps. The Department, SubDepartment and EmployeeCustody choices are chained.
' OnChanged clears the lower levels when a higher one changes, and the AvailableSubDepartments and
' AvailableEmployees collections, bound to the lookups via DataSourceProperty, are filtered by the
' current higher choice. Serial numbering and stamping follow the same AfterConstruction and
' OnSaving pattern as the definition lookups, though this class inherits BaseObject and declares
' those fields itself.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports System.Windows.Forms


<DefaultClassOptions()> _
Public Class assetsCustody
    Inherits BaseObject ' Inherit from a different class to provide a custom primary key, concurrency and deletion behavior, etc. (http://documentation.devexpress.com/#Xaf/CustomDocument3146).
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only new records are renumbered, and only if custodies already exist. For example, with
        ' a stored maximum of 12 the record saves as 13; with no custodies stored it keeps its
        ' constructed value.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(assetsCustody), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(assetsCustody), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
        ' LUUser and LUDate are refreshed on every save, including edits of existing custodies.
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(assetsCustody), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = DateTime.Now
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
    End Sub

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' While XPO loads an object from the database the setters also fire OnChanged. Returning
        ' here keeps loading from clearing the stored sub-department and employee.
        If IsLoading Then
            Return
        End If
        Select Case propertyName
            ' A new department invalidates the sub-department. If one was set, clearing it
            ' re-enters OnChanged for SubDepartment, which in turn clears the employee. The
            ' sub-department list is then refiltered to the new department.
            Case "Department"
                SubDepartment = Nothing
                RefreshAvailableSubDepartments()
            Case "SubDepartment"
                ' The employee belonged to the old sub-department, so it is cleared.
                EmployeeCustody = Nothing
                ' Without a department no sub-department may stay selected; with one, the employee
                ' list is refiltered to the new sub-department.
                If Department Is Nothing Then
                    SubDepartment = Nothing
                Else
                    RefreshAvailableEmployees()
                End If
            Case "EmployeeCustody"
                ' Keeps an employee from staying chosen while no sub-department is set.
                If SubDepartment Is Nothing Then
                    EmployeeCustody = Nothing
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Created on first read and kept for the object's lifetime, so a filter change only swaps its
    ''' Criteria instead of building a new collection.
    ''' </summary>
    Private fAvailableSubDepartments As XPCollection(Of HR.SubDepartment)
    <Browsable(False)>
    Public ReadOnly Property AvailableSubDepartments() As XPCollection(Of HR.SubDepartment)
        Get
            If fAvailableSubDepartments Is Nothing Then
                fAvailableSubDepartments = New XPCollection(Of HR.SubDepartment)(Session)
            End If

            ' The criteria is reapplied on every read, so the lookup reflects the current
            ' Department even if it changed while OnChanged returned early, such as during
            ' loading.
            RefreshAvailableSubDepartments()
            Return fAvailableSubDepartments
        End Get
    End Property
    Private Sub RefreshAvailableSubDepartments()
        If fAvailableSubDepartments Is Nothing Then
            ' Before the first read there is no collection to filter; the getter applies the
            ' criteria when it creates the collection.
            Return
        End If

        If Department IsNot Nothing Then
            fAvailableSubDepartments.Criteria = CriteriaOperator.Parse("[Department] = ?", Department.Oid)
        Else
            ' With no department the criteria is constant false, so the lookup shows no
            ' sub-departments instead of all of them.
            fAvailableSubDepartments.Criteria = CType(False, CriteriaOperator)
        End If
    End Sub

    ''' <summary>
    ''' Same lazy creation and per-read refresh as the sub-department list, but filtered by
    ''' SubDepartment instead.
    ''' </summary>
    Private fAvailableEmployees As XPCollection(Of HR.HrEmployee)
    <Browsable(False)>
    Public ReadOnly Property AvailableEmployees() As XPCollection(Of HR.HrEmployee)
        Get
            If fAvailableEmployees Is Nothing Then
                fAvailableEmployees = New XPCollection(Of HR.HrEmployee)(Session)
            End If

            RefreshAvailableEmployees()
            Return fAvailableEmployees
        End Get
    End Property
    Private Sub RefreshAvailableEmployees()
        If fAvailableEmployees Is Nothing Then
            Return
        End If

        If SubDepartment IsNot Nothing Then
            fAvailableEmployees.Criteria = CriteriaOperator.Parse("[SubDepartment] = ?", SubDepartment.Oid)
        Else
            ' No sub-department yields an empty employee list, matching the OnChanged rule that
            ' clears the employee.
            fAvailableEmployees.Criteria = CType(False, CriteriaOperator)
        End If
    End Sub

    ''' <summary>
    ''' DataSourceProperty makes the editor offer only AvailableEmployees, but the setter itself
    ''' accepts any employee.
    ''' </summary>
    <DataSourceProperty("AvailableEmployees")> _
    Public Property EmployeeCustody() As HR.HrEmployee
        Get
            Return _employeeCustody
        End Get
        Set(ByVal value As HR.HrEmployee)
            SetPropertyValue(Of HR.HrEmployee)("EmployeeCustody", _employeeCustody, value)
        End Set
    End Property

    Public Property Department As HR.Department
        Get
            Return _department
        End Get
        Set(ByVal value As HR.Department)
            SetPropertyValue(Of HR.Department)("Department", _department, value)
        End Set
    End Property
    <DataSourceProperty("AvailableSubDepartments")> _
    Public Property SubDepartment() As HR.SubDepartment
        Get
            Return _subDepartment
        End Get
        Set(ByVal value As HR.SubDepartment)
            SetPropertyValue(Of HR.SubDepartment)("SubDepartment", _subDepartment, value)
        End Set
    End Property

    ''' <summary>
    ''' Nullable, so an unset CustodyDate or EndCustodyDate reads as Nothing rather than
    ''' DateTime.MinValue.
    ''' </summary>
    Public Property CustodyDate As Nullable(Of DateTime)
        Get
            Return _custodyDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            SetPropertyValue(Of Nullable(Of DateTime))("CustodyDate", _custodyDate, value)
        End Set
    End Property

    Public Property EndCustodyDate As Nullable(Of DateTime)
        Get
            Return _endCustodyDate
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            SetPropertyValue(Of Nullable(Of DateTime))("EndCustodyDate", _endCustodyDate, value)
        End Set
    End Property

    ''' <summary>
    ''' The many-to-one side of the asset's custodies list; assigning it adds this record to that
    ''' asset's collection.
    ''' </summary>
    <Association("assetsCustodies-assetsAsset")>
    Public Property assetsAsset As assetsAsset
        Get
            Return _assetsAsset
        End Get
        Set(ByVal value As assetsAsset)
            SetPropertyValue(Of assetsAsset)("assetsAsset", _assetsAsset, value)
        End Set
    End Property

    Public Property SerialNo As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property NativeName As String
        Get
            Return _nativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NativeName", _nativeName, value)
        End Set
    End Property
    Public Property ForignName As String
        Get
            Return _forignName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ForignName", _forignName, value)
        End Set
    End Property
    Public Property CRDate As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Public Property CRUser As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Public Property LUDate As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property
    ''' <summary>
    ''' Voucher numbers are plain integers assigned by callers; nothing here generates them.
    ''' </summary>
    Public Property CustodyVoucherNo As Integer
        Get
            Return _custodyVoucherNo
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("CustodyVoucherNo", _custodyVoucherNo, value)
        End Set
    End Property
    Public Property ReturnsCustodyVoucherNo As Integer
        Get
            Return _returnsCustodyVoucherNo
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("ReturnsCustodyVoucherNo", _returnsCustodyVoucherNo, value)
        End Set
    End Property

    Public Property SelectedAssets As Boolean
        Get
            Return _selectedAssets
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("SelectedAssets", _selectedAssets, value)
        End Set
    End Property
    Public Property AssetQuantity As Integer
        Get
            Return _assetQuantity
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("AssetQuantity", _assetQuantity, value)
        End Set
    End Property

    Dim _endCustodyDate As Nullable(Of DateTime)
    Dim _custodyDate As Nullable(Of DateTime)
    Dim _subDepartment As HR.SubDepartment
    Dim _department As HR.Department
    Dim _assetsAsset As assetsAsset
    Dim _employeeCustody As HR.HrEmployee
    Dim _lUUser As SecuritySystemUser
    Dim _lUDate As DateTime
    Dim _cRUser As SecuritySystemUser
    Dim _cRDate As DateTime
    Dim _forignName As String
    Dim _nativeName As String
    Dim _serialNo As Long
    Dim _custodyVoucherNo As Integer
    Dim _returnsCustodyVoucherNo As Integer
    Dim _selectedAssets As Boolean
    Dim _assetQuantity As Integer

End Class
