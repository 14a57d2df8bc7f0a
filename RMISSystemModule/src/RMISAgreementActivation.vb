' Persistent record that an agreement was activated, holding the agreement, remarks, creator,
' creation time, a serial number and a save marker. A new object stamps the current security user
' and time and takes the stored maximum serial plus one. OnSaving takes that maximum plus one
' again on every save and sets SaveVal to 1.
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Xpo
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()> _
Public Class RMISAgreementActivation
    Inherits BaseObject
    Private _serialNo As Long
    Private _AgreementNo As RMIS_AGREEMENTS
    Private _cRDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _SaveVal As Long
    Private _Remarks As String
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Fields are set directly rather than through the properties, so construction raises no
        ' change notifications.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = System.DateTime.Now
        ' Only saved rows count, and the empty And() applies no filter. If the highest stored
        ' SerialNo is 41, a new object shows 42, and two unsaved objects would both show 42.
        SerialNo = CLng(Session.Evaluate(GetType(RMISAgreementActivation), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1)
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Unlike the cancellation note, this has no new-object check, so re-saving an existing
        ' record also moves it to the current maximum plus one.
        SerialNo = CLng(Session.Evaluate(GetType(RMISAgreementActivation), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1)
        SaveVal = 1
    End Sub
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property AgreementNo() As RMIS_AGREEMENTS
        Get
            Return _AgreementNo
        End Get
        Set(ByVal value As RMIS_AGREEMENTS)
            SetPropertyValue("AgreementNo", _AgreementNo, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property SaveVal() As Long
        Get
            Return _SaveVal
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SaveVal", _SaveVal, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Remarks", _Remarks, value)
        End Set
    End Property
End Class
