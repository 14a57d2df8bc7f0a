' Extends the framework's stored report with a link to a ReportType, a document kind from
' ReportTypes, a default flag and a copy count. The class only holds these values and runs no
' logic on them.
Imports System
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports Microsoft.VisualBasic
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.XtraReports.UI
Imports DevExpress.ExpressApp.Utils

<DefaultClassOptions()> _
Public Class ReportAll
    Inherits ReportData
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Private _DocreportType As ReportTypes
    ''' <summary>
    ''' Members after the first count up from 1, so Receipt is 6 and ReceiptComplex is 14. The value
    ''' is stored as an integer, so reordering or inserting members changes the meaning of saved
    ''' rows. An unset DocReportType is 0, which matches no member.
    ''' </summary>
    Public Enum ReportTypes As Integer
        JournalVocuehrOppening = 1
        JournalVocuehrAdjustment
        JournalVocuehrJournal
        JournalVocuehrOppeningCheques
        Obligation
        Receipt
        Payment
        Loading
        bankVoucher
        SalesInvocie
        Debit
        Credit
        PaymentComplex
        ReceiptComplex
    End Enum

    Private _IsDefault As Boolean
    Private _reportType As ReportType

    ''' <summary>
    ''' Pairs with ReportType.ReportAlls under the same association name.
    ''' </summary>
    <Association("ReportAlls-ReportType")> _
    Public Property ReportType() As ReportType
        Get
            Return _reportType
        End Get
        Set(ByVal value As ReportType)
            SetPropertyValue("ReportType", _reportType, value)
        End Set
    End Property
    Public Property DocReportType() As ReportTypes
        Get
            Return _DocreportType
        End Get
        Set(ByVal value As ReportTypes)
            SetPropertyValue("DocReportType", _DocreportType, value)
        End Set
    End Property

    Public Property IsDefault() As Boolean
        Get
            Return _IsDefault
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsDefault", _IsDefault, value)
        End Set
    End Property

    Private _copies As Short
    Public Property Copies() As Short
        Get
            Return _copies
        End Get
        Set(ByVal value As Short)
            SetPropertyValue("Copies", _copies, value)
        End Set
    End Property

End Class
