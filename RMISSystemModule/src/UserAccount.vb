' A persistent XPO object links a security user to a major account and to a sub-account limited to
' that major account. It also holds a fund, an RMIS_Settings record and creation and last-update
' audit fields. A new object takes SerialNo as the table's highest plus one, and is stamped with
' the current user and time; every save stamps the updater again. Setting MajorAccount changes the
' criteria of a collection built on first read that feeds SubAccount's lookup. Setting
' RMIS_Settings renumbers SerialNo within that record's other UserAccounts, and both setter side
' effects are skipped while loading or saving.
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Editors
Imports Microsoft.VisualBasic
Imports System
Imports DevExpress.Utils
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.DC
Imports System.Linq
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Xpo.DB
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Data.Filtering.Helpers
Imports FundAccountingSys.Module

<DefaultClassOptions()>
Public Class UserAccount
    Inherits BaseObject

    Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '    It is now OK to place your initialization code here.
        ' End If
        ' Or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub

    ''' <summary>
    ''' Runs only for newly created objects, not loaded ones: SerialNo becomes the highest SerialNo
    ''' over all UserAccount rows plus one (a highest of 7 gives 8).
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        SerialNo = Session.Evaluate(GetType(UserAccount), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
        ' The audit fields are written directly, not through their properties, so no change
        ' notifications are raised for them here.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    ''' <summary>
    ''' Each save, including the first, stamps the last-update user and time again; the creation
    ''' fields are never touched after construction.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    Dim _rMIS_Settings As RMIS_Settings
    Dim _userName As SecuritySystemUser
    Dim _MajorAccount As tblAccount
    Dim _SubAccount As BasicDefinitionObject
    Dim _fundAccount As tblFund
    Dim _lUUser As SecuritySystemUser
    Dim _lUDate As DateTime
    Dim _cRUser As SecuritySystemUser
    Dim _cRDate As DateTime
    Dim _serialNo As Long
    Dim _PrePaymentNo As String

    ''' <summary>
    ''' ImmediatePostData posts an editor's value to the object as soon as it changes, so dependent
    ''' values such as the sub-account list update at once.
    ''' </summary>
    <ImmediatePostData(True)> Public Property SerialNo As Long
        Get
            Return _serialNo
        End Get
        Set(value As Long)
            ' SetPropertyValue stores the value and raises the change notification that marks the
            ' object modified.
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    <ImmediatePostData(True)> Public Property PrePaymentNo As String
        Get
            Return _PrePaymentNo
        End Get
        Set(value As String)
            SetPropertyValue("PrePaymentNo", _PrePaymentNo, value)
        End Set
    End Property

    <ImmediatePostData(True)> Public Property UserName As SecuritySystemUser
        Get
            Return _userName
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue("UserName", _userName, value)
        End Set
    End Property

    <ImmediatePostData(True)> Public Property MajorAccount As tblAccount
        Get
            Return _MajorAccount
        End Get
        Set(value As tblAccount)
            SetPropertyValue("MajorAccount", _MajorAccount, value)
            ' While loading or saving, the setter only stores the value; the sub-account filter is
            ' refreshed only for edits.
            If IsLoading Or IsSaving Then Exit Property
            RefreshAvailableSubACCOUNTS()
        End Set
    End Property

    ''' <summary>
    ''' DataSourceProperty makes the lookup offer AvailableSubACCOUNTS, so the choices follow
    ''' MajorAccount.
    ''' </summary>
    <ImmediatePostData(True), DataSourceProperty("AvailableSubACCOUNTS")> Public Property SubAccount As BasicDefinitionObject
        Get
            Return _SubAccount
        End Get
        Set(value As BasicDefinitionObject)
            SetPropertyValue("SubAccount", _SubAccount, value)
        End Set
    End Property

    ''' <summary>
    ''' Built on the first read of AvailableSubACCOUNTS; until then RefreshAvailableSubACCOUNTS
    ''' returns without doing anything.
    ''' </summary>
    Dim fAvailableSubACCOUNTS As XPCollection(Of BasicDefinitionObject)

    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property AvailableSubACCOUNTS As XPCollection(Of BasicDefinitionObject)
        Get
            ' Each read applies the criteria again, so the list matches MajorAccount even when it
            ' was set during loading, when the setter skips the refresh.
            If fAvailableSubACCOUNTS Is Nothing Then fAvailableSubACCOUNTS = New XPCollection(Of BasicDefinitionObject)(Session)
            RefreshAvailableSubACCOUNTS()
            Return fAvailableSubACCOUNTS
        End Get
    End Property
    Public Sub RefreshAvailableSubACCOUNTS()
        If fAvailableSubACCOUNTS Is Nothing Then Exit Sub
        If MajorAccount Is Nothing Then
            ' With no major account, the lookup shows only sub-accounts whose tblAccount is empty.
            fAvailableSubACCOUNTS.CriteriaString = "tblAccount Is Null"
            Exit Sub
        End If
        ' Filters by the major account's key, written into the criteria as its Oid in string form.
        fAvailableSubACCOUNTS.CriteriaString = "tblAccount ='" + MajorAccount.Oid.ToString() + "'"
    End Sub

    <ImmediatePostData(True)> Public Property FundAccount As tblFund
        Get
            Return _fundAccount
        End Get
        Set(value As tblFund)
            SetPropertyValue("FundAccount", _fundAccount, value)
        End Set
    End Property

    <ImmediatePostData(True)> Public Property CRDate As DateTime
        Get
            Return _cRDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    <ImmediatePostData(True)> Public Property CRUser As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    <ImmediatePostData(True)> Public Property LUDate As DateTime
        Get
            Return _lUDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    <ImmediatePostData(True)> Public Property LUUser As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property

    ''' <summary>
    ''' Pairs with the UserAccounts collection of RMIS_Settings, which the setter walks to find the
    ''' highest number.
    ''' </summary>
    <ImmediatePostData(True), Association("UserAccounts-RMIS_Settings")> Public Property RMIS_Settings As RMIS_Settings
        Get
            Return _rMIS_Settings
        End Get
        Set(value As RMIS_Settings)
            SetPropertyValue("RMIS_Settings", _rMIS_Settings, value)
            ' Loading and saving skip the renumbering, so the stored SerialNo is kept.
            If IsLoading Or IsSaving Then Exit Property
            ' Picking a settings record replaces the number set in AfterConstruction with the
            ' highest SerialNo among the record's other UserAccounts plus one; a highest of 3 gives 4.
            If Not IsNothing(Me.RMIS_Settings) Then
                ' Starting at 0 means a settings record with no other accounts gives SerialNo 1.
                Dim maxNo As Long = 0
                For Each ua As UserAccount In Me.RMIS_Settings.UserAccounts
                    ' Skipping Me keeps this object's own number out of the maximum even when the
                    ' association has already added it to the collection.
                    If ua IsNot Me AndAlso ua.SerialNo > maxNo Then maxNo = ua.SerialNo
                Next
                ' Clearing RMIS_Settings to Nothing leaves SerialNo unchanged.
                SerialNo = maxNo + 1
            End If
        End Set
    End Property

End Class
