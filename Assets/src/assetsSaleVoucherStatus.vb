' Defines a persistent status record with an automatically numbered SerialNo, two names and two
' flags. AfterConstruction proposes 1 + the current MAX(SerialNo) when the object is first
' created. OnSaving recomputes that number for new objects once at least one record of the type
' exists, so the number reflects the table at save time rather than at creation time.
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base

<DefaultClassOptions()>
Public Class assetsSaleVoucherStatus
    Inherits DevExpress.Persistent.BaseImpl.BaseObject

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false,
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
   
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only new objects are renumbered, so an existing record keeps its SerialNo on every later
        ' save. Example: creation saw a max of 7 and gave 8; if another record took 8 before this
        ' save, this one becomes 9.
        If Session.IsNewObject(Me) Then
            ' The COUNT guard skips the MAX query on an empty table, so the first record keeps the
            ' number it got in AfterConstruction.
            If Session.Evaluate(GetType(Assets.assetsSaleVoucherStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(Assets.assetsSaleVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If

        End If
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _serialNo = 1 + Session.Evaluate(GetType(Assets.assetsSaleVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    Dim _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Dim _statusNativeName As String
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(value As String)
            SetPropertyValue("StatusNativeName", _statusNativeName, value)
        End Set
    End Property

    Dim _statusForigenName As String
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusForigenName", _statusForigenName, value)
        End Set
    End Property

    Dim _makePositive As Boolean
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("MakePositive", _makePositive, value)
        End Set
    End Property

    Dim _Inverte As Boolean
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Inverte", _Inverte, value)
        End Set
    End Property
End Class
