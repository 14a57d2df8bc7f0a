' Defines an XtraReport whose constructor builds its designed layout through InitializeComponent,
' plus a pivot-grid handler that rewrites the header text of total and grand-total cells.
Imports System.Data.SqlClient
Imports Config
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UI.PivotGrid

Public Class ReportTotalSalaryAndDeduction

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub ReportTotalSalaryAndDeduction_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint

    End Sub


    ''' <summary>
    ''' Grand totals and per-group totals are both given the same fixed caption, so the two kinds of
    ''' total can't be told apart by header text; every other header keeps its default text.
    ''' </summary>
    Private Sub xrPivotGrid1_FieldValueDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraPivotGrid.PivotFieldDisplayTextEventArgs)
        If e.ValueType = DevExpress.XtraPivotGrid.PivotGridValueType.GrandTotal Then
            e.DisplayText = "المجموع"
        End If
        If e.ValueType = DevExpress.XtraPivotGrid.PivotGridValueType.Total Then
            e.DisplayText = "المجموع"

        End If
    End Sub

End Class
