' Defines a governorate that numbers itself by the same create-then-save rule as the fund classes
' and lists the establishment records that reference it.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base

<DefaultClassOptions> _
Public Class tblGovernorate
    Inherits BasicDefinitionObject
    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(tblGovernorate), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    ''' <summary>
    ''' With stored serials 1 to 12, a governorate created and saved now gets 13; if another took 13
    ''' first, the save re-reads the maximum and assigns 14.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If (Session.IsNewObject(Me)) Then
            If Session.Evaluate(GetType(tblGovernorate), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(tblGovernorate), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub

    <Association("EstablishmentInfoes-tblGovernorate")> _
    Public ReadOnly Property EstablishmentInfoes() As XPCollection(Of EstablishmentInfo)
        Get
            Return GetCollection(Of EstablishmentInfo)("EstablishmentInfoes")
        End Get
    End Property
End Class
