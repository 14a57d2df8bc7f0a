Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Persistent.Base
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

''' <summary>
''' Persisted branch with audit fields (creating user and time, last-updating user and time) and a
''' serial number. It belongs to one Company and holds HrEmployee records.
''' </summary>
<DefaultClassOptions()> _
  Public Class Branch
        Inherits DevExpress.Persistent.BaseImpl.BaseObject ' or BaseObject
        Dim _serialNo As Long
        Dim _lUUser As SecuritySystemUser
        Dim _cRUser As SecuritySystemUser
        Dim _lUDate As DateTime
        Dim _cRDate As DateTime
        Dim _nativeName As String

        Public Sub New(ByVal session As Session)
            MyBase.New(session)
            ' This constructor is used when an object is loaded from a persistent storage.
            ' Do not place any code here or place it only when the IsLoading property is false:
            ' If Not IsLoading Then
            '    It is now OK to place your initialization code here.
            ' End If
            ' Or as an alternative, move your initialization code into the AfterConstruction() method.
        End Sub




        ''' <summary>
        ''' Every save, including a save of an existing record, stamps the signed-in user and time
        ''' as the last update and assigns SerialNo again.
        ''' </summary>
        Protected Overrides Sub OnSaving()
            MyBase.OnSaving()
            ' The user is fetched through this object's own Session, because XPO references must
            ' belong to the same session as the object holding them.
            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _lUDate = DateTime.Now()
            ' The empty And() criteria puts no filter on the MAX, so it runs over all Branch rows.
            ' If the highest stored SerialNo is 7, a new branch gets 8.
            If Session.IsNewObject(Me) Then
                SerialNo = 1 + Session.Evaluate(GetType(Branch), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End Sub

        ''' <summary>
        ''' Runs only for newly created objects, not for ones loaded from storage. The creator and
        ''' the last updater both start as the signed-in user. The serial number set here is
        ''' provisional until OnSaving assigns it again.
        ''' </summary>
        Public Overrides Sub AfterConstruction()
            MyBase.AfterConstruction()
            _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _cRDate = DateTime.Now()
            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _lUDate = DateTime.Now()
            SerialNo = 1 + Session.Evaluate(GetType(Branch), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

        End Sub

         Public Property SerialNo() As Long
            Get
                Return _serialNo
            End Get
            Set(ByVal value As Long)
                SetPropertyValue("SerialNo", _serialNo, value)
            End Set
        End Property

         Public Property NativeName() As String
            Get
                Return _nativeName
            End Get
            Set(ByVal value As String)
                SetPropertyValue("NativeName", _nativeName, value)
            End Set
        End Property


        Public Property CRDate() As DateTime
            Get
                Return _cRDate
            End Get
            Set(ByVal value As DateTime)
                SetPropertyValue("CRDate", _cRDate, value)
            End Set
        End Property
        Public Property CRUser() As SecuritySystemUser
            Get
                Return _cRUser
            End Get
            Set(ByVal value As SecuritySystemUser)
                SetPropertyValue("CRUser", _cRUser, value)
            End Set
        End Property

        Public Property LUDate() As DateTime
            Get
                Return _lUDate
            End Get
            Set(ByVal value As DateTime)
                SetPropertyValue("LUDate", _lUDate, value)
            End Set
        End Property
         ''' <summary>
         ''' Outside loading the assigned value is not used: the setter stores the signed-in user, and
         ''' any error during the lookup is discarded. While loading, the stored user is taken as
         ''' read.
         ''' </summary>
         Public Property LUUser() As SecuritySystemUser
            Get
                Return _lUUser
            End Get
            Set(ByVal value As SecuritySystemUser)
                If IsLoading Then
                    _lUUser = value
                    Return
                End If
                Try
                    SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
                Catch ex As Exception

                End Try
                
            End Set
        End Property

        ''' <summary>
        ''' The association name must match the one on the other end of the relation.
        ''' </summary>
        <Association("HrEmployees-Branch")> _
        Public ReadOnly Property HrEmployees() As XPCollection(Of HrEmployee)
            Get
                Return GetCollection(Of HrEmployee)("HrEmployees")
            End Get
        End Property

        ''' <summary>
        ''' Delayed loading: the Company is read from storage only on first access and has no
        ''' backing field here. The association name pairs this property with Company.Branches.
        ''' </summary>
        <Association("Branches-Company"), DelayedAttribute(), ExplicitLoadingAttribute()> _
        Public Property Company() As Company
            Get
                Return GetDelayedPropertyValue(Of Company)("Company")
            End Get
            Set(ByVal value As Company)
                SetDelayedPropertyValue("Company", value)
            End Set
        End Property
    End Class

''' <summary>
''' Company record with the same audit and serial-number scheme as Branch. Its serial numbers are
''' counted over Company rows only.
''' </summary>
<DefaultClassOptions()> _
Public Class Company
    Inherits DevExpress.Persistent.BaseImpl.BaseObject ' or BaseObject
    Dim _serialNo As Long
    Dim _lUUser As SecuritySystemUser
    Dim _cRUser As SecuritySystemUser
    Dim _lUDate As DateTime
    Dim _cRDate As DateTime
    Dim _nativeName As String

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '    It is now OK to place your initialization code here.
        ' End If
        ' Or as an alternative, move your initialization code into the AfterConstruction() method.
    End Sub




    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now()
        ' The maximum is taken over all Company rows: a highest SerialNo of 3 gives a new
        ' company 4.
        If Session.IsNewObject(Me) Then
            SerialNo = 1 + Session.Evaluate(GetType(Company), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now()
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now()
        ' Provisional until OnSaving assigns the serial number again.
        SerialNo = 1 + Session.Evaluate(GetType(Company), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

    End Sub

    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Public Property NativeName() As String
        Get
            Return _nativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", _nativeName, value)
        End Set
    End Property


    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Outside loading the assigned value is not used: the setter stores the signed-in user, and
    ''' errors are discarded. While loading, the stored user is taken as read.
    ''' </summary>
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            If IsLoading Then
                _lUUser = value
                Return
            End If
            Try
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Catch ex As Exception

            End Try
            
        End Set
    End Property

    <Association("HrEmployees-Company")> _
    Public ReadOnly Property HrEmployees() As XPCollection(Of HrEmployee)
        Get
            Return GetCollection(Of HrEmployee)("HrEmployees")
        End Get
    End Property

    ''' <summary>
    ''' Other end of Branch.Company; both ends must keep the same association name.
    ''' </summary>
    <Association("Branches-Company")> _
    Public ReadOnly Property Branches() As XPCollection(Of Branch)
        Get
            Return GetCollection(Of Branch)("Branches")
        End Get
    End Property

End Class
