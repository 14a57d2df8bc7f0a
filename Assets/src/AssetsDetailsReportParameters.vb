' Turns the report's classification and sub-classification range choices into its filter; each
' pair becomes an inclusive SerialNo range once both of its ends are set.
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
<DomainComponent()>
Public Class AssetsDetailsReportParameters
    Inherits ReportParametersObjectBase



    ''' <summary>
    ''' Returning Nothing means these parameters add no sort order to the report.
    ''' </summary>
    Public Overrides Function GetSorting() As SortProperty()

        Return Nothing
    End Function
    Public Overrides Function GetCriteria() As CriteriaOperator
        ' Both criteria are reset on each call, so a range cleared since the last call stops
        ' filtering.
        CRITERIA2 = Nothing
        CRITERIA3 = Nothing
        If Not IsNothing(FromClassification) And Not IsNothing(ToClassification) Then
            ' CStr makes the comparison textual: with bounds "2" and "9", "10" falls outside the
            ' range.
            CRITERIA2 = CriteriaOperator.Parse("SerialNo >= ? and " & "SerialNo <= ?", CStr(FromClassification.SerialNo), CStr(ToClassification.SerialNo))
        End If
        If Not IsNothing(FromSubClassification) And Not IsNothing(ToSubClassification) Then
            CRITERIA3 = CriteriaOperator.Parse("SerialNo >= ? and " & "SerialNo <= ?", CStr(FromSubClassification.SerialNo), CStr(ToSubClassification.SerialNo))
        End If
        ' Both ranges test SerialNo, so rows must lie inside both; a range left Nothing is skipped
        ' by And.
        Return CriteriaOperator.And(CRITERIA2, CRITERIA3)
    End Function
    Public Property CRITERIA2 As CriteriaOperator
    Public Property FromClassification As assetsClassification
    Public Property ToClassification As assetsClassification

    Public Property CRITERIA3 As CriteriaOperator
    Public Property FromSubClassification As assetsSubClassification
    Public Property ToSubClassification As assetsSubClassification
    Public Sub New(ByVal objectSpace As IObjectSpace, ByVal reportDataType As Type)
        MyBase.New(objectSpace, reportDataType)
    End Sub


End Class
