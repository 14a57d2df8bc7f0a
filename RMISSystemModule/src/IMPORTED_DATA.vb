Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.BaseImpl

''' <summary>
''' The table of vouchers already taken in from an outside system, so none is imported twice:
''' VoucherType 1 for the care system's bills and the prepaid system's invoices, 2 for prepaid
''' agreements. Only raw SQL reads and writes it; the class gives the table its columns.
''' </summary>
Public Class IMPORTED_DATA
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Private fVoucherNo As String
    Public Property VoucherNo() As String
        Get
            Return fVoucherNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("VoucherNo", fVoucherNo, value)
        End Set
    End Property

    Private fCRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return fCRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", fCRUser, value)
        End Set
    End Property

    Private fCRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return fCRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", fCRDate, value)
        End Set
    End Property

    Private fVoucherType As Integer
    Public Property VoucherType() As Integer
        Get
            Return fVoucherType
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("VoucherType", fVoucherType, value)
        End Set
    End Property
End Class
