' Defines a license program type with a name, a description, a hidden Type, a hidden Updated flag
' and audit fields for creation and last update. AfterConstruction numbers the record one past the
' highest stored SerialNo. It also stamps both audit pairs with the current security user and the
' current time. OnSaving stamps the last-update pair again each time the object is saved.
' Description records point back to it through the LicenseProgramDescription association.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.Module

<DefaultClassOptions, ImageName("BO_Contract")> _
Public Class LicenseProgramType
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub


    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Writes the backing fields directly, so the LUUser setter's loading check and its
        ' swallowed lookup are bypassed. No property-change notification is raised.
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = System.DateTime.Now
    End Sub

    'Data Members For SerialNo Property...
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal Val As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, Val)
        End Set
    End Property

    ''' <summary>
    ''' Values stored in the hidden Type property.
    ''' </summary>
    Public Enum typeList
        NGO
        HR
        TA
        Light
    End Enum


    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Only rows already in the database count toward MAX(SerialNo); for example, a highest
        ' stored value of 4 gives 5.
        Me.SerialNo = 1 + Me.Session.Evaluate(GetType(LicenseProgramType), CriteriaOperator.Parse("MAX(SerialNo)"), Nothing)
        '
        _CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _CRDate = System.DateTime.Now
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = System.DateTime.Now
    End Sub

    '-------------- CRUD Audit --------------------\\
    'Data Members For CRDate Property...
    Private _CRDate As Date
    ''' <summary>
    ''' Set once in AfterConstruction; nothing else in this class changes it afterward.
    ''' </summary>
    Public Property CRDate() As Date
        Get
            Return _CRDate
        End Get
        Set(ByVal Val As Date)
            SetPropertyValue("CRDate", _CRDate, Val)
        End Set
    End Property

    'Data Members For CRUser Property...
    Private _CRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _CRUser
        End Get
        Set(ByVal Val As SecuritySystemUser)
            SetPropertyValue("CRUser", _CRUser, Val)
        End Set
    End Property

    'Data Members For LUDate Property...
    Private _LUDate As Date
    Public Property LUDate() As Date
        Get
            Return _LUDate
        End Get
        Set(ByVal Val As Date)
            SetPropertyValue("LUDate", _LUDate, Val)
        End Set
    End Property

    'Data Members For LUUser Property...
    Private _LUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _LUUser
        End Get
        Set(ByVal Val As SecuritySystemUser)
            ' While loading from the database, the stored user is taken as is, so existing records
            ' keep their recorded updater.
            If IsLoading Then
                _LUUser = Val
                Return
            End If
            Try
                ' Outside loading, the assigned value is ignored and the current user is stored
                ' instead. Any exception from the lookup is swallowed, leaving the previous user
                ' in place.
                SetPropertyValue("LUUser", _LUUser, _
              Session.GetObjectByKey( _
                Of SecuritySystemUser) _
                (SecuritySystem.CurrentUserId))
            Catch e As Exception
            End Try
        End Set
    End Property

    Private _name As String
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Name", _name, value)
        End Set
    End Property

    Private _description As String
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Description", _description, value)
        End Set
    End Property
    ''' <summary>
    ''' Holds the descriptions whose matching reference points to this type; GetCollection loads
    ''' them when first read.
    ''' </summary>
    <Association("LicenseProgramDescription-LicenseProgramType")> _
    Public ReadOnly Property LicenseProgramDescription() As XPCollection(Of LicenseProgramDescription)
        Get
            Return GetCollection(Of LicenseProgramDescription)("LicenseProgramDescription")
        End Get
    End Property



    Private _type As typeList
    ''' <summary>
    ''' Not shown in detail, list or lookup views, so it is set from code rather than edited in
    ''' those views.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Type() As typeList
        Get
            Return _type
        End Get
        Set(ByVal value As typeList)
            SetPropertyValue(Of typeList)("Type", _type, value)
        End Set
    End Property

    Private _updated As Boolean
    ''' <summary>
    ''' Hidden from the same three views as Type and likewise set from code.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Updated() As Boolean
        Get
            Return _updated
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Updated", _updated, value)
        End Set
    End Property


End Class
