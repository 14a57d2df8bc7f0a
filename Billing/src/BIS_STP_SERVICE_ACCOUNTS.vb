' Stores a service account that belongs to a service type and carries a fund, a fund source, an
' activity and an account. AfterConstruction numbers the new row and stamps both its creator and
' its updater, and OnSaving refreshes the update stamps before each commit. The ServicesType
' setter does the real work. When code or a user assigns a type, it numbers the account within
' that type and overwrites the account's four accounting links with the type's own.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Data.Filtering
Imports System.Linq
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

<DefaultClassOptions()> _
Public Class BIS_STP_SERVICE_ACCOUNTS
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Creation and last-update stamps are both set here; OnSaving refreshes LUUser and LUDate on
    ''' every save.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' Uses the same numbering as the other billing classes: the highest stored SerialNo of
        ' this class plus one, with no filter.
        Me.SerialNo = 1 + Session.Evaluate(GetType(BIS_STP_SERVICE_ACCOUNTS), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        CRDate = DateTime.Now

        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
    End Sub

    Dim _serialNo As Long
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property

    Dim _cRDate As DateTime
    <ImmediatePostData()> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Dim _cRUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Dim _lUDate As DateTime
    <ImmediatePostData()> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Dim _NativeName As String
    ''' <summary>
    ''' Validation in the Save context blocks a commit while NativeName is null or empty, and the
    ''' rule's text is the message shown to the user.
    ''' </summary>
    <ImmediatePostData(), _
    RuleRequiredField("ServicesAccountNativeName", DefaultContexts.Save, "حقل الإسم يجب أن لا يكون فارغاً")> _
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NativeName", _NativeName, value)
        End Set
    End Property

    Dim _lUUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property

    Dim _tblFund As FundAccountingSys.Module.tblFund
    <ImmediatePostData()> _
    Public Property tblFund() As FundAccountingSys.Module.tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblFund)
            SetPropertyValue(Of FundAccountingSys.Module.tblFund)("tblFund", _tblFund, value)
        End Set
    End Property

    Dim _tblFundSource As FundAccountingSys.Module.tblFundSource
    <ImmediatePostData()> _
    Public Property tblFundSource() As FundAccountingSys.Module.tblFundSource
        Get
            Return _tblFundSource
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblFundSource)
            SetPropertyValue(Of FundAccountingSys.Module.tblFundSource)("tblFundSource", _tblFundSource, value)
        End Set
    End Property

    Dim _tblActivity As FundAccountingSys.Module.tblActivity
    <ImmediatePostData()> _
    Public Property tblActivity() As FundAccountingSys.Module.tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblActivity)
            SetPropertyValue(Of FundAccountingSys.Module.tblActivity)("tblActivity", _tblActivity, value)
        End Set
    End Property
    Dim fCOUNTER_NO As Int32

    <ImmediatePostData()> _
    Public Property COUNTER_NO() As Int32
        Get
            Return fCOUNTER_NO
        End Get
        Set(ByVal value As Int32)
            SetPropertyValue("COUNTER_NO", fCOUNTER_NO, value)
        End Set
    End Property

    Dim _sType As BIS_SERVICES_TYPES
    ''' <summary>
    ''' Reference end of the association paired with BIS_SERVICES_TYPES.STP_SERVICE_ACCOUNTSS, which
    ''' is the collection whose Count the setter reads.
    ''' </summary>
    <ImmediatePostData(), Association("STP_SERVICE_ACCOUNTSS-ServicesType")> _
    Public Property ServicesType() As BIS_SERVICES_TYPES
        Get
            Return _sType
        End Get
        Set(ByVal sTypes As BIS_SERVICES_TYPES)
            ' The value is stored before the checks below so that the ServicesType getter returns
            ' the new type when they run.
            SetPropertyValue(Of BIS_SERVICES_TYPES)("ServicesType", _sType, sTypes)

            ' Assigning Nothing stops here and leaves COUNTER_NO and the four accounting links as
            ' they were.
            If Not IsNothing(ServicesType) Then
                ' Skipped while XPO loads or saves, so the stored COUNTER_NO and links of an
                ' existing row are not overwritten with the type's current values each time the
                ' row is read.
                If Not IsLoading And Not IsSaving Then
                    ' Numbers the account by the size of the type's collection at this moment: if
                    ' the collection holds 5 accounts when it is read, COUNTER_NO becomes 5.
                    ' Moving the row to another type renumbers it against that type.
                    COUNTER_NO = ServicesType.STP_SERVICE_ACCOUNTSS.Count
                    ' Each of the four links is copied as it stands, Nothing included, so moving
                    ' to a type that lacks a link clears it on the account and replaces any value
                    ' set earlier.
                    If Not IsNothing(ServicesType.tblAccount) Then
                        tblAccount = ServicesType.tblAccount
                    Else
                        tblAccount = Nothing
                    End If
                    If Not IsNothing(ServicesType.tblFund) Then
                        tblFund = ServicesType.tblFund
                    Else
                        tblFund = Nothing
                    End If
                    If Not IsNothing(ServicesType.tblFundSource) Then
                        tblFundSource = ServicesType.tblFundSource
                    Else
                        tblFundSource = Nothing
                    End If

                    If Not IsNothing(ServicesType.tblActivity) Then
                        tblActivity = ServicesType.tblActivity
                    Else
                        tblActivity = Nothing
                    End If
                End If
            End If
        End Set
    End Property

    Dim fDEFAULT_FLAG As Boolean
    <ImmediatePostData()> _
    Public Property DEFAULT_FLAG() As Boolean
        Get
            Return fDEFAULT_FLAG
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("DEFAULT_FLAG", fDEFAULT_FLAG, value)
        End Set
    End Property

    Dim _fConstant As Integer
    <ImmediatePostData()> _
    Public Property Constant() As Integer
        Get
            Return _fConstant
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("Constant", _fConstant, value)
        End Set
    End Property

    ''' <summary>
    ''' Usually filled from the service type by the ServicesType setter; it can be changed
    ''' afterwards without affecting the type.
    ''' </summary>
    Dim _tblAccount As FundAccountingSys.Module.tblAccount
    <ImmediatePostData()> _
    Public Property tblAccount() As FundAccountingSys.Module.tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue(Of FundAccountingSys.Module.tblAccount)("tblAccount", _tblAccount, value)
        End Set
    End Property

End Class
