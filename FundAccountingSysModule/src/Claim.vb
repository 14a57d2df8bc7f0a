' Records a claim that gathers transport voucher headers (TransportVoucherH) for one municipality
' and month, totals their quantities and amounts, and stores a unit price on save. A new claim
' gets the next serial, the current month, the current user and time, and the ClaimConfStatus
' whose SerialNo is 0. The appearance rule locks the claim's view items once the status serial is
' anything else. Choosing a Municipality or changing the linked vouchers refreshes two lookup
' lists: AvailableDocs offers unclaimed vouchers for that municipality and month, and
' AvailableDetails lists the TransportVoucherD rows of the vouchers already linked. Both lists
' also rebuild their criteria on every read, so they follow the current Municipality and
' ClaimDate.
Imports System
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Security.Strategy

''' <summary>
''' Every view item is disabled while the assigned ClaimConfStatus has a SerialNo other than 0, so
''' only claims at the initial status stay editable.
''' </summary>
<DefaultClassOptions()> _
<Appearance("TransportVoucherDisableFieldWhenTransmittedDoc", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="ClaimConfStatus.SerialNo <> 0 ", Context:="Any", Priority:=0, Enabled:=False)> _
Public Class Claim
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The proposed serial is one above the highest stored SerialNo, so a maximum of 41 gives
        ' 42. OnSaving recomputes it for inserts, so the number shown before saving can change if
        ' another claim is saved first.
        _serialNo = Me.Session.Evaluate(GetType(Claim), CriteriaOperator.Parse("Max(SerialNo)"), CriteriaOperator.And()) + 1
        ' Date.Now.Month is 1 to 12 and maps directly onto EnumDate: March gives 3, which is
        ' EnumDate.March. This month is later used to filter AvailableDocs.
        Me.ClaimDate = Date.Now.Month
        ' A computed serial of 0 is replaced by -1.
        If _serialNo = 0 Then
            _serialNo = -1
        End If
        ' The creation and last-update stamps are written straight to the fields, so the property
        ' setters and their change notifications are bypassed.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
        Me.DocDate = Date.Now
        ' New claims start at the status whose SerialNo is 0, which keeps them editable under the
        ' appearance rule on the class.
        Me.ClaimConfStatus = Me.Session.FindObject(Of ClaimConfStatus)(New BinaryOperator("SerialNo", "0"))
        ' Creating the collection here means RefreshAvailableDocs does real work when Municipality
        ' is set on a new claim. For a claim loaded from the database the field stays Nothing
        ' until AvailableDocs is first read.
        fAvailableDocs = New XPCollection(Of TransportVoucherH)(Session)
    End Sub

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' TotalAmount is matched but takes no action. A Municipality change refreshes both lookup
        ' lists, while a change of linked vouchers refreshes only the detail list. ClaimDate
        ' changes are not handled here; the AvailableDocs getter picks them up on its next read.
        Select Case propertyName
            Case "TotalAmount"
            Case "Municipality"
                RefreshAvailableDocs()
                RefreshAvailableDetails()
            Case "TransportVoucherHs"
                RefreshAvailableDetails()
        End Select

    End Sub


    Protected Overrides Sub OnSaved()
        MyBase.OnSaved()

    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' The serial is replaced only for inserts, and only when at least one claim is already
        ' stored; otherwise the serial from AfterConstruction is kept.
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(Claim), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then

                Me.SerialNo = Me.Session.Evaluate(GetType(Claim), CriteriaOperator.Parse("Max(SerialNo)"), CriteriaOperator.And()) + 1

            End If
        End If
        ' Any exception while stamping the last-update user and date is caught, and the save
        ' carries on with the earlier values.
        Try
            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _lUDate = Date.Now
        Catch ex As Exception

        End Try
        ' Price is the average amount per unit over the linked vouchers, so 500 over 200 gives
        ' 2.5. With a total quantity of 0 it is set to 0 rather than divided.
        If TotalQuantity = 0 Then
            Price = 0
        Else
            Price = TotalAmount / TotalQuantity
        End If

    End Sub
    ''' <summary>
    ''' DataSourceProperty limits the vouchers offered for linking to AvailableDocs, so a pick must
    ''' match the claim's municipality, month and voucher status.
    ''' </summary>
    <Association("TransportVoucherHs-Claim"), DataSourceProperty("AvailableDocs")> _
    Public ReadOnly Property TransportVoucherHs() As XPCollection(Of TransportVoucherH)
        Get
            Return GetCollection(Of TransportVoucherH)("TransportVoucherHs")
        End Get
    End Property
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _claimdate As EnumDate
    Public Property ClaimDate() As EnumDate
        Get
            Return _claimdate
        End Get
        Set(ByVal value As EnumDate)
            SetPropertyValue(Of EnumDate)("ClaimDate", _claimdate, value)
        End Set
    End Property
    Private _DocDate As DateTime
    Public Property DocDate() As DateTime
        Get
            Return _DocDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("DocDate", _DocDate, value)
        End Set
    End Property
    Private _municipality As tblSupplier

    Public Property Municipality() As tblSupplier
        Get
            Return _municipality
        End Get
        Set(ByVal value As tblSupplier)
            SetPropertyValue(Of tblSupplier)("Municipality", _municipality, value)
        End Set
    End Property
    <PersistentAlias("TransportVoucherHs.Sum(TotalQuantity)")> _
    Public ReadOnly Property TotalQuantity() As Double
        Get
            Return Convert.ToDouble(EvaluateAlias("TotalQuantity"))
        End Get
    End Property
    <PersistentAlias("TransportVoucherHs.Sum(TotalAmount)")> _
    Public ReadOnly Property TotalAmount() As Double
        Get
            Return Convert.ToDouble(EvaluateAlias("TotalAmount"))
        End Get
    End Property
    Private _price As Double
    Public Property Price() As Double
        Get
            Return _price
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Price", _price, value)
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
    Private _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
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
    Private _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Outside loading, the passed value is ignored and the current user is stored instead.
            ' While loading from the database, the stored value is kept as is.
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    Private fAvailableDocs As XPCollection(Of TransportVoucherH)
    <Browsable(False)> _
    Public ReadOnly Property AvailableDocs() As XPCollection(Of TransportVoucherH)
        Get
            If fAvailableDocs Is Nothing Then
                fAvailableDocs = New XPCollection(Of TransportVoucherH)(Session)
            End If
            ' The criteria are rebuilt on every read, so the returned list reflects the current
            ' Municipality and ClaimDate.
            RefreshAvailableDocs()
            Return fAvailableDocs
        End Get
    End Property
    Private Sub RefreshAvailableDocs()
        ' Until the collection exists there is nothing to filter. OnChanged can call this before
        ' AvailableDocs has ever been read.
        If fAvailableDocs Is Nothing Then
            Exit Sub
        End If
        If Not Municipality Is Nothing Then
            Dim i As TransportVoucherConfStatus
            ' The filter needs the Oid of the voucher status whose SerialNo is 1.
            i = Session.FindObject(Of TransportVoucherConfStatus)(New BinaryOperator("SerialNo", "1"))


            ' Matches vouchers of this municipality at that status that are not attached to any
            ' claim and whose Month equals the claim month as an integer. For example, ClaimDate
            ' March adds [Month] = 3.
            fAvailableDocs.Criteria = CriteriaOperator.Parse(" [Municipality.oid] = '" & Municipality.Oid.ToString() & "' And [TransportVoucherConfStatus.oid] = '" & i.Oid.ToString & "'  " _
                                                                & " And [Claim] is null And  [Month]  = " & CInt(ClaimDate) & " ")
        Else
            ' Without a municipality, the list is filtered only on a fixed Month value of 100000.
            fAvailableDocs.Criteria = CriteriaOperator.Parse("[Month]  = 100000")
        End If
    End Sub

    <Association("Claims-ClaimConfStatus")> _
    Public Property ClaimConfStatus() As ClaimConfStatus
        Get
            Return _claimConfStatus
        End Get
        Set(ByVal value As ClaimConfStatus)
            SetPropertyValue(Of ClaimConfStatus)("ClaimConfStatus", _claimConfStatus, value)
        End Set
    End Property

    Private _claimConfStatus As ClaimConfStatus
    Private _DeletionReason As String
    Public Property DeletionReasone() As String
        Get
            Return _DeletionReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("DeletionReasone", _DeletionReason, value)
        End Set
    End Property

    Private fAvailableDetails As XPCollection(Of TransportVoucherD)
    Public ReadOnly Property AvailableDetails() As XPCollection(Of TransportVoucherD)
        Get
            If fAvailableDetails Is Nothing Then
                fAvailableDetails = New XPCollection(Of TransportVoucherD)(Session)
            End If
            RefreshAvailableDetails()
            Return fAvailableDetails
        End Get
    End Property
    Private Sub RefreshAvailableDetails()
        If fAvailableDetails Is Nothing Then
            Exit Sub
        End If
        If Not TransportVoucherHs Is Nothing Then


            Dim str As String
            Dim Str1 As String
            str = "("
            ' Builds a quoted, comma-separated Oid list for an IN filter, such as ('a','b'). A
            ' comma is added only once something follows the opening bracket, and with no linked
            ' vouchers the list stays ().
            For Each ts As TransportVoucherH In TransportVoucherHs
                If str <> "(" Then
                    str += ","
                End If
                str += "'" & ts.Oid.ToString() & "'"

            Next
            str += ")"
            Str1 = " TransportVoucherH in    " & str
            fAvailableDetails.Criteria = CriteriaOperator.Parse(Str1 & "")

        Else
            fAvailableDetails.Criteria = CriteriaOperator.Parse("TransportVoucherH in  ( )")
        End If

    End Sub
    ''' <summary>
    ''' The values 1 to 12 match Date.Month, so a month number converts directly. 0 is not a member.
    ''' </summary>
    Public Enum EnumDate

        January = 1
        February = 2
        March = 3
        April = 4
        May = 5
        June = 6
        July = 7
        August = 8
        September = 9
        October = 10
        November = 11
        December = 12

    End Enum
End Class
