Imports System
Imports System.Collections.Generic
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl


''' <summary>
''' One row per document type, found by DocType. The counters tell how many documents of that
''' type are waiting at each step, and ChangedObjectsIDs lists the Oids of the documents that
''' changed. The updater makes the eight rows with every counter at 0.
''' </summary>
<DefaultClassOptions> _
Public Class Notification
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Stored as integers and looked up by number (DocType = 0 is Obligation), so members must
    ''' keep their order.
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
    Dim _changedObjectsIDs As List(Of String)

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
    ''' Count of new documents. A voucher's first save adds 1 to it (NewV += 1), and the updater
    ''' starts it at False, which is 0.
    ''' </summary>
    Public Property NewV() As Integer
        Get
            Return _newV
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("NewV", _newV, value)
        End Set
    End Property

    ''' <summary>
    ''' Oids, as text, of the documents counted in NewV. Callers add to the list in place, which
    ''' raises no change notification.
    ''' </summary>
    Public Property ChangedObjectsIDs() As List(Of String)
        Get
            Return _changedObjectsIDs
        End Get
        Set(ByVal value As List(Of String))
            SetPropertyValue("ChangedObjectsIDs", _changedObjectsIDs, value)
        End Set
    End Property

End Class
