' Records one status transition of an expenses voucher header: the previous and new status
' configuration, the acting user and the transaction date. Each record is linked to its header
' through the BSExpensesVocuherDocStatuses association. AfterConstruction stamps the creating user
' and time once for a new object, and OnSaving restamps the last-update user and time on every
' save. The header's AuditDate, PostingDate and CreatingDate getters find these records by
' NewStatus.StatusNativeName and read DateTransaction and User from the first match, so those
' three members must be filled for the header to report them.
Imports System
Imports System.Linq
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.Module
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
<DefaultClassOptions()> _
Public Class BSExpensesVocuherDocStatus
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false.
    End Sub
    ''' <summary>
    ''' Runs before each save of a new or changed record. The stamps are written to the private
    ''' fields rather than through the properties, so no property change notification is raised for
    ''' them.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
    End Sub
    ''' <summary>
    ''' Runs only for newly created objects, not when loading from storage, so CRUser and CRDate
    ''' keep their creation values unless they are set through their properties.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _CRDate = Date.Now
    End Sub
    Private _bSExpensesVocuherH As BSExpensesVocuherH
    Private _user As SecuritySystemUser
    ''' <summary>
    ''' NewStatus is the reference the header matches on StatusNativeName when it looks up audit,
    ''' posting and creation records.
    ''' </summary>
    Private _newStatus As BSConfExpensesVocuher
    Private _prevStatus As BSConfExpensesVocuher
    Private _lUUser As SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As SecuritySystemUser

    Private _cRDate As Date
    Public Property PrevStatus() As BSConfExpensesVocuher
        Get
            Return _prevStatus
        End Get
        Set(ByVal value As BSConfExpensesVocuher)
            SetPropertyValue(Of BSConfExpensesVocuher)("PrevStatus", _prevStatus, value)
        End Set
    End Property
    Public Property NewStatus() As BSConfExpensesVocuher
        Get
            Return _newStatus


        End Get
        Set(ByVal value As BSConfExpensesVocuher)
            SetPropertyValue(Of BSConfExpensesVocuher)("NewStatus", _newStatus, value)
        End Set
    End Property
    ''' <summary>
    ''' The header's AuditDate, PostingDate and CreatingDate getters read User.UserName from the
    ''' matching record, so a record used by them needs a user.
    ''' </summary>
    Public Property User() As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("User", _user, value)
        End Set
    End Property


    Private _dateTransaction As Date
    ''' <summary>
    ''' DateTransaction is not stamped automatically here. It is the value the header's AuditDate,
    ''' PostingDate and CreatingDate return.
    ''' </summary>
    Public Property DateTransaction() As Date
        Get
            Return _dateTransaction
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("DateTransaction", _dateTransaction, value)
        End Set
    End Property
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Outside loading, the assigned value is not used and the current security user is stored
            ' instead; during loading the assigned value is stored.
            If Not IsLoading Then SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)) Else SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property
    ''' <summary>
    ''' Uses the same association name as the header's BSExpensesVocuherDocStatuses collection, so
    ''' setting this reference places the record in that header's collection.
    ''' </summary>
    <Association("BSExpensesVocuherDocStatuses-BSExpensesVocuherH")> _
    Public Property BSExpensesVocuherH() As BSExpensesVocuherH
        Get
            Return _bSExpensesVocuherH
        End Get
        Set(ByVal value As BSExpensesVocuherH)
            SetPropertyValue(Of BSExpensesVocuherH)("BSExpensesVocuherH", _bSExpensesVocuherH, value)
        End Set
    End Property


End Class
