Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.ComponentModel.DataAnnotations

''' <summary>
''' Cash box record, a tblSubAccount that can be tied to one security user. Numbered one above
''' the highest SerialNo of this type.
''' </summary>
<DefaultClassOptions()> _
Public Class tblCashBox
    Inherits tblSubAccount

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '	It is now OK to place your initialization code here.
        ' End If
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Provisional number while the record is being entered. For example, a highest stored
        ' value of 4 gives 5.
        SerialNo = CLng(1 + Session.Evaluate(GetType(tblCashBox), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Recomputed for new records only, since others may have been saved after
        ' construction. If none exist yet, the constructed value stays. Existing records keep
        ' their number.
        If (Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(tblCashBox), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0) Then SerialNo = CLng(1 + Session.Evaluate(GetType(tblCashBox), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
    End Sub

    Dim _User As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser

    Public Property User As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _User
        End Get
        Set(ByVal Value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("User", _User, Value)
        End Set
    End Property

End Class
