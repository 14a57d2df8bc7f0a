' Stores one consumption segment of a consumption type: whole-number FROM_VALUE and TO_VALUE
' bounds with a price, a unit and a currency. When the user assigns the segment to a consumption
' type, it is numbered from the size of that type's segment collection and copies the currency and
' unit from the type's service type. Audit stamps are written in OnSaving.
Imports System
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

<DefaultClassOptions()> _
Public Class BIS_CONSUMPTION_SEGMENTS
    Inherits BaseObject

    Private Shared VAR As Guid

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    ''' <summary>
    ''' The creation fields are set on the first save only; the last-update fields are set on every save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' Unlike the change-reading note, which stamps its creator when built, this class stamps
        ' CRUser and CRDate when the row is first stored. CRDate therefore records the first save,
        ' not when the form was opened.
        If Session.IsNewObject(Me) Then
            Me.CRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
            Me.CRDate = DateTime.Now
        End If


        Me.LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now
    End Sub

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property CONSUMPTION_SEGMENT_NO() As Int64
        Get
            Return fCONSUMPTION_SEGMENT_NO
        End Get
        Set(ByVal value As Int64)
            ' The number is filled automatically when CONSUMPTION_TYPE is chosen, and it can still
            ' be overwritten here afterwards.
            SetPropertyValue("CONSUMPTION_SEGMENT_NO", fCONSUMPTION_SEGMENT_NO, value)
        End Set
    End Property


    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property FROM_VALUE() As Int64
        Get
            Return fFROM_VALUE
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("FROM_VALUE", fFROM_VALUE, value)
        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property TO_VALUE() As Int64
        Get
            Return fTO_VALUE
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("TO_VALUE", fTO_VALUE, value)
        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property UNIT() As BIS_UNITS
        Get
            Return fUNIT
        End Get
        Set(ByVal value As BIS_UNITS)
            SetPropertyValue("UNIT", fUNIT, value)
        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property PRICE() As Double
        Get
            Return fPRICE
        End Get
        Set(ByVal value As Double)
            ' The price is a plain Double. The currency it is in is held separately in CURRENCYP.
            SetPropertyValue("PRICE", fPRICE, value)
        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property CURRENCYP() As FundAccountingSys.Module.tblCurrency
        Get
            Return fCURRENCYP
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblCurrency)
            SetPropertyValue("CURRENCYP", fCURRENCYP, value)

        End Set
    End Property

    ''' <summary>
    ''' The association name ties this property to the CONSUMPTION_SEGMENTSS collection on
    ''' BIS_CONSUMPTION_TYPES, the two ends of a one-to-many link.
    ''' </summary>
    <DevExpress.Persistent.Base.ImmediatePostData()> _
   <Association("CONSUMPTION_SEGMENTSS-CONSUMPTION_TYPE")> _
    Public Property CONSUMPTION_TYPE() As BIS_CONSUMPTION_TYPES
        Get
            Return fCONSUMPTION_TYPE
        End Get
        Set(ByVal value As BIS_CONSUMPTION_TYPES)
            SetPropertyValue("CONSUMPTION_TYPE", fCONSUMPTION_TYPE, value)
            ' The null check comes before the loading guard. Clearing the type therefore leaves
            ' the segment number, currency and unit as they were.
            If Not IsNothing(Me.CONSUMPTION_TYPE) Then
                If Me.IsLoading = False And Me.IsSaving = False Then
                    ' An empty collection gives segment number 1. Otherwise the number equals the
                    ' count, so a collection holding 3 segments gives 3.
                    If Me.CONSUMPTION_TYPE.CONSUMPTION_SEGMENTSS.Count = 0 Then
                        Me.CONSUMPTION_SEGMENT_NO = Me.CONSUMPTION_TYPE.CONSUMPTION_SEGMENTSS.Count + 1
                    Else
                        Me.CONSUMPTION_SEGMENT_NO = Me.CONSUMPTION_TYPE.CONSUMPTION_SEGMENTSS.Count
                    End If

                    ' Currency and unit are copied from the type's service type each time the user
                    ' picks a type, replacing values entered earlier. The type must have its
                    ' ServicesType set.
                    Me.CURRENCYP = Me.CONSUMPTION_TYPE.ServicesType.CURRENCYP
                    Me.UNIT = Me.CONSUMPTION_TYPE.ServicesType.UNITP
                End If
            End If
        End Set
    End Property

    '#####################################################################
    'User Audit
    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property

    '#####################################################################

    Private fCONSUMPTION_SEGMENT_NO As Int64
    Private fFROM_VALUE As Int64
    Private fTO_VALUE As Int64


    Private fUNIT As BIS_UNITS
    Private fPRICE As Double
    Private fCURRENCYP As FundAccountingSys.Module.tblCurrency
    Private fCONSUMPTION_TYPE As BIS_CONSUMPTION_TYPES

    Private _cRDate As DateTime
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser

    Private _lUDate As DateTime
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser



End Class
