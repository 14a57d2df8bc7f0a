' Stores one price band's range, price, unit and currency alongside the cycle and cycle date it is
' recorded against. A new record takes its serial number when it is built, and OnSaving stamps the
' user and time on each save. The setters only store values and raise change notices. No field
' depends on another and nothing is copied from a live band. Of its two consumption-type
' references, only CONSUMPTION_TYPES takes part in an association.
Imports System
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

''' <summary>
''' A recorded copy of a price band, together with the cycle and cycle date it belongs to. Its
''' fields hold only what is assigned to them; nothing in this class copies them from a live band.
''' </summary>
<DefaultClassOptions()> _
Public Class BIS_CONSUMPTION_SEGMENTS_HISTORY
    Inherits BaseObject
    ''' <summary>
    ''' The record belongs to the session passed in, and every lookup below goes through that same
    ''' session.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' XPO calls AfterConstruction only when a new object is created, not when a stored one is
    ''' loaded, so a loaded record keeps its stored serial number.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Serial numbers follow the highest stored one, e.g. a stored maximum of 41 gives 42. The
        ' number is taken when the object is built, so an unsaved copy already holds it.
        Me.SerialNo = CLng(1 + Session.Evaluate(GetType(BIS_CONSUMPTION_SEGMENTS_HISTORY), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))

    End Sub

    ''' <summary>
    ''' The creation fields are set on the first save only; the last-update fields are set on every save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' IsNewObject stays true until the record is first stored, so later saves leave the
        ' creation user and time as first set.
        If Session.IsNewObject(Me) Then
            ' The current user is fetched into this record's own session so the reference can be
            ' saved with it.
            Me.CRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
            Me.CRDate = DateTime.Now
        End If


        ' This runs outside the new-object check, so the last-update user and time are overwritten
        ' on every save, including the first.
        Me.LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now
    End Sub


    ''' <summary>
    ''' The name string given to SetPropertyValue must match the property name, or change notices go
    ''' out under the wrong name.
    ''' </summary>
    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property



    ''' <summary>
    ''' The property holds a cycle object, not a number. CYCLE_DATE is set on its own and is not
    ''' taken from this cycle.
    ''' </summary>
    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property CYCLE_NO() As BIS_CYCLES
        Get
            Return fCYCLE_NO
        End Get
        Set(ByVal value As BIS_CYCLES)
            SetPropertyValue("CYCLE_NO", fCYCLE_NO, value)
        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property CYCLE_DATE() As DateTime
        Get
            Return fCYCLE_DATE
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CYCLE_DATE", fCYCLE_DATE, value)
        End Set
    End Property

    ''' <summary>
    ''' The backing field is named fFROM, but the property and its notice string are FROM_VALUE, so
    ''' renaming the field changes neither.
    ''' </summary>
    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property FROM_VALUE() As Int64
        Get
            Return fFROM
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("FROM_VALUE", fFROM, value)
        End Set
    End Property

    ''' <summary>
    ''' The setter does not compare this with FROM_VALUE, so the bounds are stored in whatever order
    ''' they are given.
    ''' </summary>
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
            SetPropertyValue("PRICE", fPRICE, value)
        End Set
    End Property

    ''' <summary>
    ''' The currency type comes from the FundAccountingSys module, and the class uses it only as a
    ''' stored reference.
    ''' </summary>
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
    ''' This plain reference is separate from CONSUMPTION_TYPES below. Only that one takes part in
    ''' the association, and setting either one leaves the other unchanged.
    ''' </summary>
    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property CONSUMPTION_TYPE() As BIS_CONSUMPTION_TYPES
        Get
            Return fCONSUMPTION_TYPE
        End Get
        Set(ByVal value As BIS_CONSUMPTION_TYPES)
            SetPropertyValue("CONSUMPTION_TYPE", fCONSUMPTION_TYPE, value)
        End Set
    End Property

    ''' <summary>
    ''' The association name pairs this reference with a collection on BIS_CONSUMPTION_TYPES and
    ''' must match the name used there. XPO updates that collection when this reference changes.
    ''' </summary>
    <DevExpress.Persistent.Base.ImmediatePostData()> _
   <Association("BILL_SEGMENTS_HISTORY-CONSUMPTION_TYPES")> _
    Public Property CONSUMPTION_TYPES() As BIS_CONSUMPTION_TYPES
        Get
            Return fCONSUMPTION_TYPES
        End Get
        Set(ByVal value As BIS_CONSUMPTION_TYPES)
            SetPropertyValue("CONSUMPTION_TYPES", fCONSUMPTION_TYPES, value)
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

    ''' <summary>
    ''' CRUser and LUUser hold security-user objects that OnSaving fetches into this record's
    ''' session.
    ''' </summary>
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


    Private _serialNo As Int64
    Private fCYCLE_NO As BIS_CYCLES
    Private fCYCLE_DATE As DateTime
    Private fFROM As Int64
    Private fTO_VALUE As Int64
    Private fUNIT As BIS_UNITS
    Private fPRICE As Double
    Private fCURRENCYP As FundAccountingSys.Module.tblCurrency
    Private fCONSUMPTION_TYPE As BIS_CONSUMPTION_TYPES

    ''' <summary>
    ''' This field backs the associated reference and is kept apart from fCONSUMPTION_TYPE above.
    ''' </summary>
    Private fCONSUMPTION_TYPES As BIS_CONSUMPTION_TYPES

    ''' <summary>
    ''' Within this class, only OnSaving writes the audit fields below.
    ''' </summary>
    Private _cRDate As DateTime
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser

    Private _lUDate As DateTime
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser

End Class
