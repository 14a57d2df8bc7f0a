' Defines a country record on top of RMISBasicDefinitionObject with no members of its own.
' AfterConstruction numbers a new country one above the highest stored SerialNo, so 2 gives 3, and
' sets CRUser, CRDate, LUUser and LUDate to the current user and time.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

<DefaultClassOptions> _
Public Class tblRMISCountry
    Inherits RMISBasicDefinitionObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = Session.Evaluate(GetType(tblRMISCountry), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
        Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.CRDate = DateTime.Now
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now
    End Sub
End Class
