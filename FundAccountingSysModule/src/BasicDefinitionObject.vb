' Persistent XPO object holding a definition's native and foreign names, serial number, balance, a
' linked account, a second account for reports, and creation and last-update audit fields. A new
' object is stamped with the current security user and time as both creator and updater. Each save
' stamps the updater again. Saving also keeps the linked account's Transaction flag in step: the
' current account is set False, and the account left behind by a change or a delete is set True
' once no other definition points to it. The tblAccount setter records the prior account between
' saves so OnSaving can find it.
Imports System.ComponentModel
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Validation
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Utils
Imports DevExpress.ExpressApp.Utils
Imports System.Transactions
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.Xpo.Helpers
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions(), DefaultProperty("NativeName")>
Public Class BasicDefinitionObject
    Inherits BaseObject


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' Public field set for every instance the constructor builds, loaded ones as well as new
        ' ones.
        CalcBalance = False
    End Sub


    Dim _tblAccount As tblAccount
    ''' <summary>
    ''' Account linked before the first reassignment since the last save. _accountTracked stops
    ''' later reassignments from overwriting it.
    ''' </summary>
    Dim _previousAccount As tblAccount
    Dim _accountTracked As Boolean = False
    Dim _tblAccountForReport As tblAccount


    Dim _lUUser As SecuritySystemUser
    Dim _cRUser As SecuritySystemUser
    Dim _lUDate As Date
    Dim _cRDate As Date

    Dim _serialNo As Long
    Dim _ForigenName As String
    Dim _NativeName As String
    Dim _currentBalance As Double
    ''' <summary>
    ''' XPO calls AfterConstruction only for newly created objects, not for ones loaded from the
    ''' database, so the creation stamps are set once.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()


        ' The user is fetched through this object's own session so the reference belongs to the
        ' same session as the object.
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = Date.Now
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = Date.Now
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' When the account was changed, the previous account's Transaction flag is set back to
        ' True once no other definition remains linked to it, as on delete.
        If Not _previousAccount Is Nothing AndAlso Not _previousAccount Is tblAccount Then
            ' Counts the definitions other than this one (excluded by Oid) that still point to the
            ' previous account. Example: A and B both use account X, and A moves to Y; the count
            ' is 1 because of B, so X stays False.
            If Session.Evaluate(GetType(BasicDefinitionObject), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.Parse("tblAccount.oid = ? And Oid <> ?", _previousAccount.Oid, Oid)) = 0 Then
                _previousAccount.Transaction = True
            End If
        End If
        ' Tracking is reset so the next reassignment after this save records its own previous
        ' account.
        _previousAccount = Nothing
        _accountTracked = False
        If tblAccount IsNot Nothing Then
            ' The account now linked is marked False, the opposite of the True set when no
            ' definition uses it.
            tblAccount.Transaction = False
        End If
        ' The update stamp is refreshed on every save, whichever properties changed.
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = Date.Now
    End Sub
    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()

        Try

            ' Same count as in OnSaving, for the account this object is leaving. If tblAccount is
            ' Nothing, reading its Oid throws, and the empty Catch lets the delete go ahead with
            ' no flag change.
            If Session.Evaluate(GetType(BasicDefinitionObject), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.Parse("tblAccount.oid = ? And Oid <> ?", tblAccount.Oid, Oid)) = 0 Then
                tblAccount.Transaction = True
            End If

        Catch ex As Exception

        End Try

    End Sub
   
    Public Property SerialNo() As Long
        Get
            ' Format pads to text such as "0007" for 7, and the implicit conversion back to Long
            ' turns it into 7 again, so callers get the plain number.
            Return Format(_serialNo, "0000")
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property CurrentBalance() As Double
        Get
            Return _currentBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CurrentBalance", _currentBalance, value)
        End Set
    End Property

    ''' <summary>
    ''' Duplicate native names are rejected on save. InTransaction makes the check include unsaved
    ''' objects in the same session as well as stored rows.
    ''' </summary>
    <RuleUniqueValue("", DefaultContexts.Save, CriteriaEvaluationBehavior:=CriteriaEvaluationBehavior.InTransaction)> _
    Public Property NativeName() As String
        Get

            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NativeName", _NativeName, value)
        End Set
    End Property
    Public Property ForigenName() As String
        Get

            Return _ForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ForigenName", _ForigenName, value)
        End Set
    End Property

    Public Property tblAccount() As tblAccount

        Get

            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            ' Assignments made while loading from the database are not treated as changes. Only
            ' the first change between saves is recorded: X to Y to Z leaves X as the previous
            ' account.
            If Not IsLoading AndAlso Not _accountTracked Then
                _previousAccount = _tblAccount
                _accountTracked = True
            End If
            SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property
    Public Property tblAccountForReport() As tblAccount

        Get

            Return _tblAccountForReport
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("tblAccountForReport", _tblAccountForReport, value)
        End Set
    End Property

    ''' <summary>
    ''' Not stored in the database, so the value lives only as long as this instance and is empty
    ''' again after a reload.
    ''' </summary>
    <NonPersistent()> _
    Public Property EndDate() As Date

        Get
            Return _EndDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("EndDate", _EndDate, value)
        End Set
    End Property
    <NonPersistent()> _
    Public Property StartDate() As Date
        Get
            Return _StartDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("StartDate", _StartDate, value)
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
            SetPropertyValue("CRUser", _cRUser, value)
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
            ' The assigned value is ignored and the current user is stored instead. While loading,
            ' the stored user is taken as read.
            If (Not IsLoading) Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    Dim _EndDate As Date
    Dim _StartDate As Date
    ''' <summary>
    ''' CalcBalance and Type are plain public fields with no change notification through
    ''' SetPropertyValue.
    ''' </summary>
    Public CalcBalance As Boolean
    Public Type As String
End Class
