' Holds one line of a starting note: a persistent record tied to an RMIS_STARTING_NOTE_H header
' through a two-way association, carrying an agreement, a starting balance, a currency and a
' customer. Editing the balance or the customer outside loading and saving writes this line's
' balance into the header's STARTING_BALANCE. The framework hooks fill the stamps: the creator
' once when a new line is built, and the updater on every save.
Imports System
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp
Imports FundAccountingSys.Module

<DefaultClassOptions()> _
Public Class RMIS_STARTING_NOTE_D
    Inherits BaseObject
    ''' <summary>
    ''' Only calls the base constructor. New and loaded lines both pass through it, so per-line
    ''' defaults belong in AfterConstruction instead.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Runs only for a newly created line, never when one is loaded, so CRUser and CRDate keep the
    ''' creator and the creation time. The user is fetched by the current security user id within
    ''' this line's own session.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = Date.Now
    End Sub
    ''' <summary>
    ''' Runs before every commit of this line, so LUUser and LUDate are replaced with the saving
    ''' user and the local time on each save, not only the first one.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = Date.Now
    End Sub

#Region "Members"


    ''' <summary>
    ''' The Association name matches the one on the header's RMIS_STARTING_NOTE_Ds collection, which
    ''' is how XPO pairs the two ends. Assigning a header here also places the line in that header's
    ''' collection.
    ''' </summary>
    Private _rMIS_STARTING_NOTE_H As RMIS_STARTING_NOTE_H
    <Association("RMIS_STARTING_NOTE_Ds-RMIS_STARTING_NOTE_H")> _
    <ImmediatePostData()> _
    Public Property RMIS_STARTING_NOTE_H() As RMIS_STARTING_NOTE_H
        Get
            Return _rMIS_STARTING_NOTE_H
        End Get
        Set(ByVal value As RMIS_STARTING_NOTE_H)
            SetPropertyValue("RMIS_STARTING_NOTE_H", _rMIS_STARTING_NOTE_H, value)
        End Set
    End Property

    ''' <summary>
    ''' Nothing in this class assigns the line number, so a new line starts at 0 until it is set.
    ''' </summary>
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


    ''' <summary>
    ''' No data source narrows the choice here, unlike the header's Agreement_No.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property Agreement_No() As RMIS_AGREEMENTS
        Get
            Return fAgreement_No
        End Get
        Set(ByVal value As RMIS_AGREEMENTS)
            SetPropertyValue("Agreement_No", fAgreement_No, value)
        End Set
    End Property
    Dim fAgreement_No As RMIS_AGREEMENTS

    <ImmediatePostData()> _
    Public Property STARTING_BALANCE() As Double
        Get
            Return fSTARTING_BALANCE
        End Get
        Set(ByVal value As Double)
            ' SetPropertyValue stores the new value first, so the copy that follows reads the
            ' updated STARTING_BALANCE.
            SetPropertyValue("STARTING_BALANCE", fSTARTING_BALANCE, value)
            ' Outside load and save, and when a header is set, each edit copies this balance
            ' onto the header, so the header shows the value last entered on any of its lines, not
            ' a sum. Lines of 100 then 250 leave the header at 250.
            If Not IsLoading And Not IsSaving AndAlso Me.RMIS_STARTING_NOTE_H IsNot Nothing Then Me.RMIS_STARTING_NOTE_H.STARTING_BALANCE = Me.STARTING_BALANCE
        End Set
    End Property
    Dim fSTARTING_BALANCE As Double

    <ImmediatePostData()> _
    Public Property CURRENCY() As tblCurrency
        Get
            Return fCURRENCY
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("CURRENCY", fCURRENCY, value)
        End Set
    End Property
    Dim fCURRENCY As tblCurrency

    <ImmediatePostData()> _
   Public Property CUSTOMER() As tblRMISCustomer
        Get
            Return fCUSTOMER
        End Get
        Set(ByVal value As tblRMISCustomer)
            SetPropertyValue("CUSTOMER", fCUSTOMER, value)
            ' A customer change also pushes this line's balance to the header, when a header is
            ' set, in the same way.
            If Not IsLoading And Not IsSaving AndAlso Me.RMIS_STARTING_NOTE_H IsNot Nothing Then Me.RMIS_STARTING_NOTE_H.STARTING_BALANCE = Me.STARTING_BALANCE
        End Set
    End Property
    Dim fCUSTOMER As tblRMISCustomer

    ''' <summary>
    ''' These four stamp properties are ordinary writable properties that AfterConstruction and
    ''' OnSaving fill. Any other assignment to LUUser or LUDate is overwritten at the next save.
    ''' </summary>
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


#End Region

End Class
