' Holds one bill as an XPO-persisted object shown in XAF: its customer, agreement, service type,
' readings, dates and amounts, plus a collection of detail rows. Numbers come from the database.
' SerialNo is one more than the largest stored SerialNo when a new bill is built, and BILL_NO is
' one more than the largest BILL_NO of the same service type whenever SERVICE_TYPE is set.
' Choosing a customer re-filters the agreement and consumption-type lookups, which also depend on
' SERVICE_TYPE. Choosing an agreement copies its counter number and consumption type through
' OnChanged, and OnSaving stamps the creator and last-updater.
Imports System
Imports System.ComponentModel
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors

''' <summary>
''' In list views, every cell (TargetItems "*") of a row whose BILL_STATUS equals 3 gets an
''' IndianRed background; the rule is checked against each row's current value.
''' </summary>
<DefaultClassOptions()>
<Appearance("BillColorApperance", AppearanceItemType:="ViewItem", _
                 TargetItems:="*", _
                                  Criteria:="BILL_STATUS = 3", _
                 Context:="ListView", BackColor:="IndianRed", Priority:=0)>
Public Class BIS_BILL_HEADER
    Inherits BaseObject
    ''' <summary>
    ''' XPO uses this session constructor both to create new bills and to load stored ones, so
    ''' defaults belong in AfterConstruction, which runs only for newly created objects.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Evaluates MAX(SerialNo) over stored bill headers with an empty criteria and adds one.
        ' With stored numbers 1, 2 and 9 the new bill gets 10, so gaps are never reused.
        Me.SerialNo = CLng(1 + Session.Evaluate(GetType(BIS_BILL_HEADER), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        ' BILL_NO is numbered per service, so it is given in OnChanged once SERVICE_TYPE is
        ' chosen: a new bill has no service type yet at this point.
    End Sub
    ''' <summary>
    ''' Backing field of the BIS_EDIT_READING_NOTE association property declared near the end of the
    ''' class.
    ''' </summary>
    Private _bIS_EDIT_READING_NOTE As BIS_EDIT_READING_NOTE
    Private fSerialNo As Long
    ''' <summary>
    ''' ImmediatePostData, as on the other properties here, makes the XAF editor write each edit to
    ''' the object at once, so setters and OnChanged run before the view is saved.
    ''' </summary>
    <ImmediatePostData>
    Public Property SerialNo() As Long
        Get
            Return Me.fSerialNo
        End Get
        Set(value As Long)
            ' SetPropertyValue stores the value in the field and raises the change notification
            ' that reaches OnChanged with this property name.
            SetPropertyValue(Of Long)("SerialNo", Me.fSerialNo, value)
        End Set
    End Property
    Private fCYCLE_NO As BIS_CYCLES
    <ImmediatePostData>
    Public Property CYCLE_NO() As BIS_CYCLES
        Get
            Return Me.fCYCLE_NO
        End Get
        Set(value As BIS_CYCLES)
            SetPropertyValue(Of BIS_CYCLES)("CYCLE_NO", Me.fCYCLE_NO, value)
        End Set
    End Property
    Private fBILL_NO As Integer
    ''' <summary>
    ''' Filled in by OnChanged whenever SERVICE_TYPE is set on a live object; it can still be edited
    ''' by hand afterwards.
    ''' </summary>
    <ImmediatePostData>
    Public Property BILL_NO() As Integer
        Get
            Return Me.fBILL_NO
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("BILL_NO", Me.fBILL_NO, value)
        End Set
    End Property
    ''' <summary>
    ''' Zeroed by the AGREEMENT_NO setter when the agreement is cleared; nothing else in this class
    ''' computes it.
    ''' </summary>
    Private fTOTAL_AMOUNT As Decimal
    <ImmediatePostData>
    Public Property TOTAL_AMOUNT() As Decimal
        Get
            Return Me.fTOTAL_AMOUNT
        End Get
        Set(value As Decimal)
            SetPropertyValue(Of Decimal)("TOTAL_AMOUNT", Me.fTOTAL_AMOUNT, value)
        End Set
    End Property
    Private _CUSTOMERS As BIS_CUSTOMER
    <ImmediatePostData>
    Public Property CUSTOMERS() As BIS_CUSTOMER
        Get
            Return Me._CUSTOMERS
        End Get
        Set(value As BIS_CUSTOMER)
            ' The value is stored before the refreshes below because both of them read CUSTOMERS
            ' to build their criteria.
            SetPropertyValue(Of BIS_CUSTOMER)("CUSTOMERS", Me._CUSTOMERS, value)
            ' Does nothing until AvailableAGREEMENTS has been read once and its collection exists.
            Me.RefreshAvailableAGREEMENTS()
            Me.RefreshAvailableConsumptions()
        End Set
    End Property
    Private fAREA_NAME As String
    <ImmediatePostData>
    Public Property AREA_NAME() As String
        Get
            Return fAREA_NAME
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("AREA_NAME", fAREA_NAME, value)
        End Set
    End Property
    Private fBENEFICIARY_NAME As String
    <ImmediatePostData>
    Public Property BENEFICIARY_NAME() As String
        Get
            Return fBENEFICIARY_NAME
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("BENEFICIARY_NAME", fBENEFICIARY_NAME, value)
        End Set
    End Property
    Private fAGREEMENT_NO As BIS_AGREEMENTS
    ''' <summary>
    ''' DataSourceProperty makes the lookup editor offer only the objects in AvailableAGREEMENTS.
    ''' </summary>
    <ImmediatePostData, DataSourceProperty("AvailableAGREEMENTS")>
    Public Property AGREEMENT_NO As BIS_AGREEMENTS
        Get
            Return fAGREEMENT_NO
        End Get
        Set(value As BIS_AGREEMENTS)
            SetPropertyValue(Of BIS_AGREEMENTS)("AGREEMENT_NO", fAGREEMENT_NO, value)
            ' Only clearing has an effect here; a newly chosen agreement leaves TOTAL_AMOUNT as it
            ' was, and OnChanged copies the agreement's counter and consumption type.
            If IsNothing(value) Then
                TOTAL_AMOUNT = 0
            End If
        End Set
    End Property
    ''' <summary>
    ''' Created lazily by the AvailableAGREEMENTS getter and then re-filtered in place, so the
    ''' editor keeps one collection instance.
    ''' </summary>
    Private fAvailableAGREEMENTS As XPCollection(Of BIS_AGREEMENTS)

    <ImmediatePostData, Browsable(False)>
    Public ReadOnly Property AvailableAGREEMENTS() As XPCollection(Of BIS_AGREEMENTS)
        Get
            ' On first read, the collection is built over all agreements in the session's
            ' database, with no criteria.
            If fAvailableAGREEMENTS Is Nothing Then
                fAvailableAGREEMENTS = New XPCollection(Of BIS_AGREEMENTS)(Session)
            End If
            ' Re-filters on every read, so a lookup opened after SERVICE_TYPE changes reflects the
            ' new service type.
            RefreshAvailableAGREEMENTS()
            Return fAvailableAGREEMENTS
        End Get
    End Property
    Public Sub RefreshAvailableAGREEMENTS()
        ' Returns early until the getter has created the collection, which makes calls from the
        ' CUSTOMERS setter harmless before the lookup is used.
        If fAvailableAGREEMENTS Is Nothing Then Return
        ' The criteria is replaced only when both keys are set. If either is missing, the previous
        ' criteria stays in place, or no criteria if none was ever set.
        If Not IsNothing(SERVICE_TYPE) And Not IsNothing(CUSTOMERS) Then
            ' Compares each reference with its Oid as text, giving criteria such as SERVICE_TYPE =
            ' '<service oid>' AND CUSTOMERS = '<customer oid>'. The cast reaches Oid through
            ' BaseObject.
            fAvailableAGREEMENTS.CriteriaString = "SERVICE_TYPE = '" & Me.SERVICE_TYPE.Oid.ToString & "' AND CUSTOMERS = '" & CType(Me.CUSTOMERS, BaseObject).Oid.ToString & "'"
        End If
    End Sub

    Private fREADERP As BIS_READERS
    <ImmediatePostData>
    Public Property READERP() As BIS_READERS
        Get
            Return Me.fREADERP
        End Get
        Set(value As BIS_READERS)
            SetPropertyValue(Of BIS_READERS)("READERP", Me.fREADERP, value)
        End Set
    End Property
    Private fSERVICE_TYPE As BIS_SERVICES_TYPES
    <ImmediatePostData>
    Public Property SERVICE_TYPE() As BIS_SERVICES_TYPES
        Get
            Return Me.fSERVICE_TYPE
        End Get
        Set(value As BIS_SERVICES_TYPES)
            ' Raises OnChanged, which assigns the next BILL_NO for the new service type unless the
            ' object is loading or saving.
            SetPropertyValue(Of BIS_SERVICES_TYPES)("SERVICE_TYPE", Me.fSERVICE_TYPE, value)

        End Set
    End Property
    Private fBILL_DATE As DateTime
    <ImmediatePostData>
    Public Property BILL_DATE() As DateTime
        Get
            Return Me.fBILL_DATE
        End Get
        Set(value As DateTime)
            SetPropertyValue(Of DateTime)("BILL_DATE", Me.fBILL_DATE, value)
        End Set
    End Property
    Private fLAST_DAY_TO_PAY As DateTime
    <ImmediatePostData>
    Public Property LAST_DAY_TO_PAY() As DateTime
        Get
            Return Me.fLAST_DAY_TO_PAY
        End Get
        Set(value As DateTime)
            SetPropertyValue(Of DateTime)("LAST_DAY_TO_PAY", Me.fLAST_DAY_TO_PAY, value)
        End Set
    End Property
    Private fPREVIOUS_READING_DATE As DateTime
    <ImmediatePostData>
    Public Property PREVIOUS_READING_DATE() As DateTime
        Get
            Return Me.fPREVIOUS_READING_DATE
        End Get
        Set(value As DateTime)
            SetPropertyValue(Of DateTime)("PREVIOUS_READING_DATE", Me.fPREVIOUS_READING_DATE, value)
        End Set
    End Property
    Private fCURRENT_READING_DATE As DateTime
    <ImmediatePostData>
    Public Property CURRENT_READING_DATE() As DateTime
        Get
            Return Me.fCURRENT_READING_DATE
        End Get
        Set(value As DateTime)
            SetPropertyValue(Of DateTime)("CURRENT_READING_DATE", Me.fCURRENT_READING_DATE, value)
        End Set
    End Property
    Private fNO_OF_DAYS As Integer
    <ImmediatePostData>
    Public Property NO_OF_DAYS() As Integer
        Get
            ' The getter derives the value from the two reading dates instead of returning
            ' fNO_OF_DAYS. TimeSpan.Days truncates, so a span of 30 days 18 hours gives 30, and a
            ' current date earlier than the previous one gives a negative count.
            Dim f = Me.CURRENT_READING_DATE.Subtract(Me.PREVIOUS_READING_DATE)
            Return f.Days
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("NO_OF_DAYS", Me.fNO_OF_DAYS, value)

        End Set
    End Property
    Private fCOUNTER_NO As Integer
    <ImmediatePostData>
    Public Property COUNTER_NO() As Integer
        Get
            Return Me.fCOUNTER_NO
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("COUNTER_NO", Me.fCOUNTER_NO, value)
        End Set
    End Property
    Private fCOUNTER_STATUS As BIS_COUNTERS_STATUS
    <ImmediatePostData>
    Public Property COUNTER_STATUS() As BIS_COUNTERS_STATUS
        Get
            Return Me.fCOUNTER_STATUS
        End Get
        Set(value As BIS_COUNTERS_STATUS)
            SetPropertyValue(Of BIS_COUNTERS_STATUS)("COUNTER_STATUS", Me.fCOUNTER_STATUS, value)
        End Set
    End Property
    Private fCONSUMPTION_TYPE As BIS_CONSUMPTION_TYPES
    ''' <summary>
    ''' Offers only AvailableConsumptions in the lookup; OnChanged also sets this property from the
    ''' chosen agreement.
    ''' </summary>
    <ImmediatePostData, DataSourceProperty("AvailableConsumptions")>
    Public Property CONSUMPTION_TYPE As BIS_CONSUMPTION_TYPES
        Get
            Return Me.fCONSUMPTION_TYPE
        End Get
        Set(value As BIS_CONSUMPTION_TYPES)
            SetPropertyValue(Of BIS_CONSUMPTION_TYPES)("CONSUMPTION_TYPE", Me.fCONSUMPTION_TYPE, value)
        End Set
    End Property
    Private fAvailableConsumptions As XPCollection(Of BIS_CONSUMPTION_TYPES)
    <ImmediatePostData, Browsable(False)>
    Public ReadOnly Property AvailableConsumptions() As XPCollection(Of BIS_CONSUMPTION_TYPES)
        Get
            ' Created on first read over all consumption types, with no criteria, and narrowed by
            ' the refresh below.
            If fAvailableConsumptions Is Nothing Then
                fAvailableConsumptions =
                    New XPCollection(Of BIS_CONSUMPTION_TYPES)(Session)
            End If
            RefreshAvailableConsumptions()
            Return fAvailableConsumptions
        End Get
    End Property
    Public Sub RefreshAvailableConsumptions()
        If fAvailableConsumptions Is Nothing Then Return
        ' With no service type, the filter is left as it was. With a service type and a customer
        ' it filters on both; with a service type only, it filters on the service type alone.
        If Not IsNothing(SERVICE_TYPE) Then
            If Not IsNothing(CUSTOMERS) Then
                ' This filter uses the consumption type's ServicesType member, while the agreement
                ' filter uses SERVICE_TYPE; each name has to match its own class's property.
                fAvailableConsumptions.CriteriaString = "ServicesType = '" & Me.SERVICE_TYPE.Oid.ToString & "' AND CUSTOMERS = '" & CType(Me.CUSTOMERS, BaseObject).Oid.ToString & "'"
            Else

                fAvailableConsumptions.CriteriaString = "ServicesType = '" & Me.SERVICE_TYPE.Oid.ToString & "'"
            End If
        End If

    End Sub
    ''' <summary>
    ''' Many side of a one-to-many association. The name string must match the Association attribute
    ''' on the BIS_BILL_DETAIL side, and GetCollection returns the collection XPO keeps in sync with
    ''' it.
    ''' </summary>
    <ImmediatePostData(), Association("BIS_BILL_DETAILS_HISTORYS-BIS_BILL_HEADER")>
    Public ReadOnly Property BIS_BILL_DETAILS_HISTORYS() As XPCollection(Of BIS_BILL_DETAIL)
        Get
            Return GetCollection(Of BIS_BILL_DETAIL)("BIS_BILL_DETAILS_HISTORYS")
        End Get
    End Property
    Private fCURRENT_READING As Integer
    <ImmediatePostData>
    Public Property CURRENT_READING() As Integer
        Get
            Return Me.fCURRENT_READING
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("CURRENT_READING", Me.fCURRENT_READING, value)
        End Set
    End Property
    Private fPREVIUOS_READING As Integer
    <ImmediatePostData>
    Public Property PREVIUOS_READING() As Integer
        Get
            Return Me.fPREVIUOS_READING
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("PREVIUOS_READING", Me.fPREVIUOS_READING, value)
        End Set
    End Property
    Private fBILL_STATUS As BSTATUS
    <ImmediatePostData>
    Public Property BILL_STATUS() As BSTATUS
        Get
            Return Me.fBILL_STATUS
        End Get
        Set(value As BSTATUS)
            SetPropertyValue(Of BSTATUS)("BILL_STATUS", Me.fBILL_STATUS, value)
        End Set
    End Property
    Private fCONSUMPTION_PRICE As Double
    <ImmediatePostData>
    Public Property CONSUMPTION_PRICE() As Double
        Get
            Return Me.fCONSUMPTION_PRICE
        End Get
        Set(value As Double)
            SetPropertyValue(Of Double)("CONSUMPTION_PRICE", Me.fCONSUMPTION_PRICE, value)
        End Set
    End Property
    Private fCONSUMPTION_AMOUNT As Double
    <ImmediatePostData>
    Public Property CONSUMPTION_AMOUNT() As Double
        Get
            Return Me.fCONSUMPTION_AMOUNT
        End Get
        Set(value As Double)
            SetPropertyValue(Of Double)("CONSUMPTION_AMOUNT", Me.fCONSUMPTION_AMOUNT, value)
        End Set
    End Property
    Private fPARTICIPATION_NO As Integer
    <ImmediatePostData>
    Public Property PARTICIPATION_NO() As Integer
        Get
            Return Me.fPARTICIPATION_NO
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("PARTICIPATION_NO", Me.fPARTICIPATION_NO, value)
        End Set
    End Property
    Private fPREVIOUS_DEBTS As Decimal
    <ImmediatePostData>
    Public Property PREVIOUS_DEBTS() As Decimal
        Get
            Return Me.fPREVIOUS_DEBTS
        End Get
        Set(value As Decimal)
            SetPropertyValue(Of Decimal)("PREVIOUS_DEBTS", Me.fPREVIOUS_DEBTS, value)
        End Set

    End Property
    ''' <summary>
    ''' Reference side of an association. Assigning a note adds this bill to that note's collection
    ''' of bill headers, and clearing it removes the bill.
    ''' </summary>
    <ImmediatePostData(), Association("BIS_BILL_HEADERs-BIS_EDIT_READING_NOTE")>
    Public Property BIS_EDIT_READING_NOTE() As BIS_EDIT_READING_NOTE
        Get
            Return _bIS_EDIT_READING_NOTE
        End Get
        Set(value As BIS_EDIT_READING_NOTE)
            SetPropertyValue(Of BIS_EDIT_READING_NOTE)("BIS_EDIT_READING_NOTE", _bIS_EDIT_READING_NOTE, value)
        End Set
    End Property
    ''' <summary>
    ''' The creation pair is stamped with the current user and time on the first save only, the
    ''' last-update pair on every save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' IsNewObject stays true until the object's first committed save, so the creation pair is
        ' written only once.
        If Session.IsNewObject(Me) Then
            ' Fetches the current user through this bill's own session, so the stored reference
            ' belongs to the same session as the bill.
            CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            CRDate = DateTime.Now
        End If
        ' Runs on every save, including the first, so a new bill gets identical creation and
        ' last-update users.
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now

    End Sub
    ''' <summary>
    ''' Audit fields written by OnSaving; their setters stay public, but any manual LUUser or LUDate
    ''' value is overwritten at the next save.
    ''' </summary>
    Private _cRDate As DateTime
    <ImmediatePostData>
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As SecuritySystemUser
    <ImmediatePostData>
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Private _lUDate As DateTime
    <ImmediatePostData>
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As SecuritySystemUser
    <ImmediatePostData>
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property
    Protected Overrides Sub OnChanged(propertyName As String, oldValue As Object, newValue As Object)
        ' The base call comes first, so XPO's own change handling runs before the cascading
        ' assignments below.
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' The Case strings must match the names passed to SetPropertyValue, or the cascade
        ' silently stops firing.
        Select Case propertyName
            Case "SERVICE_TYPE"
                ' Skipped while loading or saving, so stored bills keep their numbers.
                If Not (IsLoading Or IsSaving) AndAlso Not IsNothing(SERVICE_TYPE) Then
                    ' This raw SQL names the table and columns directly, so renaming the class or
                    ' the property breaks it without any XPO mapping catching it.
                    Dim lastbillno As Integer = CInt(Session.ExecuteQuery("SELECT MAX(BILL_NO) FROM BIS_BILL_HEADER WHERE SERVICE_TYPE = '" _
                                                                          & Me.SERVICE_TYPE.Oid.ToString & "'").ResultSet(0).Rows(0).Values(0))
                    ' If the largest stored BILL_NO for the chosen service is 57, this bill gets
                    ' 58; bills of other service types do not affect the number.
                    Me.BILL_NO = 1 + lastbillno
                End If
            Case "AGREEMENT_NO"
                ' Clearing the agreement leaves COUNTER_NO and CONSUMPTION_TYPE unchanged; only
                ' the setter's TOTAL_AMOUNT reset applies then.
                If Not IsNothing(AGREEMENT_NO) Then
                    COUNTER_NO = AGREEMENT_NO.COUNTER_NO
                    ' Assigned through the property setter, so it raises its own change
                    ' notification like a user edit.
                    CONSUMPTION_TYPE = AGREEMENT_NO.CONSUMPTION_TYPE
                End If

        End Select
    End Sub
End Class
