' Defines a persistent record holding a law name and a text value, linked to employees through an
' association, and stamps creation and last-update audit data. AfterConstruction runs once for a
' newly created object and fills the serial number and both audit pairs. OnSaving refreshes only
' the last-update pair, on every save. Both hooks write the audit backing fields directly, so
' those assignments raise no change notification.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports System.ComponentModel
Imports DevExpress.ExpressApp.Editors
Imports System.Data.SqlClient
Imports DevExpress.ExpressApp.Xpo
Imports System.Linq.Expressions
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.DC

<DefaultClassOptions()> _
Public Class RetirementEquation
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Runs on each save, new or existing, so LUUser and LUDate reflect the most recent save rather
    ''' than the creation. The current user is fetched by the security system's current user id
    ''' within this object's session.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        Me._LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Takes the highest SerialNo already stored for this type and adds one, e.g. a stored
        ' maximum of 7 gives 8. The value is fixed here at creation and is not recalculated when
        ' the object is saved.
        SerialNo = 1 + Session.Evaluate(GetType(RetirementEquation), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _CRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _CRDate = Date.Now
        ' Last-update values start equal to the creation values and diverge only when OnSaving
        ' runs.
        Me._LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
    End Sub

    Private _serialNo As Long
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRDate As DateTime

    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property CRDate As DateTime
        Get
            Return _cRDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Public Property CRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Public Property LUDate As DateTime
        Get
            Return _lUDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' While XPO is loading the object from storage, the value goes straight into the
            ' field, skipping SetPropertyValue and its change notification.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            SetPropertyValue("LUUser", _lUUser, value)

        End Set
    End Property

    Private _lawName As String
    Public Property LawName() As String
        Get
            Return _lawName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("LawName", _lawName, value)
        End Set
    End Property

    Private _value As String
    ''' <summary>
    ''' Kept as free text; nothing in this class parses or evaluates it.
    ''' </summary>
    Public Property Value() As String
        Get
            Return _value
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Value", _value, value)
        End Set
    End Property


    <Association("Employees-RetirementEquation")> _
    Public ReadOnly Property Employees() As XPCollection(Of HrEmployee)

        Get
            Return GetCollection(Of HrEmployee)("Employees")
        End Get


    End Property
End Class
