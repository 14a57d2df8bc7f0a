' Persists one status configuration for repayments vouchers. It holds status names in two
' languages, a serial number, three Boolean flags and creation and last-update audit stamps.
' Setters route through SetPropertyValue, so the field changes and a notification fires only when
' the new value differs. The class keeps the flags without acting on them. BSRepaymentsVocuherHs
' gathers every BSRepaymentsVocuherH whose reference points back here, the one side of a
' one-to-many relation.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.DateTime
Imports System.ComponentModel
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Updating
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()> _
Public Class BSConfRepaymentsVocuher
    Inherits BaseObject
#Region "Fields..."
    Private _lUUser As SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As SecuritySystemUser
    Private _cRDate As Date
    Private _MakePositive As Boolean
    Private _Inverte As Boolean
    Private _Cancel As Boolean
    Private _StatusNativeName As String
    Private _SerialNo As Long
    Private _StatusForigenName As String
#End Region
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' XPO links this collection to the reference property on BSRepaymentsVocuherH through this
    ''' exact name. Renaming either end alone breaks the pairing.
    ''' </summary>
    <Association("BSRepaymentsVocuherHs-BSConfRepaymentsVocuher")> _
    Public ReadOnly Property BSRepaymentsVocuherHs() As XPCollection(Of BSRepaymentsVocuherH)
        Get
            Return GetCollection(Of BSRepaymentsVocuherH)("BSRepaymentsVocuherHs")
        End Get
    End Property
    ''' <summary>
    ''' These audit values are not filled anywhere in this class. CRDate and LUDate default to the
    ''' zero Date and CRUser to Nothing until a caller sets them.
    ''' </summary>
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    ''' <summary>
    ''' When not loading, the incoming value is replaced by the user found in this session under
    ''' SecuritySystem.CurrentUserId, so any assignment stamps the signed-in user. During loading,
    ''' the stored value is taken unchanged so that reading does not overwrite it.
    ''' </summary>
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set

    End Property
    ''' <summary>
    ''' Stored as given, with no numbering or duplicate check here.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _SerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _SerialNo, value)
        End Set
    End Property
    Public Property StatusNativeName() As String
        Get
            Return _StatusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusNativeName", _StatusNativeName, value)
        End Set
    End Property
    Public Property StatusForigenName() As String
        Get
            Return _StatusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusForigenName", _StatusForigenName, value)
        End Set
    End Property
    ''' <summary>
    ''' The three flags are persistent values only. Nothing in this class branches on them.
    ''' </summary>
    Public Property MakePositive() As Boolean
        Get
            Return _MakePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("MakePositive", _MakePositive, value)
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
