' Holds a debit account, a credit account and a set of account classifications as plain persisted
' values with no logic of its own. The classifications link back through a shared association
' name.
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Xpo

<DefaultClassOptions()> Public Class ForeignCurrencyValuationSetting
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Private _debitAccount As tblAccount
    Public Property DebitAccount() As tblAccount
        Get
            Return _debitAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("DebitAccount", _debitAccount, value)
        End Set
    End Property

    Private _creditAccount As tblAccount
    Public Property CreditAccount() As tblAccount
        Get
            Return _creditAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("CreditAccount", _creditAccount, value)
        End Set
    End Property

    ''' <summary>
    ''' The string passed to GetCollection must equal this property's name. The association name
    ''' must match the reference on tblAccountClassification that points back here.
    ''' </summary>
    <Association("tblAccountClassifications-ForeignCurrencyValuationSetting")> _
    Public ReadOnly Property tblAccountClassifications() As XPCollection(Of tblAccountClassification)
        Get
            Return GetCollection(Of tblAccountClassification)("tblAccountClassifications")
        End Get
    End Property

End Class
