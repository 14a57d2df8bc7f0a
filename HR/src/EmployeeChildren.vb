' Holds a person related to an HrEmployee, with relation, student and marital status, tax and
' allowance flags, an optional stop date and reason, and audit stamps. AfterConstruction assigns
' the next serial number, the registration date and both audit stamp pairs, and turns both
' availability flags on. OnSaving then restamps the last-update pair on each save. ChildOld
' derives an age from BirthDate in a years-plus-hundredths-of-months form.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

''' <summary>
''' StoppedDate and StoppedReason are hidden while IsStopped is false and shown once it is set.
''' Hiding them does not clear their stored values.
''' </summary>
<Appearance("HideFiledsInNotStop", AppearanceItemType:="ViewItem", TargetItems:="StoppedDate,  StoppedReason", Visibility:=ViewItemVisibility.Hide, Criteria:="IsStopped = 0")>
<DefaultClassOptions()>
Public Class EmployeeChildren
    Inherits BaseObject
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false.
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Writes the backing fields directly, bypassing the LUUser setter and change notification,
        ' and does so on every save.
        _LUUser = Session.GetObjectByKey(of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Next serial is the stored maximum for this class plus one, so a maximum of 17 gives 18.
        ' The count is independent of the serials in other classes.
        Me.SerialNo = 1 + Session.Evaluate(GetType(EmployeeChildren), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        Me.RegistrationDate = Date.Now
        ' Place here your initialization code.
        _CRUser = Session.GetObjectByKey(of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _CRDate = DateTime.Now
        ' The last-update pair starts equal to the creator pair.
        _LUUser = Session.GetObjectByKey(of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = DateTime.Now
        ' New records default to counting for both allowance and tax; either flag must be cleared
        ' to exclude the person.
        Me.AllowanceAvailable = True
        Me.TaxAvailable = True
    End Sub
    Public Property RegistrationDate() As DateTime
        Get
            Return _RegistrationDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("RegistrationDate", _RegistrationDate, value)
        End Set
    End Property
    Public Property ChildId() As String
        Get
            Return _ChildId
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ChildId", _ChildId, value)
        End Set
    End Property
    Public Property BirthDate() As Date
        Get
            Return _BirthDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("BirthDate", _BirthDate, value)
        End Set
    End Property
    Public Property IsStopped() As Boolean
        Get
            Return _IsStopped
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("IsStopped", _IsStopped, value)
        End Set
    End Property
    Public Property StoppedDate() As Date
        Get
            Return _StoppedDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("StoppedDate", _StoppedDate, value)
        End Set
    End Property
    Public Property StoppedReason() As String
        Get
            Return _StoppedReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StoppedReason", _StoppedReason, value)
        End Set
    End Property
    ''' <summary>
    ''' Members take implicit values from 0 in declaration order, so reordering or inserting members
    ''' changes the meaning of stored rows; a new record holds Parent.
    ''' </summary>
    Public Enum RelationList
        Parent
        Wife
        Husband
        Son
        Daughter
        Brother
        Sister
        Himself
    End Enum
    Public Property Relation() As RelationList
        Get
            Return _Relation
        End Get
        Set(ByVal value As RelationList)
            SetPropertyValue(Of RelationList)("Relation", _Relation, value)
        End Set
    End Property
    Public Property TaxAvailable() As Boolean
        Get
            Return _TaxAvailable
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("TaxAvailable", _TaxAvailable, value)
        End Set
    End Property
    Public Property AllowanceAvailable() As Boolean
        Get
            Return _AllowanceAvailable
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("AllowanceAvailable", _AllowanceAvailable, value)
        End Set
    End Property
    ''' <summary>
    ''' Also numbered from 0, so a new record starts as NotStudent.
    ''' </summary>
    Public Enum StudentStatusList
        NotStudent
        UniversityStudent
        SchoolStudent
    End Enum
    Public Property Student() As StudentStatusList
        Get
            Return _Student
        End Get
        Set(ByVal value As StudentStatusList)
            SetPropertyValue(Of StudentStatusList)("Student", _Student, value)
        End Set
    End Property

    ''' <summary>
    ''' Many side of the EmployeeChildrens-HrEmployee association. Unlike the bonus class, no
    ''' validation rule requires an employee here.
    ''' </summary>
    <Association("EmployeeChildrens-HrEmployee")>
    Public Property HrEmployee() As HrEmployee
        Get
            Return _HrEmployee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue(Of HrEmployee)("HrEmployee", _HrEmployee, value)
        End Set
    End Property
    Public Property SerialNo() As Long
        Get
            Return Format(_SerialNo, "0000")
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _SerialNo, value)
        End Set
    End Property
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NativeName", _NativeName, value)
        End Set
    End Property
    Public Property ForigenName() As String
        Get
            Return _ForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ForigenName", _ForigenName, value)
        End Set
    End Property

    Public Property CRDate() As DateTime
        Get
            Return _CRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _CRDate, value)
        End Set
    End Property
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _CRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _CRUser, value)
        End Set
    End Property
    Public Property LUDate() As DateTime
        Get
            Return _LUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _LUDate, value)
        End Set
    End Property
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _LUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' During loading the stored user is taken as is. The branch below would otherwise
            ' replace it with whoever is logged on now.
            If IsLoading Then
                _LUUser = value
                Return
            End If
            Try
                ' Outside loading, the value passed in is ignored and the setter stores the
                ' user who is currently logged on.
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _LUUser, Session.GetObjectByKey(of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Catch ex As Exception

            End Try
        End Set
    End Property
    ''' <summary>
    ''' Numbered from 0, so a new record holds [Single] until changed; the brackets are needed
    ''' because Single is a Visual Basic keyword.
    ''' </summary>
    Public Enum MaritalStatusList
        [Single]
        Married
        Widowed
        Separated
        Divorced
    End Enum

    Public Property Working() As Boolean
        Get
            Return _Working
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Working", _Working, value)
        End Set
    End Property

    Public Property MaritalStatus() As MaritalStatusList
        Get
            Return _MaritalStatus
        End Get
        Set(ByVal value As MaritalStatusList)
            SetPropertyValue(Of MaritalStatusList)("MaritalStatus", _MaritalStatus, value)
        End Set
    End Property
    <VisibleInLookupListView(False)> _
Public ReadOnly Property ChildOld() As Double
        Get
            ' Age is whole years plus months divided by 100: a DateDiff of 173 months gives 14 +
            ' 5/100 = 14.05, read as 14 years 5 months, so the fraction never exceeds .11.
            ' DateDiff counts month boundaries crossed, not completed months. An unset BirthDate
            ' holds the Date default and yields an age counted from year 1.
            If Not IsLoading And Not IsSaving Then
                Return Math.Floor(DateDiff(DateInterval.Month, Me.BirthDate, Date.Now) / 12) + (DateDiff(DateInterval.Month, Me.BirthDate, Date.Now) Mod 12) / 100
            Else
                ' While loading or saving, the getter skips the calculation and returns the
                ' backing field instead.
                Return _ChildOld
            End If
        End Get
    End Property

    Private _MaritalStatus As MaritalStatusList
    Private _Working As Boolean
    Private _LUUser As SecuritySystemUser
    Private _CRUser As SecuritySystemUser
    Private _LUDate As DateTime
    Private _CRDate As DateTime
    Private _SerialNo As Long
    Private _ForigenName As String
    Private _NativeName As String
    Private _HrEmployee As HrEmployee
    Private _Student As StudentStatusList
    Private _AllowanceAvailable As Boolean
    Private _TaxAvailable As Boolean
    Private _Relation As RelationList
    Private _StoppedReason As String
    Private _StoppedDate As Date
    Private _IsStopped As Boolean
    Private _BirthDate As Date
    Private _ChildId As String
    Private _RegistrationDate As DateTime
    Private _ChildOld As Double
End Class
