' Defines a fund type that numbers itself and lists both the funds and the fund groups that
' reference it.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base


<DefaultClassOptions> _
Public Class tblFundType
    Inherits BasicDefinitionObject

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(tblFundType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    ''' <summary>
    ''' On the first save, a non-empty table moves the serial to one past the stored maximum, so a
    ''' number proposed at construction that was taken meanwhile is replaced; an empty table keeps
    ''' the constructed value.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If (Session.IsNewObject(Me)) Then
            If Session.Evaluate(GetType(tblFundType), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(tblFundType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub
    ''' <summary>
    ''' Two separate associations: funds and fund groups each refer to this type through their own
    ''' reference property.
    ''' </summary>
    <Association("tblFunds-tblFundType")> _
    Public ReadOnly Property tblFunds() As XPCollection(Of tblFund)
        Get
            Return GetCollection(Of tblFund)("tblFunds")
        End Get
    End Property
    <Association("tblFundGroups-tblFundType")> _
    Public ReadOnly Property tblFundGroups() As XPCollection(Of tblFundGroup)
        Get
            Return GetCollection(Of tblFundGroup)("tblFundGroups")
        End Get
    End Property
    Private _ForigenName As String

    Private _NativeName As String
End Class
