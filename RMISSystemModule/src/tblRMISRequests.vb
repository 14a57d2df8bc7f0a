' Persistent XPO record of a request for a customer, with its number, request and sending dates,
' total amount, status, type and remarks, plus linked detail rows through the RMISDBDetails
' association. A new request gets the current user and time as creator and updater, a SerialNo one
' above the highest stored, today's request date, and a default status and type. OnSaving
' refreshes only the last-update user and time. RequestNo, SendingDate and SaveVal are not set by
' this class, so they hold whatever callers assign.
Option Explicit On
Option Infer On

Imports DevExpress.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering

Imports FundAccountingSys.Module


<DefaultClassOptions()>
Public Class tblRMISRequests
    Inherits BaseObject ' For more common features, inherit from XPObject Or CustomObject. 
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' The stamps are written to the backing fields, bypassing SetPropertyValue, while the
        ' assignments after them go through their properties and raise change notifications.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
        ' For example, with stored SerialNo values up to 12, the new request becomes 13.
        SerialNo = Session.Evaluate(GetType(tblRMISRequests), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
        RequestDate = Date.Now
        ' Initial status and type of every new request; both are fixed enum values chosen here,
        ' not read from configuration.
        Request_Status = RequestStatus.غير_مرسلة
        RequestType = RMISSystem.Module.RequestType.تأمين_صحي

    End Sub
    ''' <summary>
    ''' Runs before each save, so LUUser and LUDate track the latest save while CRUser and CRDate
    ''' keep their construction values.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = Date.Now
    End Sub
    Private fSerialNo As Int64
    <ImmediatePostData()> Public Property SerialNo As Int64
        Get
            Return fSerialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue(Of Long)("SerialNo", fSerialNo, value)
        End Set
    End Property
    ''' <summary>
    ''' RequestNo is separate from SerialNo and starts at 0, because no code here assigns it.
    ''' </summary>
    Private fRequestNo As Int64
    <ImmediatePostData()> Public Property RequestNo As Int64
        Get
            Return fRequestNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue(Of Long)("RequestNo", fRequestNo, value)
        End Set
    End Property


    Private fRequestDate As Date
    <ImmediatePostData()> Public Property RequestDate() As Date
        Get
            Return fRequestDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("RequestDate", fRequestDate, value)
        End Set
    End Property
    ''' <summary>
    ''' SendingDate has no default, so until it is set it holds Date.MinValue, the default of the
    ''' Date type.
    ''' </summary>
    Private fSendingDate As Date
    <ImmediatePostData()> Public Property SendingDate() As Date
        Get
            Return fSendingDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("SendingDate", fSendingDate, value)
        End Set
    End Property
    Private _Remarks As String
    <ImmediatePostData()> Public Property Remarks As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Remarks", _Remarks, value)
        End Set
    End Property
    ''' <summary>
    ''' Plain reference without an Association attribute, so this property gives tblRMISCustomer no
    ''' matching collection of requests.
    ''' </summary>
    Private fCustomer As tblRMISCustomer
    <ImmediatePostData()> Public Property Customer As tblRMISCustomer
        Get
            Return fCustomer
        End Get
        Set(ByVal value As tblRMISCustomer)
            SetPropertyValue(Of tblRMISCustomer)("Customer", fCustomer, value)
        End Set
    End Property
    ''' <summary>
    ''' Decimal here, unlike the Double TotalAmount on the debit note header, so amounts are kept
    ''' without binary rounding.
    ''' </summary>
    Private fTotalAmount As Decimal
    <ImmediatePostData()> Public Property TotalAmount As Decimal
        Get
            Return fTotalAmount
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("TotalAmount", fTotalAmount, value)
        End Set
    End Property
    Private fRequest_Status As RequestStatus
    <ImmediatePostData()> Public Property Request_Status As RequestStatus
        Get
            Return fRequest_Status
        End Get
        Set(ByVal value As RequestStatus)
            SetPropertyValue(Of RequestStatus)("Request_Status", fRequest_Status, value)
        End Set
    End Property
    Private fSaveVal As Int64
    <ImmediatePostData()> Public Property SaveVal As Int64
        Get
            Return fSaveVal
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("SaveVal", fSaveVal, value)
        End Set
    End Property
    Private _cRDate As Date
    <ImmediatePostData()> Public Property CRDate As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRUser As SecuritySystemUser
    <ImmediatePostData()> Public Property CRUser As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As Date
    <ImmediatePostData()> Public Property LUDate As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As SecuritySystemUser
    <ImmediatePostData()> Public Property LUUser As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property
    ''' <summary>
    ''' Detail rows linked through the association named RMISDBDetails-tblRMISRequests; RMISDBDetail
    ''' must declare the matching end with the same name. Unlike the other properties, this one
    ''' lacks ImmediatePostData.
    ''' </summary>
    <Association("RMISDBDetails-tblRMISRequests")>
    Public ReadOnly Property RMISDBDetails As XPCollection(Of RMISDBDetail)
        Get
            Return GetCollection(Of RMISDBDetail)("RMISDBDetails")
        End Get
    End Property
    Private _RequestType As RequestType
    <ImmediatePostData()> Public Property RequestType As RequestType
        Get
            Return _RequestType
        End Get
        Set(ByVal value As RequestType)
            SetPropertyValue(Of RequestType)("RequestType", _RequestType, value)
        End Set
    End Property


End Class
