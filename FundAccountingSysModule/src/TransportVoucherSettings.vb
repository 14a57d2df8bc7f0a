' Persistent settings record with a Guid key from BaseObject, holding three references: a
' supplier, an account and a basic definition object. Each setter goes through SetPropertyValue so
' XPO tracks the change for the next commit. Nothing here limits how many such records exist.
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo

<DefaultClassOptionsAttribute()>
Public Class TransportVoucherSettings
    Inherits DevExpress.Persistent.BaseImpl.BaseObject
    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub
    Private _SupplierToObligate As tblSupplier

    Public Property SupplierToObligate() As tblSupplier
        Get
            Return Me._SupplierToObligate
        End Get
        Set(value As tblSupplier)
            ' SetPropertyValue stores the value and raises change notification, marking the object
            ' modified.
            SetPropertyValue(Of tblSupplier)("SupplierToObligate", Me._SupplierToObligate, value)
        End Set
    End Property
    Private _SalesInvoiceAccount As tblAccount
    Public Property SalesInvoiceAccount() As tblAccount
        Get
            Return Me._SalesInvoiceAccount
        End Get
        Set(value As tblAccount)
            SetPropertyValue(Of tblAccount)("SalesInvoiceAccount", Me._SalesInvoiceAccount, value)
        End Set
    End Property
    Private _SalesInvoiceAccountRef As BasicDefinitionObject
    Public Property SalesInvoiceAccountRef() As BasicDefinitionObject
        Get
            Return Me._SalesInvoiceAccountRef
        End Get
        Set(value As BasicDefinitionObject)
            SetPropertyValue(Of BasicDefinitionObject)("SalesInvoiceAccountRef", Me._SalesInvoiceAccountRef, value)
        End Set
    End Property
End Class
