' Defines a persisted XPO record for a prepayment agreement, linking an agreement and a customer
' from RMISSystem.Module and adding a status, a system agreement number, a date and a user name.
' Each property stores through SetPropertyValue, and ImmediatePostData makes the UI post each edit
' at once. Choosing AgreementNo fills Customer from that agreement, except while XPO loads or
' saves the object. OnSaving refreshes the last-update pair on every save.
Imports System
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.Persistent.ConditionalAppearance
Imports DevExpress.Xpo.DB

''' <summary>
''' Prepayment agreement tied to an agreement and customer from RMISSystem.Module. This class
''' does not assign SerialNo, CRUser or CRDate anywhere, so they stay at their type defaults
''' here.
''' </summary>
<DefaultClassOptions()> _
Public Class BIS_PREPAYMENT_AGREEMENTS
    Inherits BaseObject


    ''' <summary>
    ''' XPO calls this constructor both for new records and for records read from the database.
    ''' There is no AfterConstruction override here, so LUUser and LUDate also stay empty until the
    ''' first save runs OnSaving.
    ''' </summary>
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' XPO calls this just before it writes the object, and the base call runs first so
    ''' BaseObject's own saving steps come before the stamps are set.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Stamped on every save, including the first. The current user is loaded through this
        ' record's session so the reference belongs to it.
        LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        LUDate = System.DateTime.Now
    End Sub


#Region "Fields"

    Private _serialNo As Long
    <ImmediatePostData()>
    Public Property SerialNo() As Long
        Get
            ' Inside a property Get, assigning to the property's own name sets the return value;
            ' it does not call the getter again.
            SerialNo = _serialNo
        End Get
        Set(ByVal value As Long)
            ' SetPropertyValue stores the value only when it differs from the old one and raises
            ' the change notification that marks the object as modified for XPO.
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _AgreementStatus As Boolean
    <ImmediatePostData()>
    Public Property AgreementStatus() As Boolean
        Get
            Return _AgreementStatus
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("AgreementStatus", _AgreementStatus, Value)
        End Set
    End Property

    Private _SystemAgreementNo As String
    <ImmediatePostData()>
    Public Property SystemAgreementNo() As String
        Get
            Return _SystemAgreementNo
        End Get
        Set(ByVal Value As String)
            SetPropertyValue(Of String)("SystemAgreementNo", _SystemAgreementNo, Value)
        End Set
    End Property

    ''' <summary>
    ''' A reference to another module's persistent type, so it is stored as a link to that record
    ''' rather than as a copy of its data.
    ''' </summary>
    Private _Customer As RMISSystem.Module.tblRMISCustomer
    <ImmediatePostData()>
    Public Property Customer() As RMISSystem.Module.tblRMISCustomer
        Get
            Return _Customer
        End Get
        Set(ByVal Value As RMISSystem.Module.tblRMISCustomer)
            SetPropertyValue(Of RMISSystem.Module.tblRMISCustomer)("Customer", _Customer, Value)
        End Set
    End Property

    Private _AgreementNo As RMISSystem.Module.RMIS_AGREEMENTS
    <ImmediatePostData()>
    Public Property AgreementNo() As RMISSystem.Module.RMIS_AGREEMENTS
        Get
            Return _AgreementNo
        End Get
        Set(ByVal Value As RMISSystem.Module.RMIS_AGREEMENTS)
            ' The value is stored before the check below, so the AgreementNo read inside it is
            ' already the new agreement.
            SetPropertyValue(Of RMISSystem.Module.RMIS_AGREEMENTS)("AgreementNo", _AgreementNo, Value)
            ' Skipped during load and save so a stored Customer is not replaced.
            If Not IsLoading And Not IsSaving Then
                If Not IsNothing(AgreementNo) Then
                    ' Customer follows the chosen agreement's customer. Clearing the agreement
                    ' leaves Customer as it was, and Customer can still be changed by hand
                    ' afterwards.
                    Customer = AgreementNo.RMIS_CUSTOMER
                End If
            End If
        End Set
    End Property

    Private _AgreementDate As Date
    <ImmediatePostData()>
    Public Property AgreementDate() As Date
        Get
            Return _AgreementDate
        End Get
        Set(ByVal Value As Date)
            SetPropertyValue("AgreementDate", _AgreementDate, Value)
        End Set
    End Property

    ''' <summary>
    ''' A plain string with no link to the security users in CRUser and LUUser; nothing in this
    ''' class fills it.
    ''' </summary>
    Private _SystemUser As String
    <ImmediatePostData()>
    Public Property SystemUser() As String
        Get
            Return _SystemUser
        End Get
        Set(ByVal Value As String)
            SetPropertyValue(Of String)("SystemUser", _SystemUser, Value)
        End Set
    End Property

    Private _cRDate As Date
    <ImmediatePostData()>
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()>
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    ''' <summary>
    ''' Set only in OnSaving, so a record that has not been saved still holds the default Date
    ''' value.
    ''' </summary>
    Private _lUDate As Date
    <ImmediatePostData()>
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()>
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property

#End Region


End Class
