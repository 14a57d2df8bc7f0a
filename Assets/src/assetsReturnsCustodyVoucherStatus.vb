' Defines the lookup rows that a custody-return voucher can move through, each with a sequential
' SerialNo and native and foreign names. Construction assigns a tentative number one above the
' stored maximum, and the first save assigns it again if any status rows already exist. Headers
' start in the status with SerialNo 1. The header's date getters match statuses by
' StatusNativeName, so the numbering and the native names are what connect these rows to the rest
' of the voucher code.
Imports System.Data.SqlClient
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security.ClientServer
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Xpo
Imports DevExpress.Data
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.BusinessObjects
Imports HR
<DefaultClassOptions>
Public Class assetsReturnsCustodyVoucherStatus
    Inherits BaseObject ' Add IXafEntityObject, if you want to handle object events in a platform-agnostic way. 

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' Place your initialization code here (https://documentation.devexpress.com/eXpressAppFramework/CustomDocument112834.aspx).
    End Sub
    ''' <summary>
    ''' Numbering again at save time covers rows stored after this one was constructed. For example,
    ''' if the maximum rose from 3 to 4 in the meantime, this row is saved as 5 instead of 4.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Me.Session.IsNewObject(Me) Then
            ' When no status rows are stored yet, the value from AfterConstruction is kept
            ' unchanged.
            If Me.Session.Evaluate(GetType(assetsReturnsCustodyVoucherStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = CLng(1 + Me.Session.Evaluate(GetType(assetsReturnsCustodyVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))

            End If
        End If


    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' This writes the field directly, so no change notification fires for the initial number.
        Me._serialNo = CLng(1 + Me.Session.Evaluate(GetType(assetsReturnsCustodyVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))

    End Sub
    Private _statusNativeName As String
    Private _statusForigenName As String
    Private _makePositive As Boolean
    Private _Inverte As Boolean
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property

    ''' <summary>
    ''' Header getters compare this text for exact equality with fixed literals, so changing a
    ''' status's native name breaks its date lookup.
    ''' </summary>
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
    ''' MakePositive and Inverte are plain stored flags; nothing in this class reads them.
    ''' </summary>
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

End Class
