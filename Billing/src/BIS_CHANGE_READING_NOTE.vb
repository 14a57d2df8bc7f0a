' Records a request to change the meter reading on one bill. The user picks a service type, then a
' cycle, customer, agreement and bill. The chosen bill's stored readings and unit price are copied
' in as the old values, and the new readings the user types drive the consumption difference and
' the money amount. Each selector's setter clears the selectors below it and re-filters the lookup
' lists AvailableCycles, AvailableAgreements and AvailableBills, which their getters re-filter
' from the current selections on every read. The serial number and creation fields are filled when
' a new note is built, while the last-update fields, Remarks and SaveVal are rewritten on every
' save.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

<DefaultClassOptions()> _
Public Class BIS_CHANGE_READING_NOTE
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' XPO calls AfterConstruction only for newly created objects, so these defaults never
    ''' overwrite a note loaded from the database.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The next serial is one above the highest stored SerialNo, so a highest stored value of
        ' 41 gives 42. It is taken when the note is created, not when it is saved.
        Me.SerialNo = CLng(1 + Session.Evaluate(GetType(BIS_CHANGE_READING_NOTE), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        ' The current user is fetched through this object's own session, so the reference belongs
        ' to the same session as the note.
        Me.CRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me.CRDate = DateTime.Now
        ' NotetDate keeps only the calendar date, while CRDate keeps the full timestamp.
        Me.NotetDate = Today.Date

    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' The last-update stamps are refreshed on every save, for new and existing notes alike.
        Me.LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now

        ' Remarks is rebuilt from a fixed template on every save, so any text typed into it is
        ' replaced. Building it reads Customer, Bill and Cycle, so all three must be set before
        ' saving.
        Me.Remarks = "طلب تعديل قراءة عداد رقم " & Me.SerialNo.ToString & " للمكلف " & Me.Customer.NativeName.ToString & " للفاتورة رقم : " & Me.Bill.BILL_NO.ToString & "  من دورة رقم  :" & Me.Cycle.CYCLE_NO.ToString

        ' SaveVal is set to 1 on every save, whatever it held before.
        Me.SaveVal = 1


    End Sub


    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property SerialNo() As Int64
        Get
            Return fSerialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("SerialNo", fSerialNo, value)
        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property NotetDate() As DateTime
        Get
            Return _NotetDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("NotetDate", _NotetDate, value)
        End Set
    End Property


    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property ServiceType() As BIS_SERVICES_TYPES
        Get
            Return _ServiceType
        End Get
        Set(ByVal value As BIS_SERVICES_TYPES)
            SetPropertyValue("ServiceType", _ServiceType, value)

            ' The cascade runs only for user edits. Without this guard, loading a stored note
            ' would clear its Cycle, Customer, Agreement and Bill as each property was read in.
            If Me.IsLoading = False And Me.IsSaving = False Then
                If Not IsNothing(Me.ServiceType) Then
                    ' The cycle list is narrowed before Cycle is cleared. Clearing Cycle runs its
                    ' own setter, which clears Customer, Agreement and Bill again. Clearing Bill
                    ' then zeroes the copied old values.
                    Me.RefreshAvailableCycles()
                    Me.Cycle = Nothing
                    Me.Customer = Nothing
                    Me.Agreement = Nothing
                    Me.Bill = Nothing
                Else

                    ' With no service type, RefreshAvailableCycles drops the cycle collection, so
                    ' AvailableCycles returns Nothing and no cycle can be picked.
                    Me.Cycle = Nothing
                    Me.Customer = Nothing
                    Me.Agreement = Nothing
                    Me.Bill = Nothing


                End If
            End If
        End Set
    End Property


    ''' <summary>
    ''' DataSourceProperty limits the cycle lookup to AvailableCycles. ImmediatePostData posts each
    ''' change at once so the dependent fields refresh in the view.
    ''' </summary>
    <DevExpress.Persistent.Base.ImmediatePostData()> _
    <DevExpress.Persistent.Base.DataSourceProperty("AvailableCycles")> _
    Public Property Cycle() As BIS_CYCLES
        Get
            Return _Cycle
        End Get
        Set(ByVal value As BIS_CYCLES)
            SetPropertyValue("Cycle", _Cycle, value)
            If Me.IsLoading = False And Me.IsSaving = False Then
                If Not IsNothing(Me.Cycle) Then
                    ' Bills are re-filtered while Customer and Agreement still hold their earlier
                    ' values. AvailableBills re-applies the filter on its next read anyway, once
                    ' the cleared selectors are chosen again.
                    Me.RefreshAvailableBills()

                    Me.Customer = Nothing
                    Me.Agreement = Nothing
                    Me.Bill = Nothing
                Else
                    Me.Bill = Nothing
                    Me.Customer = Nothing
                    Me.Agreement = Nothing
                End If
            End If
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property AvailableCycles() As XPCollection(Of BIS_CYCLES)
        Get
            ' The collection is created lazily on first read and then filtered by
            ' RefreshAvailableCycles. If that drops it, the next read creates a fresh collection.
            If fAvailableCycles Is Nothing Then fAvailableCycles = New XPCollection(Of BIS_CYCLES)(Session)
            RefreshAvailableCycles()

            Return fAvailableCycles
        End Get

    End Property

    Sub RefreshAvailableCycles()
        ' Before AvailableCycles has been read there is no collection to filter, so a setter
        ' calling this early does nothing.
        If fAvailableCycles Is Nothing Then Exit Sub
        If Not IsNothing(Me.ServiceType) Then
            ' The filter matches cycles whose SERVICE_TYPE equals the Oid of the chosen service
            ' type.
            fAvailableCycles.CriteriaString = "SERVICE_TYPE = '" & Me.ServiceType.Oid.ToString & "'"

        Else
            fAvailableCycles = Nothing
        End If

    End Sub

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    <DevExpress.Persistent.Base.DataSourceProperty("AvailableBills")> _
    Public Property Bill() As BIS_BILL_HEADER
        Get
            Return _Bill
        End Get
        Set(ByVal value As BIS_BILL_HEADER)
            SetPropertyValue("Bill", _Bill, value)
            If Me.IsLoading = False And Me.IsSaving = False Then
                If Not IsNothing(Me.Bill) Then
                    ' The bill's stored readings become the old values that the new readings are
                    ' compared against.
                    Me.OldPreviousReading = Me.Bill.PREVIUOS_READING
                    Me.OldCurrentReading = Me.Bill.CURRENT_READING
                    Me.OldConAmountReading = Me.Bill.CONSUMPTION_AMOUNT
                    Me.ConsumptionType = Me.Bill.CONSUMPTION_TYPE
                    ' The unit price is the bill's total consumption price divided by its
                    ' consumption amount; a price of 300 over 150 units gives 2.0. A zero amount
                    ' gives a price of 0 instead of dividing by zero.
                    Me.ConsumptionPrice = If(Me.Bill.CONSUMPTION_AMOUNT = 0, 0.0, Me.Bill.CONSUMPTION_PRICE / Me.Bill.CONSUMPTION_AMOUNT)
                    ' Any new readings already typed are reused. A new consumption of 180 against
                    ' an old one of 150 gives a difference of 30, and at 2.0 a TotalAmount of 60.
                    Me.ConsumptionDifferance = Me.NewConAmountReading - Me.OldConAmountReading
                    Me.TotalAmount = Me.ConsumptionDifferance * Me.ConsumptionPrice
                Else
                    ' Clearing the bill zeroes the old values and the unit price. TotalAmount then
                    ' becomes 0 whatever new readings were typed.
                    Me.OldPreviousReading = 0.0
                    Me.OldCurrentReading = 0.0
                    Me.OldConAmountReading = 0.0
                    Me.ConsumptionType = Nothing
                    Me.ConsumptionPrice = 0.0
                    Me.ConsumptionDifferance = Me.NewConAmountReading - Me.OldConAmountReading
                    Me.TotalAmount = Me.ConsumptionDifferance * Me.ConsumptionPrice
                End If
            End If


        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property AvailableBills() As XPCollection(Of BIS_BILL_HEADER)
        Get
            ' Same lazy pattern as AvailableCycles: the collection is created on first read and
            ' re-filtered on every read.
            If fAvailableBills Is Nothing Then fAvailableBills = New XPCollection(Of BIS_BILL_HEADER)(Session)
            RefreshAvailableBills()
            Return fAvailableBills
        End Get

    End Property


    Sub RefreshAvailableBills()
        If fAvailableBills Is Nothing Then Exit Sub
        ' Bills are offered only when a cycle, an agreement and a customer are all chosen, and
        ' they must match all three Oids. If any is missing, the collection is dropped and
        ' AvailableBills returns Nothing.
        If Not IsNothing(Me.Cycle) And Not IsNothing(Me.Agreement) And Not IsNothing(Me.Customer) Then
            fAvailableBills.CriteriaString = "CYCLE_NO = '" & Me.Cycle.Oid.ToString & "' And AGREEMENT_NO  ='" & Me.Agreement.Oid.ToString & "' And CUSTOMERS ='" & Me.Customer.Oid.ToString & "'"
        Else
            fAvailableBills = Nothing
        End If

    End Sub

    <DevExpress.Persistent.Base.DataSourceProperty("AvailableAgreements")> _
    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property Agreement() As BIS_AGREEMENTS
        Get
            Return _Agreement
        End Get
        Set(ByVal value As BIS_AGREEMENTS)
            SetPropertyValue("Agreement", _Agreement, value)

            If Me.IsLoading = False And Me.IsSaving = False Then
                If Not IsNothing(Me.Agreement) Then
                    ' Choosing an agreement narrows the bill list. Clearing Bill afterwards resets
                    ' the old values and the total through the Bill setter.
                    Me.RefreshAvailableBills()
                    Me.Bill = Nothing
                Else

                    Me.Bill = Nothing

                End If
            End If
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property AvailableAgreements() As XPCollection(Of BIS_AGREEMENTS)
        Get
            If fAvailableAgreements Is Nothing Then fAvailableAgreements = New XPCollection(Of BIS_AGREEMENTS)(Session)
            RefreshAvailableAgreements()

            Return fAvailableAgreements
        End Get

    End Property

    Sub RefreshAvailableAgreements()
        ' Like the other refresh methods, this does nothing until AvailableAgreements has first
        ' been read.
        If fAvailableAgreements Is Nothing Then Exit Sub
        If Not IsNothing(Me.ServiceType) And Not IsNothing(Me.Customer) Then
            ' Agreements must match both the chosen service type and the chosen customer.
            fAvailableAgreements.CriteriaString = "SERVICE_TYPE = '" & Me.ServiceType.Oid.ToString & "' And BIS_CUSTOMER  ='" & Me.Customer.Oid.ToString & "'"


        Else
            fAvailableAgreements = Nothing

        End If
    End Sub

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property Customer() As BIS_CUSTOMER
        Get
            Return _Customer
        End Get
        Set(ByVal value As BIS_CUSTOMER)
            ' Customer has no DataSourceProperty, so its lookup is not narrowed by the service
            ' type or cycle.
            SetPropertyValue("Customer", _Customer, value)

            If Me.IsLoading = False And Me.IsSaving = False Then
                If Not IsNothing(Me.Customer) Then
                    ' The agreement and bill are cleared first, then the agreement list is
                    ' re-filtered for the new customer.
                    Me.Agreement = Nothing
                    Me.Bill = Nothing
                    Me.RefreshAvailableAgreements()

                Else
                    Me.Agreement = Nothing
                    Me.Bill = Nothing


                End If
            End If
        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property OldPreviousReading() As Double
        Get
            Return _OldPreviousReading
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("OldPreviousReading", _OldPreviousReading, value)

        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property OldCurrentReading() As Double
        Get
            Return _OldCurrentReading
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("OldCurrentReading", _OldCurrentReading, value)

        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property OldConAmountReading() As Double
        Get
            Return _OldConAmountReading
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("OldConAmountReading", _OldConAmountReading, value)

        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property NewPreviousReading() As Double
        Get
            Return _NewPreviousReading
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("NewPreviousReading", _NewPreviousReading, value)
            If Me.IsLoading = False And Me.IsSaving = False Then
                ' New consumption is current minus previous; a previous reading of 1200 and a
                ' current of 1380 give 180. The difference against the old consumption and the
                ' money total follow from it.
                Me.NewConAmountReading = Me.NewCurrentReading - Me.NewPreviousReading
                Me.ConsumptionDifferance = Me.NewConAmountReading - Me.OldConAmountReading
                Me.TotalAmount = Me.ConsumptionDifferance * Me.ConsumptionPrice
            End If

        End Set
    End Property


    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property NewCurrentReading() As Double
        Get
            Return _NewCurrentReading
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("NewCurrentReading", _NewCurrentReading, value)
            If Me.IsLoading = False And Me.IsSaving = False Then
                ' Both reading setters run the same recalculation, so the two readings can be
                ' entered in either order.
                Me.NewConAmountReading = Me.NewCurrentReading - Me.NewPreviousReading
                Me.ConsumptionDifferance = Me.NewConAmountReading - Me.OldConAmountReading
                Me.TotalAmount = Me.ConsumptionDifferance * Me.ConsumptionPrice
            End If


        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property NewConAmountReading() As Double
        Get
            Return _NewConAmountReading
        End Get
        Set(ByVal value As Double)
            ' This setter does no recalculation, so writing NewConAmountReading directly leaves
            ' ConsumptionDifferance and TotalAmount unchanged.
            SetPropertyValue("NewConAmountReading", _NewConAmountReading, value)

        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property ConsumptionDifferance() As Double
        Get
            Return _ConsumptionDifferance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("ConsumptionDifferance", _ConsumptionDifferance, value)
        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property ConsumptionType() As BIS_CONSUMPTION_TYPES
        Get
            Return _ConsumptionType
        End Get
        Set(ByVal value As BIS_CONSUMPTION_TYPES)
            SetPropertyValue("ConsumptionType", _ConsumptionType, value)


        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property ConsumptionPrice() As Double
        Get
            Return _ConsumptionPrice
        End Get
        Set(ByVal value As Double)
            ' The price per unit derived in the Bill setter, not the bill's total price.
            SetPropertyValue("ConsumptionPrice", _ConsumptionPrice, value)
        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property TotalAmount() As Double
        Get
            Return _TotalAmount
        End Get
        Set(ByVal value As Double)
            ' TotalAmount is ConsumptionDifferance times ConsumptionPrice and can be negative when
            ' the new consumption is lower than the old.
            SetPropertyValue("TotalAmount", _TotalAmount, value)
        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property Reason() As String
        Get
            Return _Reason
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Reason", _Reason, value)
        End Set
    End Property


    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Remarks", _Remarks, value)
        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
      Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
      Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
      Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    <DevExpress.Persistent.Base.ImmediatePostData()> _
      Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property


    <DevExpress.Persistent.Base.ImmediatePostData()> _
    Public Property SaveVal() As Int64
        Get
            Return fSaveVal
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("SaveVal", fSaveVal, value)
        End Set
    End Property

    Private fSerialNo As Int64
    Private _NotetDate As DateTime
    Private _ServiceType As BIS_SERVICES_TYPES
    Private _Cycle As BIS_CYCLES
    ''' <summary>
    ''' The lookup collections stay Nothing until their list is first read. They are set back to
    ''' Nothing whenever a selector their filter needs is missing.
    ''' </summary>
    Private fAvailableCycles As XPCollection(Of BIS_CYCLES)
    Private _Bill As BIS_BILL_HEADER
    Private fAvailableBills As XPCollection(Of BIS_BILL_HEADER)
    Private _Agreement As BIS_AGREEMENTS
    Private fAvailableAgreements As XPCollection(Of BIS_AGREEMENTS)
    Private _Customer As BIS_CUSTOMER

    Private _OldPreviousReading As Double
    Private _OldCurrentReading As Double
    Private _OldConAmountReading As Double
    Private _NewPreviousReading As Double
    Private _NewCurrentReading As Double
    Private _NewConAmountReading As Double
    Private _ConsumptionDifferance As Double
    Private _ConsumptionType As BIS_CONSUMPTION_TYPES
    Private _ConsumptionPrice As Double
    Private _TotalAmount As Double



    Private fSaveVal As Int64


    Private _Reason As String

    Private _Remarks As String


    Private _cRDate As DateTime
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser

    Private _lUDate As DateTime
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser

End Class
