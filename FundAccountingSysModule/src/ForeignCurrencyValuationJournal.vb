Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Xpo

''' <summary>
''' A foreign currency valuation journal: its valuation date, its status, the currencies valued
''' with their rates, and the resulting lines per account, currency and fund.
''' </summary>
<DefaultClassOptions()> Public Class ForeignCurrencyValuationJournal
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Private _evDate As Date
    ''' <summary>
    ''' The valuation date. Each currency line looks its rate up in the rate archive as of this
    ''' day, when the line's currency or journal changes.
    ''' </summary>
    Public Property EvDate() As Date
        Get
            Return _evDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("EvDate", _evDate, value)
        End Set
    End Property

    Private _foreignCurrencyValuationJournalStatus As ForeignCurrencyValuationJournalStatus
    ''' <summary>
    ''' Pairs with ForeignCurrencyValuationJournalStatus.ForeignCurrencyValuationJournals.
    ''' </summary>
    <Association("ForeignCurrencyValuationJournals-ForeignCurrencyValuationJournalStatus")> _
    Public Property ForeignCurrencyValuationJournalStatus() As ForeignCurrencyValuationJournalStatus
        Get
            Return _foreignCurrencyValuationJournalStatus
        End Get
        Set(ByVal value As ForeignCurrencyValuationJournalStatus)
            SetPropertyValue("ForeignCurrencyValuationJournalStatus", _foreignCurrencyValuationJournalStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' Pairs with ForeignCurrencyValuationJournalCurruncy.ForeignCurrencyValuationJournal.
    ''' </summary>
    <Association("ForeignCurrencyValuationJournalCurruncies-ForeignCurrencyValuationJournal")> _
    Public ReadOnly Property ForeignCurrencyValuationJournalCurruncies() As XPCollection(Of ForeignCurrencyValuationJournalCurruncy)
        Get
            Return GetCollection(Of ForeignCurrencyValuationJournalCurruncy)("ForeignCurrencyValuationJournalCurruncies")
        End Get
    End Property

    ''' <summary>
    ''' Pairs with ForeignCurrencyValuationJournalD.ForeignCurrencyValuationJournal.
    ''' </summary>
    <Association("ForeignCurrencyValuationJournalDs-ForeignCurrencyValuationJournal")> _
    Public ReadOnly Property ForeignCurrencyValuationJournalDs() As XPCollection(Of ForeignCurrencyValuationJournalD)
        Get
            Return GetCollection(Of ForeignCurrencyValuationJournalD)("ForeignCurrencyValuationJournalDs")
        End Get
    End Property

End Class
