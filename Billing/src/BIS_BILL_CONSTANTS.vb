' Persistent XPO record, shown in XAF through DefaultClassOptions, that links a consumption type
' to a service account. It stores a value, a constant, an in-bill flag and account, fund,
' fund-source and activity references. A new record numbers itself in AfterConstruction as one
' above the highest stored SerialNo. Choosing SERVICE_ACCOUNT copies the account's name, constant
' and references onto the record. The account lookup is narrowed to accounts whose service type
' matches the service type of CONSUMPTION_TYPES, and OnSaving stamps the creating and
' last-updating user and time.
Imports System.ComponentModel
Imports RMIS
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module

<DefaultClassOptions()> Public Class BIS_BILL_CONSTANTS
    Inherits BaseObject

#Region "Identification"
    ''' <summary>
    ''' Sequence number that AfterConstruction gives each new object; after that it is stored
    ''' exactly as set, and the setter does not check uniqueness.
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

    Dim _NativeName As String
    <ImmediatePostData()> _
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", _NativeName, value)
        End Set
    End Property
#End Region
    Private _fSERVICE_ACCOUNT As BIS_STP_SERVICE_ACCOUNTS
    ''' <summary>
    ''' The DataSourceProperty attribute makes the editor offer only the items of AvailableACCOUNTS,
    ''' so the choice follows the current CONSUMPTION_TYPES filter.
    ''' </summary>
    <ImmediatePostData(), DataSourceProperty("AvailableACCOUNTS")> _
    Public Property SERVICE_ACCOUNT() As BIS_STP_SERVICE_ACCOUNTS
        Get
            Return _fSERVICE_ACCOUNT
        End Get
        Set(ByVal value As BIS_STP_SERVICE_ACCOUNTS)
            SetPropertyValue("SERVICE_ACCOUNT", _fSERVICE_ACCOUNT, value)
            ' IsLoading is true while XPO fills the object from the database, so a record read
            ' back keeps its stored values instead of taking the account's current ones. Clearing
            ' the account to Nothing leaves every copied field as it was.
            If Not IsLoading AndAlso Not IsNothing(SERVICE_ACCOUNT) Then
                ' If the account's NativeName is empty or Nothing, nothing is copied at all, not
                ' even the references, and the record keeps whatever it held before.
                If Not String.IsNullOrEmpty(SERVICE_ACCOUNT.NativeName) Then
                    Me.NativeName = SERVICE_ACCOUNT.NativeName
                    Me.Constant = SERVICE_ACCOUNT.Constant

                    ' Each If/Else pair works as a plain copy: a missing reference on the account
                    ' clears the matching reference here instead of keeping an older value.
                    If Not IsNothing(SERVICE_ACCOUNT.tblAccount) Then
                        Me.tblAccount = SERVICE_ACCOUNT.tblAccount
                    Else
                        Me.tblAccount = Nothing
                    End If

                    If Not IsNothing(SERVICE_ACCOUNT.tblFund) Then
                        Me.tblFund = SERVICE_ACCOUNT.tblFund
                    Else
                        Me.tblFund = Nothing
                    End If
                    If Not IsNothing(SERVICE_ACCOUNT.tblFundSource) Then
                        Me.tblFundSource = SERVICE_ACCOUNT.tblFundSource
                    Else
                        Me.tblFundSource = Nothing
                    End If

                    If Not IsNothing(SERVICE_ACCOUNT.tblActivity) Then
                        Me.tblActivity = SERVICE_ACCOUNT.tblActivity
                    Else
                        Me.tblActivity = Nothing
                    End If
                    ' This only switches the flag on. Choosing an account whose DEFAULT_FLAG is
                    ' false leaves CALCULATE_IN_BILL as it was, for example still True from an
                    ' earlier default account.
                    If SERVICE_ACCOUNT.DEFAULT_FLAG Then
                        Me.CALCULATE_IN_BILL = True
                    End If


                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Lookup list behind SERVICE_ACCOUNT, created lazily on first read and then kept for the
    ''' object's lifetime in its session.
    ''' </summary>
    Private fAvailableACCOUNTS As XPCollection(Of BIS_STP_SERVICE_ACCOUNTS)
    <ImmediatePostData(), Browsable(False)> _
    Public ReadOnly Property AvailableACCOUNTS() As XPCollection(Of BIS_STP_SERVICE_ACCOUNTS)
        Get

            If (fAvailableACCOUNTS Is Nothing) Then
                ' The new collection has no criteria, so while no consumption type with a service
                ' type is set, the lookup lists every service account.
                fAvailableACCOUNTS = New XPCollection(Of BIS_STP_SERVICE_ACCOUNTS)(Session)
            End If
            ' The list is refreshed on every read, so a change to CONSUMPTION_TYPES shows up the
            ' next time the editor asks for it; the CONSUMPTION_TYPES setter itself does not
            ' trigger a refresh.
            RefreshAvailableACCOUNTS()
            Return fAvailableACCOUNTS
        End Get
    End Property
    ''' <summary>
    ''' Does nothing until AvailableACCOUNTS has been read once, or while CONSUMPTION_TYPES or its
    ''' ServicesType is not set.
    ''' </summary>
    Public Sub RefreshAvailableACCOUNTS()
        If fAvailableACCOUNTS Is Nothing OrElse Me.CONSUMPTION_TYPES Is Nothing OrElse Me.CONSUMPTION_TYPES.ServicesType Is Nothing Then
            Return
        End If
        ' Filters by the service type's SerialNo, not its key, and replaces any earlier criteria
        ' each time. For example, SerialNo 4 gives the criteria "ServicesType.SerialNo =4".
        fAvailableACCOUNTS.CriteriaString = "ServicesType.SerialNo =" & Me.CONSUMPTION_TYPES.ServicesType.SerialNo.ToString

    End Sub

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
    Private _fCONSUMPTION_TYPES As BIS_CONSUMPTION_TYPES
    ''' <summary>
    ''' XPO association, so the collection end on BIS_CONSUMPTION_TYPES must carry the same name,
    ''' "BILL_CONSTANTSS-CONSUMPTION_TYPES". The ServicesType of this reference drives the
    ''' AvailableACCOUNTS filter.
    ''' </summary>
    <ImmediatePostData(), Association("BILL_CONSTANTSS-CONSUMPTION_TYPES")> _
    Public Property CONSUMPTION_TYPES() As BIS_CONSUMPTION_TYPES
        Get
            Return _fCONSUMPTION_TYPES
        End Get
        Set(ByVal value As BIS_CONSUMPTION_TYPES)

            SetPropertyValue("CONSUMPTION_TYPES", _fCONSUMPTION_TYPES, value)

        End Set
    End Property
    ''' <summary>
    ''' Filled from the chosen service account together with NativeName, and can be edited freely
    ''' afterwards.
    ''' </summary>
    Private fConstant As Integer
    <ImmediatePostData()> _
    Public Property Constant() As Integer
        Get
            Return fConstant
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("Constant", fConstant, value)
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
        ' Evaluates MAX(SerialNo) over stored BIS_BILL_CONSTANTS with an empty And() criteria,
        ' meaning no filter, then adds one. For example, stored serials 1, 2 and 5 give the new
        ' object 6. AfterConstruction runs only when an object is first created, not when it is
        ' loaded.
        SerialNo = 1 + Session.Evaluate(GetType(BIS_BILL_CONSTANTS), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' Runs on every save; the creation fields are written only for a new object, the
        ' last-update fields each time.
        If Session.IsNewObject(Me) Then
            ' The user is fetched by key through this record's own Session, so the referenced user
            ' belongs to the same session as the record being saved.
            Me.CRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
            Me.CRDate = DateTime.Now
        End If
        Me.LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now

    End Sub
End Class
