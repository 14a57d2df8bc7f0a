' Parameter object that filters a report to records whose CRUser is the chosen user. The user
' starts as the signed-in one, looked up by SecuritySystem.CurrentUserId when the object is built,
' and can be changed through CRUser. GetCriteria then turns that user into a single Oid condition.
Imports System
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils.Menu
Imports DevExpress.ExpressApp.Menu
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo
Imports RMISSystem.Module
Imports Microsoft.VisualBasic
Imports DevExpress.XtraReports.UI
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy

<DomainComponent()> _
Public Class CustomersRV
    Inherits ReportParametersObjectBase

    Dim _CRITERIA1 As CriteriaOperator
    Public Property CRITERIA1() As CriteriaOperator
        Get
            Return _CRITERIA1
        End Get
        Set(ByVal value As CriteriaOperator)
            _CRITERIA1 = value
        End Set
    End Property

    Sub New(ByVal objectSpace As DevExpress.ExpressApp.IObjectSpace, ByVal reportDataType As Type)
        MyBase.New(objectSpace, reportDataType)


    End Sub

    ''' <summary>
    ''' VB runs field initializers after MyBase.New, so ObjectSpace is already set here. If no user
    ''' has that Oid, the field stays Nothing and GetCriteria applies no filter.
    ''' </summary>
    Dim _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser = TryCast(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.FindObject(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(CriteriaOperator.Parse("Oid = '" + SecuritySystem.CurrentUserId.ToString + "'"))
    Public Overloads Overrides Function GetSorting() As DevExpress.Xpo.SortProperty()


    End Function
    Public Overloads Overrides Function GetCriteria() As CriteriaOperator

        If Not IsNothing(CRUser) Then
            CRITERIA1 = CriteriaOperator.Parse("CRUser = '" + CRUser.Oid.ToString + "'")
        Else
            CRITERIA1 = Nothing
        End If
        ' With a single operand, And returns that operand; with Nothing, the report is not
        ' filtered.
        Return CriteriaOperator.And(CRITERIA1)
    End Function

    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            _cRUser = value
        End Set
    End Property
End Class
