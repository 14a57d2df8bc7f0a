' Keeps fuel consumption confirmation statuses: a serial number, native and foreign names, three
' flags and audit stamps, with a one-to-many link to FuelConsumption records. AfterConstruction
' proposes the next serial and fills creator and updater with the current user and local time.
' OnSaving recalculates the serial for a new record when others already exist, and it refreshes
' the update stamps on each save. Unlike ClearingVoucher, all dates here come from the client
' clock via DateTime.Now.
Imports System
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports FundAccountingSys.Module.WorkFlow
Imports FundAccountingSys.Module.Enumeration

<DefaultClassOptions> _
Public Class FuelConsumptionConfStatus
    Inherits BaseObject


    Public Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub

    Private _makePositive As Boolean
    Private _Inverte As Boolean
    Private _Cancel As Boolean
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRDate As DateTime
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As DateTime
    Private _statusForigenName As String
    Private _statusNativeName As String
    Private _serialNo As Long

    ''' <summary>
    ''' XPO pairs this collection with the FuelConsumption member that carries the same association
    ''' name.
    ''' </summary>
    <Association("FuelConsumptions-FuelConsumptionConfStatus")>
    Public ReadOnly Property FuelConsumptions() As XPCollection(Of FuelConsumption)
        Get
            Return GetCollection(Of FuelConsumption)("FuelConsumptions")
        End Get
    End Property
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Renumbering happens only on the first save and only when rows already exist; if
        ' construction proposed 5 but another status was stored as 5 in the meantime, MAX is 5 and
        ' this record becomes 6.
        If Session.IsNewObject(Me) Then
            ' When the table is empty, the number proposed in AfterConstruction is kept.
            If Session.Evaluate(GetType(FuelConsumptionConfStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(FuelConsumptionConfStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

            End If

        End If
        ' The update stamps are written to the fields on every save, bypassing the LUUser setter,
        ' with the user looked up by the current security user id.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Proposes one above the highest stored SerialNo, so a maximum of 4 gives 5; OnSaving may
        ' replace it if another record takes that number first.
        _serialNo = 1 + Session.Evaluate(GetType(FuelConsumptionConfStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    ''' <summary>
    ''' Nothing here locks SerialNo, so a value typed in before the first save is overwritten
    ''' whenever other rows exist.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)

        End Set
    End Property
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusNativeName", _statusNativeName, value)
        End Set
    End Property
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusForigenName", _statusForigenName, value)
        End Set
    End Property
    ''' <summary>
    ''' CRDate and CRUser are set once in AfterConstruction; OnSaving never touches them, so they
    ''' keep their creation values.
    ''' </summary>
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("CRDate", _cRDate, value)
        End Set
    End Property

    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' The assigned value is ignored and the current user is stored instead. While loading,
            ' the stored user is taken as read.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
        End Set
    End Property

    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("MakePositive", _makePositive, value)
        End Set
    End Property
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Inverte", _Inverte, value)
        End Set
    End Property
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Cancel", _Cancel, value)
        End Set
    End Property
End Class
