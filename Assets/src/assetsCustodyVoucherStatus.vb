' Lookup table of voucher statuses, each with a native name, a foreign name and two flags. A new
' status is numbered one past the highest stored SerialNo when it is constructed. The number is
' computed again at its first save if any status already exists. Headers begin in the status
' numbered 1, and the header's date summaries find statuses by their native name.
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.PivotGrid
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Data.Filtering

<DefaultClassOptions()> _
Public Class assetsCustodyVoucherStatus
    Inherits BaseObject

    Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' Renumbering happens only for a new row, and only when other statuses are stored. For
            ' example, stored numbers 1, 2 and 5 give the new status 6, even if a different number
            ' was entered after construction.
            If Session.Evaluate(GetType(assetsCustodyVoucherStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then

                Me.SerialNo = 1 + Session.Evaluate(GetType(assetsCustodyVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())


            End If
        End If
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        _serialNo = 1 + Session.Evaluate(GetType(assetsCustodyVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub

    Private _serialNo As Long
    Private _statusNativeName As String
    Private _statusForigenName As String
    Private _makePositive As Boolean
    Private _Inverte As Boolean

    Public Property SerialNo() As Long
        Get
            Return Me._serialNo
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue(Of Long)("SerialNo", Me._serialNo, Value)

        End Set

    End Property
    Public Property StatusNativeName() As String
        Get
            Return Me._statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusNativeName", Me._statusNativeName, value)

        End Set
    End Property

    Public Property StatusForigenName() As String
        Get
            Return Me._statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusForigenName", Me._statusForigenName, value)

        End Set
    End Property
    Public Property MakePositive() As Boolean
        Get
            Return Me._makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("MakePositive", Me._makePositive, value)

        End Set
    End Property

    Public Property Inverte() As Boolean
        Get
            Return Me._Inverte
        End Get
        Set(ByVal value As Boolean)

            SetPropertyValue(Of Boolean)("Inverte", Me._Inverte, value)

        End Set
    End Property


End Class
