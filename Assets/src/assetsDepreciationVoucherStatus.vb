' Defines a depreciation voucher status record with a native name, a foreign name and two Boolean
' flags. Records are numbered with the same MAX(SerialNo)+1 scheme used for voucher items: once at
' construction and again when a new record is first saved. Nothing in this class reads the flags;
' they are stored for callers.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

<DefaultClassOptions()> _
Public Class assetsDepreciationVoucherStatus
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only unsaved records are renumbered, and only when at least one status already exists;
        ' otherwise the construction-time number stays.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(assetsDepreciationVoucherStatus), CriteriaOperator.Parse("COUNT()"), Nothing) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(assetsDepreciationVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), Nothing)
            End If
        End If
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Assigns the field directly rather than through SerialNo, so the initial number raises no
        ' OnChanged and does not by itself mark the record modified.
        _serialNo = 1 + Session.Evaluate(GetType(assetsDepreciationVoucherStatus), DevExpress.Data.Filtering.CriteriaOperator.Parse("MAX(SerialNo)"), Nothing)
    End Sub
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            ' The generic overload stores the value and raises change notification like the
            ' untyped call used in the item class.
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _statusNativeName As String
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusNativeName", _statusNativeName, value)
        End Set
    End Property

    Private _statusForigenName As String
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusForigenName", _statusForigenName, value)
        End Set
    End Property

    Private _makePositive As Boolean
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("MakePositive", _makePositive, value)
        End Set
    End Property

    Private _Inverte As Boolean
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Inverte", _Inverte, value)
        End Set
    End Property

End Class
