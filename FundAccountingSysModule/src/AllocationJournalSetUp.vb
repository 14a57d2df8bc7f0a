' Defines an allocation setup: a credit account with a filtered sub-reference, a fund, NativeName
' and ForigenName, and two child collections of expense and project lines. The lines push their
' percentage sums into ExpensesPercentagetotal and ProjectPercentagetotal and draw their serials
' from the public DlineExpensessmax and DlineProjectsmax counters, so both sides share state
' through this object. PercentageTotal adds the two sums. Construction assigns a running serial
' and the creation stamps, and each save refreshes the last-update stamp.
Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()> _
Public Class AllocationJournalSetUp
    Inherits BaseObject ' For other common properties, the class can descend from the BaseObject class.
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Dim _serialNo As Long

    Public Property SerialNo() As Long
        Get
            Return Format(_serialNo, "0000")
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property

    ''' <summary>
    ''' Written by the expense lines whenever one of their percentages changes; it holds the sum
    ''' over all of them.
    ''' </summary>
    Private _ExpensesPercentagetotal As Double
    Public Property ExpensesPercentagetotal() As Double
        Get
            Return _ExpensesPercentagetotal
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("ExpensesPercentagetotal", _ExpensesPercentagetotal, value)
        End Set
    End Property

    ''' <summary>
    ''' Written by the project lines in the same way, from their own percentages.
    ''' </summary>
    Private _ProjectPercentagetotal As Double
    Public Property ProjectPercentagetotal() As Double
        Get
            Return _ProjectPercentagetotal
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("ProjectPercentagetotal", _ProjectPercentagetotal, value)
        End Set
    End Property

    Private _AccountRef As BasicDefinitionObject
    ''' <summary>
    ''' Filtered by AccountC, so the available references change with the credit account.
    ''' </summary>
    <DataSourceCriteria("tblAccount = '@This.AccountC'")> _
    Public Property AccountRef() As BasicDefinitionObject
        Get
            Return _AccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue(Of BasicDefinitionObject)("AccountRef", _AccountRef, value)
        End Set
    End Property

    Private _AccountC As tblAccount
    Public Property AccountC() As tblAccount
        Get
            Return _AccountC
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("AccountC", _AccountC, value)

        End Set
    End Property

    Private _fund As tblFund
    Public Property Fund() As tblFund
        Get
            Return _fund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue(Of tblFund)("Fund", _fund, value)
        End Set
    End Property


    Private _NativeName As String
    ''' <summary>
    ''' A name must be present and unique before save. The InTransaction behaviour also checks
    ''' against objects that are changed but not yet committed in the same transaction.
    ''' </summary>
    <RuleRequiredField("NativeNameRequiredAllocationSetup", DefaultContexts.Save, "Native Name is Required")> _
    <RuleUniqueValue("NativeNameAllocationJournalRule", DefaultContexts.Save, CriteriaEvaluationBehavior:=CriteriaEvaluationBehavior.InTransaction)> _
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NativeName", _NativeName, value)
        End Set
    End Property


    Private _ForigenName As String
    Public Property ForigenName() As String
        Get
            Return _ForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ForigenName", _ForigenName, value)
        End Set
    End Property

    ''' <summary>
    ''' Other end of the association declared on AllocationJournalExpensesDebit. Lines join it by
    ''' setting their AllocationJournalSetUp.
    ''' </summary>
    <Association("AllocationJournalExpensesDebits-AllocationJournalSetUp")> _
    Public ReadOnly Property AllocationJournalExpensesDebits() As XPCollection(Of AllocationJournalExpensesDebit)
        Get
            Return GetCollection(Of AllocationJournalExpensesDebit)("AllocationJournalExpensesDebits")
        End Get
    End Property

    <Association("AllocationJournalProjectDebits-AllocationJournalSetUp")> _
   Public ReadOnly Property AllocationJournalProjectDebits() As XPCollection(Of AllocationJournalProjectDebit)
        Get
            Return GetCollection(Of AllocationJournalProjectDebit)("AllocationJournalProjectDebits")
        End Get
    End Property

    Private _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property


    Private _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' As in the journal, an assignment made outside loading records the current security
            ' user instead of the given value.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
        End Set
    End Property

    ''' <summary>
    ''' Read-only and computed on each read. For example, 60 from projects plus 40 from expenses
    ''' gives 100.
    ''' </summary>
    Public ReadOnly Property PercentageTotal() As Double
        Get
            Return ProjectPercentagetotal + ExpensesPercentagetotal
        End Get
    End Property

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "AccountC"
                ' The IsLoading guard keeps a stored AccountRef when the object is read from the
                ' database. It clears the reference only on a real change of account.
                If Not IsLoading Then AccountRef = Nothing
                Exit Select
        End Select
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Same serial rule as the journal, applied over AllocationJournalSetUp records: one more
        ' than the highest existing SerialNo.
        _serialNo = 1 + Session.Evaluate(GetType(AllocationJournalSetUp), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        If (SerialNo = 0) Then SerialNo = 1

        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        Try
            ' Unlike the journal, the update date comes from the local clock. A failure here is
            ' swallowed and the save continues.
            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _lUDate = DateTime.Now
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Line serial counters that start at 0. The line classes read, increment and store them back
    ''' in BeginEdit, so a counter of 5 gives the next expense line serial 6.
    ''' </summary>
    Public DlineExpensessmax As Long = 0
    Public DlineProjectsmax As Long = 0

End Class
