Imports System
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

''' <summary>
''' One payer line of a billing batch (RMIS_CREATE_BILLS.DomainObjss): the customer, the amount
''' to bill and whether the line is ticked. The batch's save creates an invoice for each ticked
''' line only.
''' </summary>
Public Class DomainObj
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Private _Selected As Boolean
    <ImmediatePostData()> _
    Public Property Selected() As Boolean
        Get
            Return _Selected
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Selected", _Selected, value)
        End Set
    End Property

    Private _Customer As tblRMISCustomer
    <ImmediatePostData()> _
    Public Property Customer() As tblRMISCustomer
        Get
            Return _Customer
        End Get
        Set(ByVal value As tblRMISCustomer)
            SetPropertyValue(Of tblRMISCustomer)("Customer", _Customer, value)
        End Set
    End Property

    Private _Amount As Double
    <ImmediatePostData()> _
    Public Property Amount() As Double
        Get
            Return _Amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Amount", _Amount, value)
        End Set
    End Property

    Private _RMIS_CREATE_BILLSS As RMIS_CREATE_BILLS
    <Association("DomainObjss-RMIS_CREATE_BILLSS")> _
    Public Property RMIS_CREATE_BILLSS() As RMIS_CREATE_BILLS
        Get
            Return _RMIS_CREATE_BILLSS
        End Get
        Set(ByVal value As RMIS_CREATE_BILLS)
            SetPropertyValue(Of RMIS_CREATE_BILLS)("RMIS_CREATE_BILLSS", _RMIS_CREATE_BILLSS, value)
        End Set
    End Property
End Class
