Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Filtering
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module


''' <summary>
''' Statuses carry no user or date stamps; only the serial number is managed here.
''' </summary>
<DefaultClassOptions()> _
Public Class assetsTransferVoucherStatus
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '    It is now OK to place your initialization code here.
        ' End If
        ' Or as an alternative, move your initialization code into the AfterConstruction() method.
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' This is the same save-time renumbering as assetsUnit: one above the stored maximum
        ' SerialNo, but only when at least one status is already stored.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(assetsTransferVoucherStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(assetsTransferVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The field is assigned directly, so no change notification is raised for this initial
        ' number. OnSaving may still replace it.
        Me._serialNo = 1 + Session.Evaluate(GetType(assetsTransferVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

    End Sub

    Dim _makePositive As Boolean
    Dim _Inverte As Boolean
    Dim _statusNativeName As String
    Dim _statusForigenName As String
    Dim _serialNo As Long
    ''' <summary>
    ''' assetsTransferVoucherH gives each new voucher the status whose SerialNo is 1, so renumbering
    ''' statuses changes which status new vouchers start in.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return Me._serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", Me._serialNo, value)
        End Set
    End Property

    Public Property StatusNativeName() As String
        Get
            Return Me._statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusNativeName", Me._statusNativeName, value)
        End Set
    End Property

    Public Property StatusForigenName() As String
        Get
            Return Me._statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusForigenName", Me._statusForigenName, value)
        End Set
    End Property

    Public Property MakePositive() As Boolean
        Get
            Return Me._makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("MakePositive", Me._makePositive, value)
        End Set
    End Property

    Public Property Inverte() As Boolean
        Get
            Return Me._Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Inverte", Me._Inverte, value)
        End Set
    End Property

End Class
