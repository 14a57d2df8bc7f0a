' Defines the bank type record, which banks and bank accounts reference through two one-to-many
' associations. A new type is numbered one above the largest stored SerialNo when built, after the
' inherited setup has run, and that number is taken again from the stored types on its first save.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Xpo.Metadata
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Xpo

<DefaultClassOptions> _
<XafDisplayName("Bank Type")> _
Public Class tblBankType
    Inherits BasicDefinitionObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Runs after MyBase.AfterConstruction, so this serial replaces any number the inherited
        ' setup may have set.
        SerialNo = 1 + Session.Evaluate(GetType(tblBankType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' With bank types numbered 1 to 2 stored, a new type is saved as 3; with none stored,
            ' the count is zero and the construction number is kept.
            If Session.Evaluate(GetType(tblBankType), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(tblBankType), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Bank accounts of this type; the matching reference is on tblBankAccount.
    ''' </summary>
    <Association("tblBankAccounts-tblBankType")> _
    Public ReadOnly Property tblBankAccounts() As XPCollection(Of tblBankAccount)
        Get
            Return GetCollection(Of tblBankAccount)("tblBankAccounts")
        End Get
    End Property


    ''' <summary>
    ''' Banks of this type, through the association that tblBank holds the other end of.
    ''' </summary>
    <Association("tblBanks-tblBankType")> _
    Public ReadOnly Property tblBanks() As XPCollection(Of tblBank)
        Get
            Return GetCollection(Of tblBank)("tblBanks")
        End Get
    End Property
End Class
