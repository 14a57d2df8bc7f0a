' Defines two XPO persistent classes for returning received items: a voucher header whose detail
' lines are rebuilt from a chosen receiving voucher, and the status lookup it points to. When the
' user picks a DirectEntryVoucherH or EntryVoucherH, OnChanged deletes the current lines, copies
' employee, department, store, fund and cost center from the source header, and creates return
' lines from the source lines. For direct vouchers it first asks the database how much of each
' item was already returned. Picking a Supplier re-filters the two lookup lists that feed those
' voucher pickers. New headers take MIN(PreviousSerialNo) - 1 as their serial, statuses take
' MAX(SerialNo) + 1, and both stamp creator and last-update user on construction and save.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module
Imports FundAccountingSys
Imports DevExpress.ExpressApp.PivotGrid
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.ConditionalAppearance
''' <summary>
''' Once SerialNo rises above zero, every view item of the voucher becomes read-only in any context.
''' A voucher therefore stays editable only while its SerialNo is zero or below.
''' </summary>
<DefaultClassOptions()> _
<Appearance("ReturnIncomeItemsVoucherDisableFieldWhenTransmittedDoc", AppearanceItemType:="ViewItem", TargetItems:="*", _
    Context:="Any", Criteria:="SerialNo > 0", Enabled:=False, Priority:=0)> _
Public Class ReturnIncomeItemsVoucherH
    Inherits BaseObject
    Private _automatic As Boolean
    Private _storeRoom As StoreRoom
    Private _costCenter As tblCostCenter
    Private _fund As tblFund
    Private _suppliesOrder As EquipmentsRequestH
    Private _subDepartment As HR.SubDepartment
    Private _department As HR.Department
    Private _employee As tblEmployee
    Private _ReturnIncomeItemsVoucherStatus As ReturnIncomeItemsVoucherStatus
    Private _previousSerialNo As Long
    Private _lUUser As Security.Strategy.SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As Security.Strategy.SecuritySystemUser
    Private _cRDate As Date
    Private _manualRef As String
    Private _note As String
    Private _serialNo As Int64
    Public _dmaxSerial As Int16 = 0
    ''' <summary>
    ''' OnSaving moves this from 0 to 1 on the first save of this instance, and nothing here resets
    ''' it.
    ''' </summary>
    Public FirstSaveFlag As Int16 = 0
    Private _Supplier As tblSupplier
    Private _DirectEntryVoucherH As DirectEntryVoucherH
    Private _EntryVoucherH As EntryVoucherH

    Private _Printed As Boolean
    Private _PrintedUser As Security.Strategy.SecuritySystemUser

    Private _ReturnedReason As String



    Private _DebitNote As tblDebtNoteH


    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Reacts after the base change notification. The two voucher cases rebuild the detail lines,
    ''' and the Supplier case re-filters the lookup lists.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)

        Select Case propertyName
            Case "DirectEntryVoucherH"
                ' Without this guard, loading a saved voucher from the database would fire this
                ' case and delete and rebuild its stored lines.
                If IsLoading Then Exit Select
                If Me.ReturnIncomeItemsVoucherDs.Count > 0 Then
                    ' Deletes index 0 until the collection is empty. The loop ends only because
                    ' Delete removes the line from this association collection, so Count drops by
                    ' one on each pass.
                    While Me.ReturnIncomeItemsVoucherDs.Count > 0

                        Me.ReturnIncomeItemsVoucherDs(0).Delete()
                    End While
                End If

                If Not IsNothing(Me.DirectEntryVoucherH) Then


                    ' The header attributes follow the chosen source voucher and overwrite
                    ' anything the user had entered.
                    Me.Employee = Me.DirectEntryVoucherH.Employee
                    Me.Department = Me.DirectEntryVoucherH.Department
                    Me.SubDepartment = Me.DirectEntryVoucherH.SubDepartment
                    Me.StoreRoom = Me.DirectEntryVoucherH.StoreRoom
                    Me.Fund = Me.DirectEntryVoucherH.Fund
                    Me.CostCenter = Me.DirectEntryVoucherH.CostCenter

                    For Each Item As DirectEntryVoucherD In Me.DirectEntryVoucherH.DirectEntryVoucherDs

                        ' Totals ReturnedQuantity of this item over undeleted (GCRecord null)
                        ' return lines whose header references the same direct entry voucher and
                        ' carries the status with makepositive = 1. The status subquery is
                        ' compared as a single value, so more than one such status makes the query
                        ' fail. Both Oids are inserted into the SQL text as quoted strings.
                        Dim BalanceReturnedQuantity As Double = CDbl(Session.ExecuteQuery("SELECT        Sum (ReturnIncomeItemsVoucherD.ReturnedQuantity) FROM            ReturnIncomeItemsVoucherD INNER JOIN ReturnIncomeItemsVoucherH ON ReturnIncomeItemsVoucherD.ReturnIncomeItemsVoucherH = ReturnIncomeItemsVoucherH.Oid Where ReturnIncomeItemsVoucherD.gcrecord Is null and ReturnIncomeItemsVoucherH.ReturnIncomeItemsVoucherStatus = (select oid from ReturnIncomeItemsVoucherStatus where makepositive = 1 ) and ReturnIncomeItemsVoucherH.DirectEntryVoucherH  = '" & Me.DirectEntryVoucherH.Oid.ToString & "' and ReturnIncomeItemsVoucherD.Item = '" & Item.Item.Oid.ToString & "' ").ResultSet(0).Rows(0).Values(0))
                        ' A source line is skipped only when its quantity equals the returned
                        ' total. For example, Quantity 10 with 10 already returned adds nothing,
                        ' while Quantity 10 with 4 returned adds a line with
                        ' AlreadyReturnedQuantity 4.
                        If Item.Quantity <> BalanceReturnedQuantity Then


                            Dim ObjectRequested As New ReturnIncomeItemsVoucherD(Me.Session)
                            ObjectRequested.SerialNo = Item.SerialNo
                            ObjectRequested.Item = Item.Item
                            ObjectRequested.NeedReason = Item.NeedReason
                            ObjectRequested.NoteAndSpecification = Item.NoteAndSpecification
                            ' The offered Quantity subtracts the source line's own
                            ' ReturnedQuantity field, not the SQL total, which goes to
                            ' AlreadyReturnedQuantity. ArchivedQuantity keeps the full received
                            ' quantity.
                            ObjectRequested.Quantity = Item.Quantity - Item.ReturnedQuantity
                            ObjectRequested.ArchivedQuantity = Item.Quantity
                            ObjectRequested.CRDate = DateTime.Now
                            ' Both user stamps on the new line take the header's LUUser, which
                            ' AfterConstruction and OnSaving set to the current security user.
                            ObjectRequested.CRUser = LUUser
                            ObjectRequested.LUDate = DateTime.Now
                            ObjectRequested.LUUser = LUUser
                            ObjectRequested.ReturnIncomeItemsVoucherH = Me
                            ObjectRequested.UnitPrice = Item.UnitPrice
                            ' Each new line starts with nothing returned, leaving the quantity to
                            ' return for the user to enter.
                            ObjectRequested.ReturnedQuantity = 0
                            ObjectRequested.AlreadyReturnedQuantity = BalanceReturnedQuantity
                            Me.ReturnIncomeItemsVoucherDs.Add(ObjectRequested)
                        End If
                    Next
                Else

                    ' Clearing the source voucher blanks the copied fields. It also blanks
                    ' SuppliesOrder, even though the fill branch never sets it.
                    Me.Employee = Nothing
                    Me.Department = Nothing
                    Me.SubDepartment = Nothing
                    Me.StoreRoom = Nothing
                    Me.SuppliesOrder = Nothing
                    Me.Fund = Nothing
                    Me.CostCenter = Nothing

                End If

            ' Mirrors the direct-entry case, but with no database check, and it leaves
            ' ArchivedQuantity and AlreadyReturnedQuantity unset.
            Case "EntryVoucherH"
                If IsLoading Then Exit Select
                If Me.ReturnIncomeItemsVoucherDs.Count > 0 Then
                    While Me.ReturnIncomeItemsVoucherDs.Count > 0

                        Me.ReturnIncomeItemsVoucherDs(0).Delete()
                    End While
                End If

                If Not IsNothing(Me.EntryVoucherH) Then


                    Me.Employee = Me.EntryVoucherH.Employee
                    Me.Department = Me.EntryVoucherH.Department
                    Me.SubDepartment = Me.EntryVoucherH.SubDepartment
                    Me.StoreRoom = Me.EntryVoucherH.StoreRoom
                    Me.Fund = Me.EntryVoucherH.Fund
                    Me.CostCenter = Me.EntryVoucherH.CostCenter

                    For Each Item As EntryVoucherD In Me.EntryVoucherH.EntryVoucherDs

                        ' A line is created even for a fully returned source line. For example,
                        ' Quantity 10 with ReturnedQuantity 10 yields a line with Quantity 0.
                        Dim ObjectRequested As New ReturnIncomeItemsVoucherD(Me.Session)
                        ObjectRequested.SerialNo = Item.SerialNo
                        ObjectRequested.Item = Item.Item
                        ObjectRequested.NeedReason = Item.NeedReason
                        ObjectRequested.NoteAndSpecification = Item.NoteAndSpecification
                        ObjectRequested.Quantity = Item.Quantity - Item.ReturnedQuantity
                        ObjectRequested.CRDate = DateTime.Now
                        ObjectRequested.CRUser = LUUser
                        ObjectRequested.LUDate = DateTime.Now
                        ObjectRequested.LUUser = LUUser
                        ObjectRequested.ReturnIncomeItemsVoucherH = Me
                        ObjectRequested.UnitPrice = Item.UnitPrice
                        ObjectRequested.ReturnedQuantity = 0
                        Me.ReturnIncomeItemsVoucherDs.Add(ObjectRequested)

                    Next
                Else

                    Me.Employee = Nothing
                    Me.Department = Nothing
                    Me.SubDepartment = Nothing
                    Me.StoreRoom = Nothing
                    Me.SuppliesOrder = Nothing
                    Me.Fund = Nothing
                    Me.CostCenter = Nothing

                End If


            ' This case has no IsLoading check, so the lookup criteria are also rebuilt when a
            ' stored supplier is loaded. Each refresh returns at once if its collection has not
            ' been created yet.
            Case "Supplier"
                RefreshAvailableDirectVouchers()
                RefreshAvailableEntryVoucherH()
        End Select
    End Sub


#Region "Max Serial"
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property DMaxNumber() As Int64
        Get
            Return Me._dmaxSerial
        End Get
        Set(ByVal value As Int64)
            ' The backing field is Int16 while the property is Int64, so CShort throws
            ' OverflowException for values outside -32768 to 32767.
            Me._dmaxSerial = CShort(value)
        End Set
    End Property


    ''' <summary>
    ''' The serial step touches only objects not yet in the database, while the user stamp runs on
    ''' every save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        If Session.IsNewObject(Me) Then
            ' Recomputes the serial at save time rather than keeping the value from
            ' AfterConstruction. With no stored vouchers, the constructed value stays. For
            ' example, if the lowest stored PreviousSerialNo is -5, the saved voucher gets -6.
            If Session.Evaluate(GetType(ReturnIncomeItemsVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = Session.Evaluate(GetType(ReturnIncomeItemsVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
                ' The MIN queries read PreviousSerialNo, not SerialNo, so this copy is what later
                ' vouchers count down from, even if SerialNo is replaced afterwards.
                Me.PreviousSerialNo = Me.SerialNo
            End If
        End If

        If FirstSaveFlag = 0 Then
            FirstSaveFlag = 1
        End If

        ' Writes the backing fields directly, bypassing the LUUser setter and its change
        ' notification, and records the current security user and time on every save.
        _lUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

    End Sub
#End Region

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        'Put your initialization code here
#Region "Max Serial"
        ' Takes the lowest PreviousSerialNo of stored vouchers minus one. On an empty table the
        ' late-bound subtraction on Nothing gives -1.
        _serialNo = Session.Evaluate(GetType(ReturnIncomeItemsVoucherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1
        ' Zero is never kept. If the lowest stored PreviousSerialNo is 1, the difference is 0 and
        ' the serial becomes -1 instead.
        If _serialNo = 0 Then
            _serialNo = -1
        End If
        _previousSerialNo = _serialNo
#End Region
        ' At construction, the creator and the last updater are both the current security user,
        ' with the same timestamp source.
        _cRUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now

        _lUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

        ' If no status has SerialNo 1, FindObject returns Nothing and the voucher starts with no
        ' status.
        _ReturnIncomeItemsVoucherStatus = Session.FindObject(Of ReturnIncomeItemsVoucherStatus)(New BinaryOperator("SerialNo", "1"))

    End Sub

    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property


    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ManualRef", _manualRef, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRUser() As Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUUser() As Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As Security.Strategy.SecuritySystemUser)
            ' Outside loading, the assigned value is ignored and the current security user is
            ' stored instead. For example, setting LUUser to another user in code still records
            ' whoever is logged in. Only values read from the database are kept as given.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

#Region "Max Serial"
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property PreviousSerialNo() As Int64
        Get
            Return Me._previousSerialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue(Of Int64)("PreviousSerialNo", Me._previousSerialNo, value)
        End Set
    End Property
#End Region

    Public Property ReturnIncomeItemsVoucherStatus() As ReturnIncomeItemsVoucherStatus
        Get
            Return _ReturnIncomeItemsVoucherStatus
        End Get
        Set(ByVal value As ReturnIncomeItemsVoucherStatus)
            SetPropertyValue(Of ReturnIncomeItemsVoucherStatus)("ReturnIncomeItemsVoucherStatus", _ReturnIncomeItemsVoucherStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' OnChanged empties and refills this collection whenever a source voucher is chosen, and
    ''' TotalReturned sums over it.
    ''' </summary>
    <Association("ReturnIncomeItemsVoucherDs-ReturnIncomeItemsVoucherH")> _
    Public ReadOnly Property ReturnIncomeItemsVoucherDs() As XPCollection(Of ReturnIncomeItemsVoucherD)
        Get
            Return GetCollection(Of ReturnIncomeItemsVoucherD)("ReturnIncomeItemsVoucherDs")
        End Get
    End Property
    <Association("ReturnIncomeItemsVoucherDocStatuses-ReturnIncomeItemsVoucherH")> _
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public ReadOnly Property ReturnIncomeItemsVoucherDocStatuses() As XPCollection(Of ReturnIncomeItemsVoucherDocStatus)
        Get
            Return GetCollection(Of ReturnIncomeItemsVoucherDocStatus)("ReturnIncomeItemsVoucherDocStatuses")
        End Get
    End Property

    Public Property Note() As String
        Get
            Return _note
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Note", _note, value)
        End Set
    End Property

    Public Property Employee() As tblEmployee
        Get
            Return Me._employee
        End Get
        Set(ByVal value As tblEmployee)
            SetPropertyValue(Of tblEmployee)("Employee", Me._employee, value)
        End Set
    End Property

    Public Property Department() As HR.Department
        Get
            Return Me._department
        End Get
        Set(ByVal value As HR.Department)
            SetPropertyValue(Of HR.Department)("Department", Me._department, value)
        End Set
    End Property

    Public Property SubDepartment() As HR.SubDepartment
        Get
            Return Me._subDepartment
        End Get
        Set(ByVal value As HR.SubDepartment)
            SetPropertyValue(Of HR.SubDepartment)("SubDepartment", Me._subDepartment, value)
        End Set
    End Property

    Public Property SuppliesOrder() As EquipmentsRequestH
        Get
            Return Me._suppliesOrder
        End Get
        Set(ByVal Value As EquipmentsRequestH)
            SetPropertyValue(Of EquipmentsRequestH)("SuppliesOrder", Me._suppliesOrder, Value)
        End Set
    End Property

    Public Property Fund() As tblFund
        Get
            Return Me._fund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue(Of tblFund)("Fund", Me._fund, value)
        End Set
    End Property

    Public Property CostCenter() As tblCostCenter
        Get
            Return Me._costCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue(Of tblCostCenter)("CostCenter", Me._costCenter, value)
        End Set
    End Property

    Public Property StoreRoom() As StoreRoom
        Get
            Return Me._storeRoom
        End Get
        Set(ByVal value As StoreRoom)
            SetPropertyValue(Of StoreRoom)("StoreRoom", Me._storeRoom, value)
        End Set
    End Property

    Public Property Automatic() As Boolean
        Get
            Return Me._automatic
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Automatic", Me._automatic, value)
        End Set
    End Property


    <RuleRequiredField("SupplierRequiredinReturenIncome", DefaultContexts.Save, "Supplier is Required")> _
    Public Property Supplier() As tblSupplier
        Get
            Return _Supplier
        End Get
        Set(ByVal value As tblSupplier)
            SetPropertyValue(Of tblSupplier)("Supplier", _Supplier, value)
        End Set
    End Property


    ''' <summary>
    ''' This property and EntryVoucherH both carry a Save-context required rule, so a voucher saves
    ''' only with both vouchers set. The picker draws its choices from AvailableDirectVouchers.
    ''' </summary>
    <RuleRequiredField("DirectEntryVoucherHRequiredinReturenIncome", DefaultContexts.Save, "Direct Entry Voucher is Required")> _
    <DataSourceProperty("AvailableDirectVouchers")> _
    Public Property DirectEntryVoucherH() As DirectEntryVoucherH
        Get
            Return _DirectEntryVoucherH
        End Get
        Set(ByVal value As DirectEntryVoucherH)
            SetPropertyValue(Of DirectEntryVoucherH)("DirectEntryVoucherH", _DirectEntryVoucherH, value)
        End Set
    End Property

    ''' <summary>
    ''' The picker draws its choices from AvailableEntryVoucherH, which stays filtered by the
    ''' current Supplier.
    ''' </summary>
    <RuleRequiredField("EntryVoucherHRequiredinReturenIncome", DefaultContexts.Save, "Entry Voucher is Required")> _
    <DataSourceProperty("AvailableEntryVoucherH")> _
    Public Property EntryVoucherH() As EntryVoucherH
        Get
            Return _EntryVoucherH
        End Get
        Set(ByVal value As EntryVoucherH)
            SetPropertyValue(Of EntryVoucherH)("EntryVoucherH", _EntryVoucherH, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Printed() As Boolean
        Get
            Return _Printed
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Printed", _Printed, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property PrintedUser() As Security.Strategy.SecuritySystemUser
        Get
            Return _PrintedUser
        End Get
        Set(ByVal value As Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of Security.Strategy.SecuritySystemUser)("PrintedUser", _PrintedUser, value)
        End Set
    End Property


    <RuleRequiredField("ReturnedReasonRequiredinReturenIncome", DefaultContexts.Save, "Returned Reason is Required")> _
    Public Property ReturnedReason() As String
        Get
            Return _ReturnedReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ReturnedReason", _ReturnedReason, value)
        End Set
    End Property
    
    ''' <summary>
    ''' Adds up ReturnedQuantity over all current lines. CInt is applied to the running total at
    ''' each step, so fractional quantities are rounded as they accumulate, using banker's rounding.
    ''' For example, 0.5 then 0.5 gives CInt(0.5) = 0 twice, for a total of 0.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public ReadOnly Property TotalReturned() As Integer
        Get
            Dim Total As Integer = 0

            For Each Item As ReturnIncomeItemsVoucherD In Me.ReturnIncomeItemsVoucherDs


                Total = CInt(Total + Item.ReturnedQuantity)

            Next

            Return Total

        End Get

    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property DebitNote() As tblDebtNoteH
        Get
            Return _DebitNote
        End Get
        Set(ByVal value As tblDebtNoteH)
            SetPropertyValue(Of tblDebtNoteH)("DebitNote", _DebitNote, value)
        End Set
    End Property


    ''' <summary>
    ''' Stays Nothing until the view first reads AvailableEntryVoucherH, which is why the refresh
    ''' method checks for it.
    ''' </summary>
    Private fAvailableEntryVoucher As XPCollection(Of EntryVoucherH)

    <Browsable(False)> _
    Public ReadOnly Property AvailableEntryVoucherH() As XPCollection(Of EntryVoucherH)
        Get
            If fAvailableEntryVoucher Is Nothing Then
                fAvailableEntryVoucher = New XPCollection(Of EntryVoucherH)(Session)

            End If
            ' Re-applies the supplier criterion on every read, so the list follows the current
            ' Supplier even if it changed before the collection was built.
            RefreshAvailableEntryVoucherH()
            Return fAvailableEntryVoucher
        End Get
    End Property

    Private Sub RefreshAvailableEntryVoucherH()
        If fAvailableEntryVoucher Is Nothing Then
            Return
        End If
        ' Offers only that supplier's entry vouchers whose own status has MakePositive set.
        If Not Supplier Is Nothing Then
            fAvailableEntryVoucher.Criteria = CriteriaOperator.Parse("[Supplier] = ? And [EntryVoucherStatus.MakePositive] = True  ", Supplier.Oid)
        Else
            ' With no supplier, the list is narrowed to vouchers with this one fixed SerialNo
            ' rather than being left unfiltered.
            fAvailableEntryVoucher.Criteria = CriteriaOperator.Parse("[SerialNo] = 99999999999   ")
        End If

    End Sub

    ''' <summary>
    ''' Uses the same lazy pattern as the entry voucher list, backing the DirectEntryVoucherH
    ''' picker.
    ''' </summary>
    Private fAvailableDirectVouchers As XPCollection(Of DirectEntryVoucherH)

    <Browsable(False)> _
    Public ReadOnly Property AvailableDirectVouchers() As XPCollection(Of DirectEntryVoucherH)
        Get
            If fAvailableDirectVouchers Is Nothing Then
                fAvailableDirectVouchers = New XPCollection(Of DirectEntryVoucherH)(Session)

            End If
            RefreshAvailableDirectVouchers()
            Return fAvailableDirectVouchers
        End Get
    End Property
    Private Sub RefreshAvailableDirectVouchers()
        If fAvailableDirectVouchers Is Nothing Then
            Return
        End If
        If Not Supplier Is Nothing Then
            ' Filters by supplier and by MakePositive on the direct voucher's own status. Without
            ' a supplier, it falls back to the fixed SerialNo filter.
            fAvailableDirectVouchers.Criteria = CriteriaOperator.Parse("[Supplier] = ? And [DirectEntryVoucherStatus.MakePositive] = True  ", Supplier.Oid)
        Else
            fAvailableDirectVouchers.Criteria = CriteriaOperator.Parse("[SerialNo] = 99999999999   ")
        End If

    End Sub

End Class


#Region "IncomeItemsVoucherStatus"
''' <summary>
''' Status records for return vouchers. The header's SQL selects the status with makepositive = 1,
''' and new headers look up their status by SerialNo.
''' </summary>
<DefaultClassOptions()> _
Public Class ReturnIncomeItemsVoucherStatus
    Inherits BaseObject

    Private _lUUser As Security.Strategy.SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As Security.Strategy.SecuritySystemUser
    Private _cRDate As Date

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub


#Region "Max Serial"
    ''' <summary>
    ''' Recomputes the serial at save time for new statuses when others are stored. For example,
    ''' with stored SerialNos 1, 2 and 3, the new status gets 4, even if another status was
    ''' constructed meanwhile.
    ''' </summary>
    Protected Overrides Sub OnSaving()

        MyBase.OnSaving()

        If Session.IsNewObject(Me) Then
            ' The count and MAX are read from this class's own records, so the first status
            ' is 1, the one new return vouchers pick as their default.
            If Session.Evaluate(GetType(ReturnIncomeItemsVoucherStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(ReturnIncomeItemsVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If

        ' Writes the backing fields directly, so every save records the current security user and
        ' time without going through the LUUser setter.
        _lUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
#End Region

    Public Overrides Sub AfterConstruction()

        MyBase.AfterConstruction()
        'Put your initialization code here
#Region "Max Serial"
        ' On an empty ReturnIncomeItemsVoucherStatus table, the MAX is Nothing and the late-bound
        ' sum gives 1. A status with SerialNo 1 is the one new return vouchers pick as their default.
        _serialNo = 1 + Session.Evaluate(GetType(ReturnIncomeItemsVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

#End Region
        ' At construction, the creator and the last updater are both the current security user.
        _cRUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now

        _lUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

    End Sub

    ''' <summary>
    ''' Values start at 1 and grow by one per stored status, and the voucher header finds its
    ''' default status by this field.
    ''' </summary>
    Private _serialNo As Int64
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _statusNativeName As String
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusNativeName", _statusNativeName, value)
        End Set
    End Property

    Private _statusForigenName As String
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusForigenName", _statusForigenName, value)
        End Set
    End Property

    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Public Property CRUser() As Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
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
    ''' As on the voucher header, outside loading any assigned user is replaced by the current
    ''' security user.
    ''' </summary>
    Public Property LUUser() As Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As Security.Strategy.SecuritySystemUser)
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The header's SQL matches this flag with makepositive = 1 and treats the match as a single
    ''' Oid, so at most one status may have it set.
    ''' </summary>
    Private _makePositive As Boolean
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("MakePositive", _makePositive, value)
        End Set
    End Property

    Private _Inverte As Boolean
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Inverte", _Inverte, value)
        End Set
    End Property

    Private _Cancel As Boolean
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Cancel", _Cancel, value)
        End Set
    End Property

End Class
#End Region
