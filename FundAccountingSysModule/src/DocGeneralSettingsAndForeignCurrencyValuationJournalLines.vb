' Defines three objects that XPO stores in the database: a general-settings record, a per-currency
' rate row and a detail line, with the last two both linked to a ForeignCurrencyValuationJournal.
' The rate row fills in its own Rate. It does this when it is first constructed, and again
' whenever its Currency or its journal changes while the object is not being loaded. It takes the
' latest archived rate dated on or before the journal's EvDate, or falls back to the currency's
' current rate and shows a message box. The settings record and the detail line only hold values.
Imports System
Imports System.Linq
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.PivotGrid
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Validation


<DevExpress.Persistent.Base.DefaultClassOptions()> _
Public Class DocGeneralSettings
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here and never create objects of this type
        ' explicitly in your code.
        MyBase.New(session)
    End Sub

    Private _lUUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _notExceedChequeTransferDate As Boolean
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            ' Format pads the number to four digits, so 7 becomes "0007", and the Long return type
            ' converts that text back to the number 7.
            Return Format(_serialNo, "0000")
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property


    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Outside loading, the setter ignores the assigned value and stores the user found by
            ' SecuritySystem.CurrentUserId in this session. While loading, it keeps the value read
            ' from storage.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    Public Property NotExceedChequeTransferDate() As Boolean
        Get
            Return _notExceedChequeTransferDate
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("NotExceedChequeTransferDate", _notExceedChequeTransferDate, value)

        End Set
    End Property
End Class
''' <summary>
''' Holds one currency and its rate for a journal. The Rate is filled in by UpdateCurrencyRate, and
''' the user can still overwrite it later.
''' </summary>
<DevExpress.Persistent.Base.DefaultClassOptions()> _
Public Class ForeignCurrencyValuationJournalCurruncy
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here and never create objects of this type
        ' explicitly in your code.

        MyBase.New(session)
    End Sub
    Private _currency As tblCurrency
    Private _foreignCurrencyValuationJournal As ForeignCurrencyValuationJournal
    Public Property Currency() As tblCurrency
        Get
            Return _currency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("Currency", _currency, value)
        End Set
    End Property
    Private _rate As Double
    Public Property Rate() As Double
        Get
            Return _rate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Rate", _rate, value)
        End Set
    End Property
    ''' <summary>
    ''' The association name pairs this property with a collection on
    ''' ForeignCurrencyValuationJournal, so setting it adds this row to that journal's collection.
    ''' </summary>
    <Association("ForeignCurrencyValuationJournalCurruncies-ForeignCurrencyValuationJournal")>
    Public Property ForeignCurrencyValuationJournal() As ForeignCurrencyValuationJournal
        Get
            Return _foreignCurrencyValuationJournal
        End Get
        Set(ByVal value As ForeignCurrencyValuationJournal)
            SetPropertyValue("ForeignCurrencyValuationJournal", _foreignCurrencyValuationJournal, value)

        End Set
    End Property
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' On a new object Currency is normally still unset, so this call sets Rate to 0.
        UpdateCurrencyRate()
    End Sub

    ''' <summary>
    ''' The rate depends on both the currency and the journal date, so a change to either one
    ''' looks the rate up again. A row read from the database keeps its stored rate.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' UpdateCurrencyRate assigns Rate, which raises OnChanged for "Rate". That name matches no
        ' case here, so the lookup does not call itself again.
        Select Case propertyName
            Case "ForeignCurrencyValuationJournal"
                If IsLoading Then Exit Select
                UpdateCurrencyRate()
            Case "Currency"
                If IsLoading Then Exit Select
                UpdateCurrencyRate()

        End Select
    End Sub
    ''' <summary>
    ''' With no Currency, Rate becomes 0. With a Currency but no journal, Rate is left as it was,
    ''' because no date is available to look it up.
    ''' </summary>
    Sub UpdateCurrencyRate()
        If Currency IsNot Nothing Then
            Dim rDate As Date
            If Me.ForeignCurrencyValuationJournal IsNot Nothing Then
                ' Drops the time of day from EvDate, so the archive is compared against midnight
                ' of the journal's day.
                rDate = New Date(Me.ForeignCurrencyValuationJournal.EvDate.Year, Me.ForeignCurrencyValuationJournal.EvDate.Month, Me.ForeignCurrencyValuationJournal.EvDate.Day, 0, 0, 0)
                ' The inner query takes the largest CurrencyDate among archive rows for the same
                ' currency dated on or before rDate. The outer query then matches the row with
                ' that date. For example, if the archive has rows on days 1, 5 and 9 and the
                ' journal is on day 7, the day 5 row is chosen. If no row qualifies, the fallback
                ' branch runs.
                If IsNothing(Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ?", rDate, Me.Currency))) Then

                    ' Loads the currency again by Oid in this session and copies its current
                    ' CurrencyRate.
                    Me.Rate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("oid = ?", Me.Currency.Oid)).CurrencyRate
                    ' Shows a modal message box saying no rate was entered for this currency at
                    ' that date and the latest currency rate will be used instead. Execution waits
                    ' until the user dismisses it.
                    MsgBox("لا يوجد سعر ل " & Me.Currency.NativeName.ToString & " مدخل بتاريخ " & rDate.ToShortDateString & " سيتم إعتماد اخر تحديث لسعر العملة" & Rate & "", vbMsgBoxRtlReading, "أرشيف أسعار العملات")
                Else
                    ' Runs the same query a second time and copies NewRate from the archive row it
                    ' found.
                    Me.Rate = Session.FindObject(Of tblCurrencyRateArchive)(CriteriaOperator.Parse("CurrencyDate = [<tblCurrencyRateArchive>][  CurrencyDate <= ? AND tblCurrency = ^.tblCurrency ].Max(CurrencyDate) AND tblCurrency = ? ", rDate, Me.Currency)).NewRate

                End If
            End If

        Else
            Rate = 0
        End If


    End Sub

End Class
''' <summary>
''' A detail line of a ForeignCurrencyValuationJournal, holding an account, a reference object, a
''' currency, a fund and four amounts. Nothing in this class computes those amounts or keeps them
''' consistent with each other; they are only stored.
''' </summary>
<DevExpress.Persistent.Base.DefaultClassOptions()> _
Public Class ForeignCurrencyValuationJournalD
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here and never create objects of this type
        ' explicitly in your code.
        MyBase.New(session)
    End Sub
    Private _foreignCurrencyValuationJournal As ForeignCurrencyValuationJournal
    Private _account As tblAccount
    Public Property Account() As tblAccount
        Get
            Return _account
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("Account", _account, value)
        End Set
    End Property
    Private _accountRef As BasicDefinitionObject
    Public Property AccountRef() As BasicDefinitionObject
        Get
            Return _accountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue("AccountRef", _accountRef, value)
        End Set
    End Property
    Private _currencyID As tblCurrency
    Public Property CurrencyID() As tblCurrency
        Get
            Return _currencyID
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("CurrencyID", _currencyID, value)
        End Set
    End Property
    Private _amount As Double
    Public Property Amount() As Double
        Get
            Return _amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Amount", _amount, value)
        End Set
    End Property
    Private _localAmount As Double
    Public Property LocalAmount() As Double
        Get
            Return _localAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalAmount", _localAmount, value)
        End Set
    End Property
    Private _currentLocalAmount As Double
    Public Property CurrentLocalAmount() As Double
        Get
            Return _currentLocalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CurrentLocalAmount", _currentLocalAmount, value)
        End Set
    End Property
    Private _diff As Double
    Public Property Diff() As Double
        Get
            Return _diff
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Diff", _diff, value)
        End Set
    End Property
    Private _fund As tblFund
    Public Property Fund() As tblFund
        Get
            Return _fund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("Fund", _fund, value)
        End Set
    End Property
    ''' <summary>
    ''' Pairs with the journal's Ds collection, so assigning a journal here adds this line to that
    ''' journal's list.
    ''' </summary>
    <Association("ForeignCurrencyValuationJournalDs-ForeignCurrencyValuationJournal")>
    Public Property ForeignCurrencyValuationJournal() As ForeignCurrencyValuationJournal
        Get
            Return _foreignCurrencyValuationJournal
        End Get
        Set(ByVal value As ForeignCurrencyValuationJournal)
            SetPropertyValue("ForeignCurrencyValuationJournal", _foreignCurrencyValuationJournal, value)

        End Set
    End Property
End Class
