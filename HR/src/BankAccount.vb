Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Security
Imports FundAccountingSys.Module
<DefaultClassOptions()> _
Public Class BankAccount
    Inherits tblBankAccount

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '  It is now OK to place your initialization code here.
        ' End If
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    ''' <summary>
    ''' A new account gets a number one past the highest SerialNo among saved bank accounts. The
    ''' empty And() applies no filter. For example, if the highest is 41, the new account gets 42.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(BankAccount), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())


    End Sub
End Class
