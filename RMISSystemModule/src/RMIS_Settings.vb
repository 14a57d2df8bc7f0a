' Stores application-wide settings: company name and type, the text values DateSource, UserName
' and Password, a prepayment choice, the revenue records used for electricity and for water, and a
' linked set of user accounts. The class does not override AfterConstruction, so a new record
' starts with its field defaults, including the CompanyType member given to fCompany_Type. Each
' save stamps only the last-update user and time.
Imports System
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp
Imports System.Windows.Forms


<DefaultClassOptions()> _
Public Class RMIS_Settings
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Runs before every commit, so LUUser and LUDate always reflect the latest save. The creation
    ''' pair is not touched here.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = Date.Now

    End Sub
#Region "Members"
    <ImmediatePostData()> _
    Public Property CompanyName() As String
        Get
            Return fCompanyName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CompanyName", fCompanyName, value)
        End Set
    End Property
    Dim fCompanyName As String

    <ImmediatePostData()> _
    Public Property DateSource() As String
        Get
            Return fDateSource
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DateSource", fDateSource, value)
        End Set
    End Property
    Dim fDateSource As String

    <ImmediatePostData()> _
    Public Property UserName() As String
        Get
            Return fUserName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("UserName", fUserName, value)
        End Set
    End Property
    Dim fUserName As String

    <ImmediatePostData()> _
    Public Property Password() As String
        Get
            Return fPassword
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Password", fPassword, value)
        End Set
    End Property
    Dim fPassword As String

    <ImmediatePostData()> _
    Public Property Company_Type() As CompanyType
        Get
            Return fCompany_Type
        End Get
        Set(ByVal value As CompanyType)
            SetPropertyValue("Company_Type", fCompany_Type, value)
        End Set
    End Property
    ''' <summary>
    ''' The field initializer supplies the default company type for every new settings record,
    ''' because no constructor code overrides it.
    ''' </summary>
    Dim fCompany_Type As CompanyType = CompanyType.مستشفى

    <ImmediatePostData()> _
    Public Property PrePaymentCompany() As PrePayment
        Get
            Return fPrePaymentCompany
        End Get
        Set(ByVal value As PrePayment)
            SetPropertyValue("PrePaymentCompany", fPrePaymentCompany, value)
        End Set
    End Property
    Dim fPrePaymentCompany As PrePayment

    ''' <summary>
    ''' Holds a reference to a tblRMISRevenue record. WaterRevenue below works the same way, and no
    ''' filter limits which revenue can be picked.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property ElectricityRevenue() As tblRMISRevenue
        Get
            Return fElectricityRevenue
        End Get
        Set(ByVal value As tblRMISRevenue)
            SetPropertyValue("ElectricityRevenue", fElectricityRevenue, value)
        End Set
    End Property
    Dim fElectricityRevenue As tblRMISRevenue

    <ImmediatePostData()> _
    Public Property WaterRevenue() As tblRMISRevenue
        Get
            Return fWaterRevenue
        End Get
        Set(ByVal value As tblRMISRevenue)
            SetPropertyValue("WaterRevenue", fWaterRevenue, value)
        End Set
    End Property
    Dim fWaterRevenue As tblRMISRevenue

    ''' <summary>
    ''' A one-to-many association with UserAccount. The name must match the association attribute on
    ''' the UserAccount side for XPO to pair the two ends.
    ''' </summary>
    <Association("UserAccounts-RMIS_Settings"), ImmediatePostData()> _
    Public ReadOnly Property UserAccounts() As XPCollection(Of UserAccount)
        Get
            Return GetCollection(Of UserAccount)("UserAccounts")
        End Get
    End Property

    ''' <summary>
    ''' Created on first read with no criteria set, so it loads every tblRMISRevenue record visible
    ''' to this session.
    ''' </summary>
    <ImmediatePostData()> _
    Public ReadOnly Property AvailableACCOUNTS() As XPCollection(Of tblRMISRevenue)
        Get
            If fAvailableACCOUNTS Is Nothing Then
                fAvailableACCOUNTS = New XPCollection(Of tblRMISRevenue)(Session)
            End If
            Return fAvailableACCOUNTS
        End Get
    End Property
    Private fAvailableACCOUNTS As XPCollection(Of tblRMISRevenue)

    ''' <summary>
    ''' This class does not fill CRUser or CRDate itself. They keep whatever value was last assigned
    ''' to them.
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


#End Region

End Class
