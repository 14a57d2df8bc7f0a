' Defines one status a capitalization voucher can hold, with a serial number, a native name, a
' foreign name and two flags. Serial numbers continue from the largest stored SerialNo:
' AfterConstruction takes MAX + 1, and the first save takes it again when other statuses are
' already stored. The header looks up its starting status by SerialNo 1 and reads history entries
' by StatusNativeName.
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Xpo
Imports Store
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base.General
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Layout
Imports DevExpress.Utils.Layout
Imports DevExpress.ExpressApp.Scheduler
Imports FundAccountingSys.Module

<DefaultClassOptions()> _
Public Class assetsCapitalizationVoucherStatus
    Inherits BaseObject '// For other options see https://documentation.devexpress.com/#eXpressAppFramework/CustomDocument112701.

#Region "Codes"
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' Computed again at the first save only, and only when a status is already stored, so
            ' statuses stored after this one was built are counted. Example: if the maximum is now
            ' 6, the new status gets 7. If none is stored, the value from AfterConstruction stays.
            If Session.Evaluate(GetType(assetsCapitalizationVoucherStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(assetsCapitalizationVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Example: a stored maximum of 4 gives 5. The field is set directly, bypassing
        ' SetPropertyValue.
        _serialNo = 1 + Session.Evaluate(GetType(assetsCapitalizationVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '   It is now OK to place your initialization code here.
        ' End If
        ' Or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub

#End Region

#Region "Field"
    Private _makePositive As Boolean
    Private _Inverte As Boolean

    Private _statusNativeName As String
    Private _statusForigenName As String
    Private _serialNo As Long
#End Region

#Region "Poroperties"
    ''' <summary>
    ''' The header picks the status with SerialNo 1 as a new voucher's starting status.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get

        Set(ByVal Value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, Value)
        End Set
    End Property
    ''' <summary>
    ''' The header's AuditDate, PostingDate and CreatingDate filters match this text literally, so
    ''' renaming a status changes which history entries they find.
    ''' </summary>
    Public Property StatusNativeName As String
        Get
            Return _statusNativeName
        End Get

        Set(ByVal Value As String)
            SetPropertyValue(Of String)("StatusNativeName", _statusNativeName, Value)
        End Set
    End Property
    Public Property StatusForigenName As String
        Get
            Return _statusForigenName
        End Get

        Set(ByVal Value As String)
            SetPropertyValue(Of String)("StatusForigenName", _statusForigenName, Value)
        End Set
    End Property
    Public Property MakePositive As Boolean
        Get
            Return _makePositive
        End Get

        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("MakePositive", _makePositive, Value)
        End Set
    End Property

    Public Property Inverte As Boolean
        Get
            Return _Inverte
        End Get

        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("Inverte", _Inverte, Value)
        End Set
    End Property

#End Region


End Class
