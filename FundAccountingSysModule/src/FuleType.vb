' Holds fuel types as a lookup: a serial number, native and foreign names, a price, a linked
' tblAccount and audit stamps. Numbering and stamping follow the same steps as
' FuelConsumptionConfStatus: a serial is proposed at construction and recomputed on the first save
' if rows already exist, and the update user and time are refreshed on every save.
Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports FundAccountingSys.Module.Enumeration

<DefaultClassOptions> _
Public Class FuleType
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub
    Private _serialNo As Long
    ''' <summary>
    ''' SerialNo can be edited freely, but on the first save of a new fuel type it is overwritten
    ''' whenever other fuel types exist.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)

        End Set
    End Property
    Private _nativeName As String
    Public Property NativeName() As String
        Get
            Return _nativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", _nativeName, value)
        End Set
    End Property
    Private _forigenName As String
    Public Property ForigenName() As String
        Get
            Return _forigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ForigenName", _forigenName, value)
        End Set
    End Property
    ''' <summary>
    ''' Price is a plain Double with no range check here, so zero or negative values are stored as
    ''' entered.
    ''' </summary>
    Private _Price As Double
    Public Property Price() As Double
        Get
            Return _Price
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Price", _Price, value)
        End Set
    End Property
    Private _Account As tblAccount
    Public Property Account() As tblAccount
        Get
            Return _Account
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("Account", _Account, value)
        End Set
    End Property
    Private _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("CRDate", _cRDate, value)
        End Set
    End Property

    ''' <summary>
    ''' CRUser and CRDate are filled only in AfterConstruction, and OnSaving leaves them as they
    ''' are.
    ''' </summary>
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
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

    ''' <summary>
    ''' Proposes one above the highest stored SerialNo, so 11 gives 12, and stamps creator and
    ''' updater with the current user and the client's local time.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _serialNo = 1 + Session.Evaluate(GetType(FuleType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only a record not yet in the database is renumbered, so saving an existing fuel type
        ' never changes its SerialNo.
        If Session.IsNewObject(Me) Then
            ' With rows present, MAX is read again at save time, so two new fuel types that both
            ' proposed 12 end up as 12 and 13 when saved one after the other; an empty table keeps
            ' the proposal.
            If Session.Evaluate(GetType(FuleType), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(FuleType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
        ' The fields are written directly, bypassing the LUUser setter, so the update stamp is
        ' refreshed on every save with the current user and DateTime.Now.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
End Class
