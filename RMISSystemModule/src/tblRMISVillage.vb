' Defines a village lookup record linked to a city. On creation it takes the next serial number,
' stamps the creator and last-update user and time, and defaults to the city whose SerialNo is 1.
#Region "Imports"
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy


#End Region
<DefaultClassOptions()>
Public Class tblRMISVillage
    Inherits RMISBasicDefinitionObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' Takes the highest stored village SerialNo plus one, so a maximum of 9 gives 10.
        SerialNo = Session.Evaluate(GetType(tblRMISVillage), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1

        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = Date.Now

        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = Date.Now

        ' If no city has SerialNo 1, FindObject returns Nothing and City stays empty.
        City = Session.FindObject(Of tblRMISCity)(CriteriaOperator.Parse("SerialNo = 1")) ' Get Default City

    End Sub

    Private _City As tblRMISCity
    <ImmediatePostData()>
    Public Property City As tblRMISCity
        Get
            Return _City
        End Get
        Set(value As tblRMISCity)
            SetPropertyValue("City", _City, value)
        End Set
    End Property

End Class
