' Persistent XPO line belonging to a BIS_BILL_HEADER. It holds two amounts, a chosen bill
' constant, account, fund, fund-source, project and activity references, a cycle, a status and a
' native name. The bill-constant lookup is narrowed to constants whose consumption type is the
' header's and whose consumption type's service type is the header's service type, and this filter
' is rebuilt each time the list is read. CURRENCY and SERVICE_TYPE read through the linked header
' and fall back to their own stored fields otherwise. OnSaving stamps the creating and
' last-updating user and time.
Imports System.ComponentModel
Imports RMIS
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module

<DefaultClassOptions()> Public Class BIS_BILL_DETAIL
    Inherits BaseObject

#Region "Identification"
    ''' <summary>
    ''' AfterConstruction does not number this class, unlike the other billing records, so SerialNo
    ''' stays 0 unless it is set from outside.
    ''' </summary>
    Private _serialNo As Long
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
#End Region
    Private fBIS_BILL_HEADER As BIS_BILL_HEADER
    ''' <summary>
    ''' XPO association, so the header's collection end must carry the same name,
    ''' "BIS_BILL_DETAILS_HISTORYS-BIS_BILL_HEADER". The header's CONSUMPTION_TYPE and SERVICE_TYPE
    ''' drive the constant lookup, and its SERVICE_TYPE also feeds CURRENCY and SERVICE_TYPE here.
    ''' </summary>
    <Association("BIS_BILL_DETAILS_HISTORYS-BIS_BILL_HEADER"), ImmediatePostData()> _
    Public Property BIS_BILL_HEADER() As BIS_BILL_HEADER
        Get
            Return Me.fBIS_BILL_HEADER
        End Get
        Set(ByVal value As BIS_BILL_HEADER)
            SetPropertyValue("BIS_BILL_HEADER", fBIS_BILL_HEADER, value)
        End Set
    End Property
    Private _fBILL_CONSTANT As BIS_BILL_CONSTANTS
    ''' <summary>
    ''' The editor offers only items from AvailableACCOUNTS. Choosing a constant copies nothing onto
    ''' the line; AMOUNT, NATIVE_NAME and the account references stay separate fields.
    ''' </summary>
    <ImmediatePostData(), DataSourceProperty("AvailableACCOUNTS")> _
    Public Property BILL_CONSTANT() As BIS_BILL_CONSTANTS
        Get
            Return _fBILL_CONSTANT
        End Get
        Set(ByVal value As BIS_BILL_CONSTANTS)
            SetPropertyValue("BILL_CONSTANT", _fBILL_CONSTANT, value)
        End Set
    End Property
    ''' <summary>
    ''' Lookup list behind BILL_CONSTANT, created lazily with no criteria. Until a header with both
    ''' types is linked, it lists every BIS_BILL_CONSTANTS record.
    ''' </summary>
    Private fAvailableACCOUNTS As XPCollection(Of BIS_BILL_CONSTANTS)
    <ImmediatePostData(), Browsable(False)> _
    Public ReadOnly Property AvailableACCOUNTS() As XPCollection(Of BIS_BILL_CONSTANTS)
        Get

            If (fAvailableACCOUNTS Is Nothing) Then
                fAvailableACCOUNTS = New XPCollection(Of BIS_BILL_CONSTANTS)(Session)
            End If
            ' Because the list is refreshed on every read, a change of header, or of the header's
            ' consumption or service type, appears the next time the editor reads the list.
            RefreshAvailableACCOUNTS()
            Return fAvailableACCOUNTS
        End Get
    End Property
    ''' <summary>
    ''' Does nothing until AvailableACCOUNTS has been read once. Needs BIS_BILL_HEADER, its
    ''' CONSUMPTION_TYPE and its SERVICE_TYPE to be set; if any is missing, the criteria are left as they are.
    ''' </summary>
    Public Sub RefreshAvailableACCOUNTS()
        If fAvailableACCOUNTS Is Nothing Then
            Return
        End If
        If IsNothing(Me.BIS_BILL_HEADER) OrElse IsNothing(Me.BIS_BILL_HEADER.CONSUMPTION_TYPE) OrElse IsNothing(Me.BIS_BILL_HEADER.SERVICE_TYPE) Then
            Return
        End If
        ' Compares the reference properties with quoted Oid strings. For example, header
        ' consumption type Oid A and service type Oid B give "CONSUMPTION_TYPES = 'A' and
        ' CONSUMPTION_TYPES.ServicesType  ='B'". The service-type test goes through the constant's
        ' consumption type, because the constant has no service type of its own.
        fAvailableACCOUNTS.CriteriaString = "CONSUMPTION_TYPES = '" + Me.BIS_BILL_HEADER.CONSUMPTION_TYPE.Oid.ToString + "' and CONSUMPTION_TYPES.ServicesType  ='" + Me.BIS_BILL_HEADER.SERVICE_TYPE.Oid.ToString + "'"
    End Sub


    ''' <summary>
    ''' Stored as set; nothing in this class derives TOTAL_AMOUNT from AMOUNT or
    ''' MAGNIFICATION_FACTOR.
    ''' </summary>
    Dim fTOTAL_AMOUNT As Double
    <ImmediatePostData()> _
    Public Property TOTAL_AMOUNT() As Double
        Get
            Return Me.fTOTAL_AMOUNT
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("TOTAL_AMOUNT", fTOTAL_AMOUNT, value)
        End Set
    End Property
    Dim fAMOUNT As Double
    <ImmediatePostData()> _
    Public Property AMOUNT() As Double
        Get
            Return Me.fAMOUNT
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("AMOUNT", fAMOUNT, value)
        End Set
    End Property
    Dim _tblAccount As tblAccount
    <ImmediatePostData()> _
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property
    Dim _tblFund As tblFund
    <ImmediatePostData()> _
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("tblFund", _tblFund, value)
        End Set
    End Property

    Dim _tblFundSource As tblFundSource
    <ImmediatePostData()> _
    Public Property tblFundSource() As tblFundSource
        Get
            Return _tblFundSource
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue("tblFundSource", _tblFundSource, value)
        End Set
    End Property
    Dim _tblProject As tblProject
    <ImmediatePostData()> _
    Public Property tblProject() As tblProject
        Get
            Return _tblProject
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue("tblProject", _tblProject, value)
        End Set
    End Property
    Dim _tblActivity As tblActivity
    <ImmediatePostData()> _
    Public Property tblActivity() As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue("tblActivity", _tblActivity, value)
        End Set
    End Property
    Dim fCURRENCY As tblCurrency
    <ImmediatePostData()> _
    Public Property CURRENCY() As tblCurrency
        Get
            ' While a header is linked, the value comes from the header's service type and the
            ' stored field is ignored. A value set here is returned only while no header is
            ' linked. A header without a SERVICE_TYPE is treated as no header.
            If Not IsNothing(Me.BIS_BILL_HEADER) AndAlso Not IsNothing(Me.BIS_BILL_HEADER.SERVICE_TYPE) Then
                Return Me.BIS_BILL_HEADER.SERVICE_TYPE.CURRENCYP
            Else
                Return Me.fCURRENCY
            End If
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("CURRENCY", fCURRENCY, value)
        End Set
    End Property
    Dim fSERVICE_TYPE As BIS_SERVICES_TYPES
    <ImmediatePostData()> _
    Public Property SERVICE_TYPE() As BIS_SERVICES_TYPES
        Get
            ' Unlike CURRENCY, any linked header wins here even when its SERVICE_TYPE is Nothing,
            ' so the getter then returns Nothing although fSERVICE_TYPE may hold a value.
            If Not IsNothing(Me.BIS_BILL_HEADER) Then
                Return Me.BIS_BILL_HEADER.SERVICE_TYPE
            Else
                Return Me.fSERVICE_TYPE
            End If
        End Get
        Set(ByVal value As BIS_SERVICES_TYPES)
            ' The value is stored, but while a header is linked the getter keeps returning the
            ' header's service type, so an edit made here only becomes visible once the header is
            ' cleared.
            SetPropertyValue("SERVICE_TYPE", fSERVICE_TYPE, value)
        End Set
    End Property
    Dim fMAGNIFICATION_FACTOR As Integer
    <ImmediatePostData()> _
    Public Property MAGNIFICATION_FACTOR() As Integer
        Get
            Return Me.fMAGNIFICATION_FACTOR
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("MAGNIFICATION_FACTOR", fMAGNIFICATION_FACTOR, value)
        End Set
    End Property
    Dim fDETAIL_SERIAL As Long
    <ImmediatePostData()> _
    Public Property DETAIL_SERIAL() As Long
        Get
            Return Me.fDETAIL_SERIAL
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("DETAIL_SERIAL", fDETAIL_SERIAL, value)
        End Set
    End Property
    Dim fNATIVE_NAME As String
    <ImmediatePostData()> _
    Public Property NATIVE_NAME() As String
        Get
            Return Me.fNATIVE_NAME
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NATIVE_NAME", fNATIVE_NAME, value)
        End Set
    End Property
#Region "Audit Data"
    Dim _cRDate As Date
    <ImmediatePostData()> _
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Dim _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()> _
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Dim _lUDate As Date
    <ImmediatePostData()> _
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Dim _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()> _
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property
#End Region
    Dim _fCYCLENO As BIS_CYCLES
    ''' <summary>
    ''' Set directly on the line; unlike CURRENCY and SERVICE_TYPE, the getter never reads it
    ''' through the header.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property CYCLENO() As BIS_CYCLES
        Get
            Return _fCYCLENO
        End Get
        Set(ByVal value As BIS_CYCLES)
            SetPropertyValue("CYCLENO", _fCYCLENO, value)
        End Set
    End Property
    Dim fBILL_STATUS As BSTATUS
    <ImmediatePostData()> _
    Public Property BILL_STATUS() As BSTATUS
        Get
            Return fBILL_STATUS
        End Get
        Set(ByVal value As BSTATUS)
            SetPropertyValue("BILL_STATUS", fBILL_STATUS, value)
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Only calls the base constructor logic: no defaults, no SerialNo and no values from a header
    ''' are applied when a line is created.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()


        ' Runs on every save; the creator and creation date are set on the first save only, the
        ' last-update fields each time.
        If Session.IsNewObject(Me) Then
            ' The user is loaded through this line's Session, so the reference lives in the same
            ' session as the line being saved.
            Me.CRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
            Me.CRDate = DateTime.Now
        End If
        Me.LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now
    End Sub
End Class
