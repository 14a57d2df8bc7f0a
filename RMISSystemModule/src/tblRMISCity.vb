' Defines a city record on top of RMISBasicDefinitionObject, adding only a Country reference.
' AfterConstruction gives a new city the next SerialNo, user and date stamps, and a default
' country.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

<DefaultClassOptions> _
Public Class tblRMISCity
    Inherits RMISBasicDefinitionObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = Session.Evaluate(GetType(tblRMISCity), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
        Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.CRDate = DateTime.Now
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = DateTime.Now
        ' Defaults to the tblRMISCountry numbered 1, and FindObject yields Nothing when none
        ' exists, leaving Country empty. Unlike the status classes, values here go through the
        ' inherited properties, not fields.
        Country = Session.FindObject(Of tblRMISCountry)(CriteriaOperator.Parse("SerialNo = 1"))
    End Sub


    Private _Country As tblRMISCountry
    <ImmediatePostData()> _
    Public Property Country() As tblRMISCountry
        Get
            Return _Country
        End Get
        Set(ByVal value As tblRMISCountry)
            SetPropertyValue(Of tblRMISCountry)("Country", _Country, value)
        End Set
    End Property
End Class
