' Document-type definition built on RMISBasicDefinitionObject that adds only creation defaults: a
' SerialNo one above the highest stored, such as 6 after 5, and the current user and time as both
' creator and last updater.
Option Explicit On
Option Infer On

Imports DevExpress.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports FundAccountingSys.Module

<DefaultClassOptions()>
Public Class tblRMISDocumentsTypes
    Inherits RMISBasicDefinitionObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        SerialNo = Session.Evaluate(GetType(tblRMISDocumentsTypes), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = Date.Now
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = Date.Now


    End Sub
End Class
