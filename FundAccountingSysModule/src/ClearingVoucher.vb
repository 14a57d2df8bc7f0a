' Stores clearing vouchers: a header with supplier, document date and description, plus detail
' lines that each point at one tblDataBaseDetail record to clear. A new voucher gets a negative
' draft SerialNo below every stored PreviousSerialNo, with creation and update stamps from the
' current user and the database server clock. On save, each line's record is flagged Applied and
' Cleared, and a voucher not yet in the database is renumbered to the next positive SerialNo. From
' then on the appearance rule shows it read-only, while PreviousSerialNo keeps its draft number.
Imports System
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module.sprASCoverDetails_Result
Imports FundAccountingSys.Module.WorkFlow
Imports FundAccountingSys.Module.Enumeration
Imports FundAccountingSys.Module.sprSAPDBalanceDetailsChangeinGroup_Result
Imports FundAccountingSys.Module.sprSDSBalanceDetailsChangeinGroup_Result
Imports FundAccountingSys.Module.sprSLedgerBalanceDetailsChangeinGroup_result
Imports FundAccountingSys.Module.sprARCoverSupplierPicRsult
Imports System.Data.SqlClient
Imports DevExpress.ExpressApp.Win

''' <summary>
''' The appearance rule disables every view item in any context once SerialNo is above zero, so the
''' negative draft number keeps a voucher editable and the positive number given on first save locks
''' it.
''' </summary>
<DefaultClassOptions, DevExpress.ExpressApp.ConditionalAppearance.Appearance("ClearingVoucherTransmittedDoc", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:=" SerialNo > 0", Context:="Any", Enabled:=False, Priority:=0)> Public Class ClearingVoucher
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub
    Private firstsaveFlag As Boolean = False
    Private _serialNo As Long
    <RuleRequiredField("SerialNoRequiredInClearingVocuher", DefaultContexts.Save, "SerialNo is Required")>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)

        End Set
    End Property
    ''' <summary>
    ''' Holds the negative draft number set at construction; renumbering on save does not touch it,
    ''' so the draft value stays stored and feeds the MIN lookup for the next draft.
    ''' </summary>
    Private _previousSerialNo As Long
    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("PreviousSerialNo", _previousSerialNo, value)

        End Set
    End Property
    Private _docDate As DateTime
    <RuleRequiredField("DocDateRequiredInClearingVocuher", DefaultContexts.Save, "DocDate is Required")>
    Public Property DocDate() As DateTime
        Get
            Return _docDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("DocDate", _docDate, value)

        End Set
    End Property
    Private _tblSupplier As tblSupplier
    <RuleRequiredField("SupplierRequiredInClearingVocuher", DefaultContexts.Save, "Supplier is Required")>
    Public Property tblSupplier() As tblSupplier
        Get
            Return _tblSupplier
        End Get
        Set(ByVal value As tblSupplier)
            SetPropertyValue(Of tblSupplier)("tblSupplier", _tblSupplier, value)

        End Set
    End Property
    ''' <summary>
    ''' Pairs with ClearingVoucherD.ClearingVoucher through the shared association name; the
    ''' required-field rule on the collection blocks saving a voucher that has no lines.
    ''' </summary>
    <Association("ClearingVoucherDs-ClearingVoucher"), RuleRequiredField("ClearingVoucherDsRequiredInClearingVocuher", DefaultContexts.Save, "ClearingVoucher Details is Required")>
    Public ReadOnly Property ClearingVoucherDs() As XPCollection(Of ClearingVoucherD)
        Get
            Return GetCollection(Of ClearingVoucherD)("ClearingVoucherDs")
        End Get
    End Property
    Private _description As String
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Description", _description, value)

        End Set
    End Property
    Private _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' The assigned value is ignored and the current user is stored instead. While loading,
            ' the stored user is taken as read.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
        End Set
    End Property

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The draft number is one below the smallest stored PreviousSerialNo: if that minimum is
        ' -5, the new voucher gets -6, which keeps drafts apart from each other and from the
        ' positive numbers given on save.
        _serialNo = Session.Evaluate(GetType(ClearingVoucher), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        ' A minimum of 1 would give 0, which is neither a draft nor a saved number, so it is
        ' pushed to -1.
        If _serialNo = 0 Then _serialNo = -1
        _previousSerialNo = _serialNo
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        ' Creation, document and last-update dates come from the database server's GetDate(), one
        ' query each, so they follow the server clock rather than the client's.
        _cRDate = CType(Session.ExecuteScalar("Select GetDate()"), DateTime)
        _docDate = CType(Session.ExecuteScalar("Select GetDate()"), DateTime)
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = CType(Session.ExecuteScalar("Select GetDate()"), DateTime)
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        firstsaveFlag = True
        Try
            'for saving in details
            For Each item In ClearingVoucherDs
                ' Each line must have a DocToClearing record, since it is dereferenced here; the
                ' flags are set again on every save of the voucher, not only the first.
                item.DocToClearing.Applied = True
                item.DocToClearing.Cleared = True
            Next
            ' SerialNo becomes the highest stored SerialNo plus one. For example, a highest
            ' value of 7 gives 8. This assignment runs only on the first save, after the lines, so
            ' a line that fails leaves the voucher unnumbered and editable.
            If Session.IsNewObject(Me) Then
                SerialNo = Session.Evaluate(GetType(ClearingVoucher), CriteriaOperator.Parse("Max(SerialNo)"), CriteriaOperator.And()) + 1
                ' A Max(SerialNo) of -1 would give 0, so the number is forced to 1.
                If SerialNo = 0 Then SerialNo = 1
            End If
        Catch ex As Exception
            Throw

        End Try

    End Sub

End Class
''' <summary>
''' One line of a clearing voucher, linking its header to the tblDataBaseDetail record being
''' cleared; the header's OnSaving marks that record Applied and Cleared.
''' </summary>
<DefaultClassOptions> Public Class ClearingVoucherD
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub
    Private _Check As Boolean
    Public Property Check() As Boolean
        Get
            Return _Check
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Check", _Check, value)
        End Set
    End Property
    Private _ClearingVoucher As ClearingVoucher
    ''' <summary>
    ''' The association name must match the one on ClearingVoucher.ClearingVoucherDs for XPO to
    ''' treat the two members as the ends of one relation.
    ''' </summary>
    <Association("ClearingVoucherDs-ClearingVoucher")> Public Property ClearingVoucher() As ClearingVoucher
        Get
            Return _ClearingVoucher
        End Get
        Set(ByVal value As ClearingVoucher)
            SetPropertyValue(Of ClearingVoucher)("ClearingVoucher", _ClearingVoucher, value)
        End Set
    End Property
    Private _DocToClearing As tblDataBaseDetail
    Public Property DocToClearing() As tblDataBaseDetail
        Get
            Return _DocToClearing
        End Get
        Set(ByVal value As tblDataBaseDetail)
            SetPropertyValue(Of tblDataBaseDetail)("DocToClearing", _DocToClearing, value)
        End Set
    End Property
    Private _Linedescription As String
    Public Property LineDescription() As String
        Get
            Return _Linedescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("LineDescription", _Linedescription, value)
        End Set
    End Property
End Class
