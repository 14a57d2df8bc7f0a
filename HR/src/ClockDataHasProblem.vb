' Stores one problem record for clock data, made of a Text message, a ClockId, a TransactionDate
' and a TransactionStatus flag. Unlike ClockData it assigns no serial number on creation, so every
' field is left for the caller to fill.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.DC
<DefaultClassOptions()> _
Public Class ClockDataHasProblem
    Inherits BaseObject
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Private _text As String

    Public Property Text() As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Text", _text, value)
        End Set
    End Property

    Private _clockId As Integer
    ''' <summary>
    ''' Declared as Integer, whereas ClockData keeps its numeric identifiers as Long.
    ''' </summary>
    Public Property ClockId() As Integer
        Get
            Return _clockId
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("ClockId", _clockId, value)
        End Set
    End Property

    Private _transactionDate As Date
    Public Property TransactionDate() As Date
        Get
            Return _transactionDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("TransactionDate", _transactionDate, value)
        End Set
    End Property

    Private _transactionStatus As Boolean
    ''' <summary>
    ''' Being Boolean, it holds only two status states, and a new record starts at False.
    ''' </summary>
    Public Property TransactionStatus() As Boolean
        Get
            Return _transactionStatus
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("TransactionStatus", _transactionStatus, value)
        End Set
    End Property

End Class
