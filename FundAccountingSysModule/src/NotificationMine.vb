Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl


''' <summary>
''' The same per-document-type counters as Notification, kept in a table of their own and
''' without the list of changed Oids. It does not derive from Notification, so a lookup of
''' Notification by DocType never returns one of these rows.
''' </summary>
<DefaultClassOptions> _
Public Class NotificationMine
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Same numbering as Notification.DType: stored as integers and looked up by number.
    ''' </summary>
    Public Enum DType As Integer
        Obligation = 0
        Payment
        Receipt
        JournalVoucher
        BankVoucher
        DebitNote
        Creditnote
        SalesInvoice
    End Enum

    Dim _docType As DType
    Dim _approvedFinanceManger As Integer
    Dim _audited As Integer
    Dim _mayorApproved As Integer
    Dim _newV As Integer

    Public Property DocType() As DType
        Get
            Return _docType
        End Get
        Set(ByVal value As DType)
            SetPropertyValue("DocType", _docType, value)
        End Set
    End Property

    Public Property ApprovedFinanceManger() As Integer
        Get
            Return _approvedFinanceManger
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("ApprovedFinanceManger", _approvedFinanceManger, value)
        End Set
    End Property

    Public Property Audited() As Integer
        Get
            Return _audited
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("Audited", _audited, value)
        End Set
    End Property

    Public Property MayorApproved() As Integer
        Get
            Return _mayorApproved
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("MayorApproved", _mayorApproved, value)
        End Set
    End Property

    ''' <summary>
    ''' A count like Notification.NewV; the updater starts it at False, which is 0.
    ''' </summary>
    Public Property NewV() As Integer
        Get
            Return _newV
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("NewV", _newV, value)
        End Set
    End Property

End Class
