' Keeps nine separate lists of tblAccount, each reached through its own association, that sort
' accounts into categories named for revenue, expenses, projects, assets, cash and others. The
' class holds only these lists and has no logic. Each read-only property returns the
' session-managed collection for its association.
Imports System.ComponentModel
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports Microsoft.VisualBasic
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Validation


<DefaultClassOptions()> _
Public Class RevenueAccounts
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Every association here repeats one name on both sides of the hyphen. The matching member on
    ''' tblAccount must carry the same name, or XPO cannot pair the two ends.
    ''' </summary>
    <Association("RevenueAccounts-RevenueAccounts")> _
    Public ReadOnly Property RevenueAccounts() As XPCollection(Of tblAccount)
        Get
            ' The string passed to GetCollection must equal the property name, and the same holds
            ' for each collection below.
            Return GetCollection(Of tblAccount)("RevenueAccounts")
        End Get
    End Property
    <Association("ExpensesAccounts-ExpensesAccounts")> _
    Public ReadOnly Property ExpensesAccounts() As XPCollection(Of tblAccount)
        Get
            Return GetCollection(Of tblAccount)("ExpensesAccounts")
        End Get
    End Property

    <Association("ProjectsAccounts-ProjectsAccounts")> _
Public ReadOnly Property ProjectsAccounts() As XPCollection(Of tblAccount)
        Get
            Return GetCollection(Of tblAccount)("ProjectsAccounts")
        End Get
    End Property


    <Association("ExistingAccounts-ExistingAccounts")> _
    Public ReadOnly Property ExistingAccounts() As XPCollection(Of tblAccount)
        Get
            Return GetCollection(Of tblAccount)("ExistingAccounts")
        End Get
    End Property

    <Association("RequiredAccounts-RequiredAccounts")> _
    Public ReadOnly Property RequiredAccounts() As XPCollection(Of tblAccount)
        Get
            Return GetCollection(Of tblAccount)("RequiredAccounts")
        End Get
    End Property

    <Association("AssetsAccounts-AssetsAccounts")> _
    Public ReadOnly Property AssetsAccounts() As XPCollection(Of tblAccount)
        Get
            Return GetCollection(Of tblAccount)("AssetsAccounts")
        End Get
    End Property


    <Association("OtherAccounts-OtherAccounts")> _
  Public ReadOnly Property OtherAccounts() As XPCollection(Of tblAccount)
        Get
            Return GetCollection(Of tblAccount)("OtherAccounts")
        End Get
    End Property


    ''' <summary>
    ''' The two cash lists, like the rest, are independent: nothing here stops one account from
    ''' appearing in several lists.
    ''' </summary>
    <Association("CashInBox-CashInBox")> _
  Public ReadOnly Property CashInBox() As XPCollection(Of tblAccount)
        Get
            Return GetCollection(Of tblAccount)("CashInBox")
        End Get
    End Property


    <Association("CashInBanks-CashInBanks")> _
 Public ReadOnly Property CashInBanks() As XPCollection(Of tblAccount)
        Get
            Return GetCollection(Of tblAccount)("CashInBanks")
        End Get
    End Property


End Class
