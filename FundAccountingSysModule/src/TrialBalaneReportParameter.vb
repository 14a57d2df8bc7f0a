' Holds a single SubAccount choice for a trial balance report but adds neither filter nor sort
' order. GetCriteria returns Nothing and GetSorting returns an empty array, so this object does
' not apply the selection.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp

<DomainComponent()> _
Public Class TrialBalaneReportParameter
    Inherits ReportParametersObjectBase

    Public Sub New(ByVal objectSpace As DevExpress.ExpressApp.IObjectSpace, ByVal reportDataType As System.Type)
        MyBase.New(objectSpace, reportDataType)

    End Sub

    Public Overrides Function GetCriteria() As CriteriaOperator
        Return Nothing
    End Function

    Public Overrides Function GetSorting() As SortProperty()
        Dim sortProps() As SortProperty = New SortProperty() {}
        Return sortProps
    End Function

    Private _SubAccount As BasicDefinitionObject
    ''' <summary>
    ''' With no data source attribute, the searchable lookup offers objects of the property's type.
    ''' </summary>
    <LookupEditorMode(LookupEditorMode.AllItemsWithSearch)> _
    Public Property SubAccount As BasicDefinitionObject
        Get
            Return _SubAccount
        End Get
        Set(ByVal value As BasicDefinitionObject)
            _SubAccount = value
        End Set
    End Property

End Class
