' Presents rows as lightweight XPO objects without an Oid, keyed only by a struct that bundles
' serial number, both voucher names and the journal voucher type into one composite key.
Imports System
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo

<DefaultClassOptionsAttribute()> _
Public Class FundSourceIsRequieredTest
    Inherits XPLiteObject

#Region " Constructor "

#Region " New(ByVal session As Session) "
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
#End Region


#End Region

#Region " Key "

#Region " Key "
    ''' <summary>
    ''' The Persistent names on the struct fields become the key column names, and all four columns
    ''' together decide which object a row maps to.
    ''' </summary>
    <Key(), Persistent()> _
    Public Property Key As FundSourceIsRequieredTestStruct
#End Region

#End Region

#Region " Structs "

#Region " FundSourceIsRequieredTestStruct "
    Public Structure FundSourceIsRequieredTestStruct
        <Persistent("SerialNo")> _
        Dim SerialNo As Long
        <Persistent("VoucherName")> _
        Dim VoucherName As String
        <Persistent("VoucherForigenName")> _
        Dim VoucherForigenName As String
        <Persistent("JVoucherType")> _
        Dim JVoucherType As tblJVoucherType
    End Structure
#End Region

#End Region
End Class
