' Persistent XPO record with the same value, flag, service-account, account, fund, fund-source and
' activity fields as BIS_BILL_CONSTANTS. It adds a cycle reference, a cycle date and a project
' reference. Its properties are plain stored fields with no derivation: choosing SERVICE_ACCOUNT
' copies nothing, and the account lookup is not narrowed. A new record takes the next SerialNo of
' its own class in AfterConstruction, and OnSaving stamps the creating and last-updating user and
' time.
Imports RMIS
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module

<DefaultClassOptions()> Public Class BIS_BILL_CONSTANTS_HISTORY
    Inherits BaseObject

#Region "Identification"
    ''' <summary>
    ''' Numbered on its own: the MAX in AfterConstruction reads only this class's records, so this
    ''' SerialNo is independent of any BIS_BILL_CONSTANTS SerialNo.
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
    Private _fSERVICE_ACCOUNT As BIS_STP_SERVICE_ACCOUNTS
    ''' <summary>
    ''' There is no DataSourceProperty here, so the editor offers every service account. The setter
    ''' copies no name, constant or references, so each field below has to be set separately.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property SERVICE_ACCOUNT() As BIS_STP_SERVICE_ACCOUNTS
        Get
            Return _fSERVICE_ACCOUNT
        End Get
        Set(ByVal value As BIS_STP_SERVICE_ACCOUNTS)
            SetPropertyValue("SERVICE_ACCOUNT", _fSERVICE_ACCOUNT, value)
        End Set
    End Property
    Private fCYCLE_NO As BIS_CYCLES
    ''' <summary>
    ''' CYCLE_NO and CYCLE_DATE are separate stored values; nothing here keeps the date in step with
    ''' the referenced cycle.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property CYCLE_NO() As BIS_CYCLES
        Get
            Return fCYCLE_NO
        End Get
        Set(ByVal value As BIS_CYCLES)
            SetPropertyValue("CYCLE_NO", fCYCLE_NO, value)
        End Set
    End Property
    Private fCYCLE_DATE As Date
    <ImmediatePostData()> _
    Public Property CYCLE_DATE() As Date
        Get
            Return fCYCLE_DATE
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CYCLE_DATE", fCYCLE_DATE, value)
        End Set
    End Property
    Private _fVALUE As Double
    <ImmediatePostData()> _
    Public Property VALUE() As Double
        Get
            Return _fVALUE
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("VALUE", _fVALUE, value)
        End Set
    End Property
    ''' <summary>
    ''' Stored as given; unlike BIS_BILL_CONSTANTS, no account's DEFAULT_FLAG switches it on.
    ''' </summary>
    Private _fCALCULATE_IN_BILL As Boolean
    <ImmediatePostData()> _
    Public Property CALCULATE_IN_BILL() As Boolean
        Get
            Return _fCALCULATE_IN_BILL
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CALCULATE_IN_BILL", _fCALCULATE_IN_BILL, value)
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
    ''' <summary>
    ''' A project reference with no counterpart on BIS_BILL_CONSTANTS, so it cannot be filled from a
    ''' constant's fields.
    ''' </summary>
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

    Private fCONSUMPTION_TYPES As BIS_CONSUMPTION_TYPES
    ''' <summary>
    ''' The association name differs from the one on BIS_BILL_CONSTANTS, so BIS_CONSUMPTION_TYPES
    ''' needs a separate collection end with exactly the name
    ''' "BILL_CONSTANTS_HISTORY-CONSUMPTION_TYPES".
    ''' </summary>
    <ImmediatePostData(), Association("BILL_CONSTANTS_HISTORY-CONSUMPTION_TYPES")> _
    Public Property CONSUMPTION_TYPES() As BIS_CONSUMPTION_TYPES
        Get
            Return fCONSUMPTION_TYPES
        End Get
        Set(ByVal value As BIS_CONSUMPTION_TYPES)
            SetPropertyValue("CONSUMPTION_TYPES", fCONSUMPTION_TYPES, value)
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

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Same numbering rule as BIS_BILL_CONSTANTS, applied over this class: one plus the highest
        ' stored SerialNo, for example 12 when the highest is 11. It runs for new objects only,
        ' not on load.
        SerialNo = 1 + Session.Evaluate(GetType(BIS_BILL_CONSTANTS_HISTORY), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' Runs on every save; the creator and creation date are written only for a new object,
        ' the last-update fields each time.
        If Session.IsNewObject(Me) Then
            ' The user is loaded through this record's Session, so the reference lives in the same
            ' session as the record being saved.
            Me.CRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
            Me.CRDate = DateTime.Now
        End If
        Me.LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now
    End Sub
End Class
