' Defines a stored consumption type that belongs to a service type. A new object takes the next
' serial number, and the current user and time as both creator and last updater. Each save
' refreshes the last updater. Choosing a service type in the editor copies that service type's
' currency and unit, and sets COUNTER_NO from the size of its consumption type list. After a save,
' a stored procedure adds the billing data if a service type is set and no bill constant row
' refers to this type yet.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp
Imports FundAccountingSys.Module
Imports DevExpress.Persistent.Validation
<DefaultClassOptions> _
Public Class BIS_CONSUMPTION_TYPES
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false.
        ' Or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()


        ' SerialNo is one more than the highest SerialNo among stored consumption types, and it is
        ' read when the object is built, not when it is saved. With a stored maximum of 7, the new
        ' object gets 8.
        SerialNo = 1 + Session.Evaluate(GetType(BIS_CONSUMPTION_TYPES), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' Place here your initialization code.
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        ' The last-update user and time start with the creation values here and are refreshed
        ' in OnSaving on each later save.
        CRDate = System.DateTime.Now()

        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = System.DateTime.Now()

    End Sub
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Place here your code to process the property value change.

    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = System.DateTime.Now()
    End Sub

    ''' <summary>
    ''' Runs after the object is written, so a row with this Oid exists when the query and the
    ''' procedure run. Once a bill constant row refers to this Oid, later saves skip the procedure
    ''' call. It therefore fires at most once per type while that row remains.
    ''' </summary>
    Protected Overrides Sub OnSaved()
        MyBase.OnSaved()

        ' Only the row count of the first result set is used, as a test for whether any bill
        ' constant already points at this consumption type.
        Dim constantsResult As SelectStatementResult = Session.ExecuteQuery("Select * from BIS_BILL_CONSTANTS where CONSUMPTION_TYPES ='" + Oid.ToString + "'").ResultSet(0)

        If constantsResult.Rows.Count = 0 AndAlso Not IsNothing(ServicesType) Then
            ' The stored procedure takes the service type Oid, this Oid and the current user's
            ' Oid, in that order. It runs only once ServicesType is set, on a later save if
            ' needed.
            Dim addResult As DevExpress.Xpo.DB.SelectedData = Session.ExecuteSproc("BillingAddingNewConsumptionType", New OperandValue(ServicesType.Oid), New OperandValue(Oid), New OperandValue(Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid))
        End If


    End Sub

    Private _serialNo As Long
    ''' <summary>
    ''' ImmediatePostData, used on each property here, makes the editor write a value to the object
    ''' as soon as it changes. This lets setters such as ServicesType fill dependent fields while
    ''' the user is still editing.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _NativeName As String
    <ImmediatePostData()> _
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", _NativeName, value)
        End Set
    End Property
    Dim fCOUNTER_NO As Integer


    ''' <summary>
    ''' Filled from the service type's consumption type count when ServicesType is chosen. It is not
    ''' recalculated when other consumption types are later added or removed.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property COUNTER_NO() As Integer

        Get
            Return fCOUNTER_NO
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("COUNTER_NO", fCOUNTER_NO, value)
        End Set
    End Property

    Dim fCURRENCY_DESCP As tblCurrency
    ''' <summary>
    ''' Required on save. ServicesType clears it when the chosen service type has no currency, so
    ''' the user must then pick one before saving. UNIT below follows the same pattern with the
    ''' service type's UNITP.
    ''' </summary>
    <ImmediatePostData()> _
    <RuleRequiredField("ConsCURRENCY_DESCPRequired", DefaultContexts.Save, "حقل العملة يجب أن لا يكون فارغا")> _
    Public Property CURRENCY_DESCP() As tblCurrency
        Get
            Return fCURRENCY_DESCP
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("CURRENCY_DESCP", fCURRENCY_DESCP, value)
        End Set
    End Property

    Dim fINTERVAL_PERIOD As Integer
    <ImmediatePostData()> _
    <RuleRequiredField("ConsINTERVAL_PERIODRequired", DefaultContexts.Save, "حقل فترة السماح يجب أن لا يكون فارغا")> _
    Public Property INTERVAL_PERIOD() As Integer
        Get
            Return fINTERVAL_PERIOD
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("INTERVAL_PERIOD", fINTERVAL_PERIOD, value)
        End Set
    End Property

    Dim fUNIT As BIS_UNITS
    <ImmediatePostData()> _
    <RuleRequiredField("ConsUnitsRequired", DefaultContexts.Save, "حقل الوحدة يجب أن لا يكون فارغا")> _
    Public Property UNIT() As BIS_UNITS
        Get
            Return fUNIT
        End Get
        Set(ByVal value As BIS_UNITS)
            SetPropertyValue("UNIT", fUNIT, value)
        End Set
    End Property

    Private _sType As BIS_SERVICES_TYPES
    ''' <summary>
    ''' Two-way association with the service type's CONSUMPTION_TYPESS list, which the setter reads
    ''' to number this type.
    ''' </summary>
    <ImmediatePostData()> _
    <Association("CONSUMPTION_TYPESS-ServicesType")> _
    Public Property ServicesType() As BIS_SERVICES_TYPES
        Get
            Return _sType
        End Get
        Set(ByVal value As BIS_SERVICES_TYPES)
            SetPropertyValue("ServicesType", _sType, value)
            If Not IsNothing(ServicesType) Then
                ' Skipped while the object is being loaded or saved, so stored COUNTER_NO,
                ' currency and unit values are not overwritten by service type defaults.
                If Not IsLoading And Not IsSaving Then
                    ' With three consumption types listed on the service type, COUNTER_NO becomes
                    ' 3.
                    COUNTER_NO = ServicesType.CONSUMPTION_TYPESS.Count
                    If IsNothing(ServicesType.CURRENCYP) = False Then
                        CURRENCY_DESCP = ServicesType.CURRENCYP
                    Else
                        ' Clearing the field instead of keeping it stops a currency from a
                        ' previously chosen service type from staying on this one.
                        CURRENCY_DESCP = Nothing
                    End If


                    If IsNothing(ServicesType.UNITP) = False Then
                        UNIT = ServicesType.UNITP
                    Else
                        UNIT = Nothing
                    End If
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each of these read-only lists is the other end of its named association. It holds the
    ''' objects whose reference points back at this consumption type.
    ''' </summary>
    <ImmediatePostData()> _
    <Association("CONSUMPTION_SEGMENTSS-CONSUMPTION_TYPE")> _
    Public ReadOnly Property CONSUMPTION_SEGMENTSS() As XPCollection(Of BIS_CONSUMPTION_SEGMENTS)
        Get
            Return GetCollection(Of BIS_CONSUMPTION_SEGMENTS)("CONSUMPTION_SEGMENTSS")
        End Get
    End Property

    <ImmediatePostData()> _
    <Association("BILL_CONSTANTSS-CONSUMPTION_TYPES")> _
    Public ReadOnly Property BILL_CONSTANTSS() As XPCollection(Of BIS_BILL_CONSTANTS)
        Get
            Return GetCollection(Of BIS_BILL_CONSTANTS)("BILL_CONSTANTSS")
        End Get
    End Property

    <ImmediatePostData()> _
    <Association("BILL_CONSTANTS_HISTORY-CONSUMPTION_TYPES")> _
    Public ReadOnly Property BILL_CONSTANTS_HISTORY() As XPCollection(Of BIS_BILL_CONSTANTS_HISTORY)
        Get
            Return GetCollection(Of BIS_BILL_CONSTANTS_HISTORY)("BILL_CONSTANTS_HISTORY")
        End Get
    End Property

    <ImmediatePostData()> _
    <Association("BILL_SEGMENTS_HISTORY-CONSUMPTION_TYPES")> _
   Public ReadOnly Property BILL_SEGMENTS_HISTORY() As XPCollection(Of BIS_CONSUMPTION_SEGMENTS_HISTORY)
        Get
            Return GetCollection(Of BIS_CONSUMPTION_SEGMENTS_HISTORY)("BILL_SEGMENTS_HISTORY")
        End Get
    End Property

    ''' <summary>
    ''' CRDate and CRUser are set only in AfterConstruction. LUDate and LUUser below are also
    ''' rewritten in OnSaving.
    ''' </summary>
    Private _cRDate As Date
    <ImmediatePostData()> _
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    Private _lUDate As Date
    <ImmediatePostData()> _
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property
    ''' <summary>
    ''' The account and the prepayment number are plain stored values with no logic attached in this
    ''' class.
    ''' </summary>
    Private _tblAccount As tblAccount
    <ImmediatePostData()> _
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property


    Private _PrePaymentNo As String
    <ImmediatePostData()> _
    Public Property PrePaymentNo() As String
        Get
            Return _PrePaymentNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("PrePaymentNo", _PrePaymentNo, value)
        End Set
    End Property
End Class
