Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Model
''' <summary>
''' A meter type under one service type. Its MAXIMUM_READING is what meters of this type return as
''' MAXIMUM_VALUE, and meters are offered only the types of their agreement's service type.
''' </summary>
<DefaultClassOptions> _
Public Class BIS_COUNTERS_TYPES
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false.
        ' Or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' SerialNo is one more than the highest stored SerialNo for this class. For example, a
        ' stored maximum of 9 gives 10.
        SerialNo = 1 + Session.Evaluate(GetType(BIS_COUNTERS_TYPES), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' Place here your initialization code.
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = System.DateTime.Now()

        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = System.DateTime.Now()

    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = System.DateTime.Now()
    End Sub
    Protected Overloads Overrides Sub BeginEdit()
        MyBase.BeginEdit()
    End Sub

    Private _serialNo As Long
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private fCOUNTER_NO As Integer

    <ImmediatePostData()> _
    Public Property COUNTER_NO() As Integer
        Get
            Return fCOUNTER_NO
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("COUNTER_NO", fCOUNTER_NO, value)
        End Set
    End Property

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Place here your code to process the property value change.

    End Sub
    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        ' Place here your code to process the deleting operation.
    End Sub

    Private _sType As BIS_SERVICES_TYPES
    <ImmediatePostData()> _
    <Association("COUNTERS_TYPESS-ServicesType")> _
    Public Property ServicesType() As BIS_SERVICES_TYPES
        Get
            Return _sType
        End Get
        Set(ByVal value As BIS_SERVICES_TYPES)
            SetPropertyValue("ServicesType", _sType, value)
            If Not IsNothing(ServicesType) Then
                ' COUNTER_NO is set only on an interactive change, so a loaded meter type keeps
                ' its stored number.
                If Not IsLoading And Not IsSaving Then
                    ' Reads the highest COUNTER_NO already stored for meter types of the chosen
                    ' service type.
                    Dim c As Integer = Session.ExecuteQuery("select max(COUNTER_NO) from BIS_COUNTERS_TYPES where ServicesType = '" + ServicesType.Oid.ToString + "'").ResultSet(0).Rows(0).Values(0)
                    ' With a stored maximum of 0, COUNTER_NO counts up from its current value,
                    ' giving 1 for a new type and rising with each further change of service type.
                    ' Otherwise it takes one more than the stored maximum, or the size of the service
                    ' type's meter type collection when that is larger, so a maximum of 3 gives 4.
                    If c = 0 Then
                        COUNTER_NO = COUNTER_NO + 1
                    Else
                        COUNTER_NO = Math.Max(c + 1, ServicesType.COUNTERS_TYPESS.Count)
                    End If
                End If
            End If
        End Set
    End Property


    ''' <summary>
    ''' Meters of this type return this value as their MAXIMUM_VALUE, so changing it changes what
    ''' every such meter reports.
    ''' </summary>
    Private fMAXIMUM_READING As Long
    <ImmediatePostData()> _
    Public Property MAXIMUM_READING() As Long
        Get
            Return fMAXIMUM_READING
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("MAXIMUM_READING", fMAXIMUM_READING, value)
        End Set
    End Property

    Private _cRDate As Date
    <ImmediatePostData()> _
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    Private _lUDate As Date
    <ImmediatePostData()> _
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property

    Private _NativeName As String
    <ImmediatePostData()> _
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", _NativeName, value)
        End Set
    End Property

    Private _PrePaymentNo As String
    <ImmediatePostData()> _
    Public Property PrePaymentNo() As String
        Get
            Return _PrePaymentNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("PrePaymentNo", _PrePaymentNo, value)
        End Set
    End Property

End Class
