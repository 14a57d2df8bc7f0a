' Builds a salary slip report from user-chosen parameters. When the parameter prompt is submitted,
' the report reads the employee, month and sub-department values and works out a filter mode from
' them. It then shows or hides the loan, vacation and saving-fund sections and fills its dataset
' through the data adapter. A separate print handler writes the current user's name onto a label.
Imports DevExpress.XtraReports.UI
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports System.Convert
Imports DevExpress.XtraReports.Parameters


Partial Public Class SalarySlipSPReport
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Builds the report's layout, data adapters and parameters (InitializeComponent) and attaches
    ''' the parameter prompt handlers below.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Designer.
        InitializeComponent()

        AddHandler Me.ParametersRequestBeforeShow, AddressOf SalarySlipSPReport_ParametersRequestBeforeShow
        AddHandler Me.ParametersRequestSubmit, AddressOf SalarySlipSPReport_ParametersRequestSubmit
    End Sub

    Private Sub SalarySlipSPReport_ParametersRequestBeforeShow(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs)
        Dim r As XtraReport = DirectCast(sender, SalarySlipSPReport)
    End Sub

    Private Sub SalarySlipSPReport_ParametersRequestSubmit(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs)
        Dim r As XtraReport = DirectCast(sender, SalarySlipSPReport)

        Dim empName As String = r.Parameters("EmployeeNameParam").Value
        Dim Cmonth As Integer = r.Parameters("SalaryMonthParam").Value
        Dim SubDepartmentSTR As String = r.Parameters("SubDepartmentParam").Value
        Dim FilterType As Integer = 0
        ' An employee name wins over the sub-department. For example, an empty name with
        ' sub-department "Sales" gives FilterType 2, and both empty gives 3.
        If empName = "" Then
            If SubDepartmentSTR = "" Then
                FilterType = 3
            Else
                FilterType = 2
            End If
        Else
            FilterType = 1
        End If

        Dim HideVacationsSTR As String = r.Parameters("HideVacations").Value
        Dim HideLoansSTR As Integer = r.Parameters("HideLoans").Value
        Dim HideSavingFundSTR As Integer = r.Parameters("HideSavingFund").Value

        ' VB converts True to -1 when storing it in an Integer, so a True HideLoans value hides
        ' both loan tables.
        If HideLoansSTR = -1 Then
            Me.table6.Visible = False
            Me.table7.Visible = False
        Else
            Me.table6.Visible = True
            Me.table7.Visible = True
        End If
        ' HideVacations is held as a String and compared to True through VB's implicit conversion.
        If HideVacationsSTR = True Then
            Me.table10.Visible = False
            Me.table9.Visible = False
        Else
            Me.table10.Visible = True
            Me.table9.Visible = True
        End If


        If HideSavingFundSTR = -1 Then
            Me.XrLabel13.Visible = False
            Me.label22.Visible = False
        Else
            Me.XrLabel13.Visible = True
            Me.label22.Visible = True
        End If

        ' Runs after the visibility toggles, passing the chosen values and FilterType to the
        ' adapter's query.
        Me.DataAdapter.Fill(SalarySlip_DS_SP1.SalarySlipSP, empName, Cmonth, SubDepartmentSTR, FilterType)

    End Sub

    Private Sub label26_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles label26.BeforePrint
        ' Reads the logged-in user's name from the XAF security system each time the label prints.
        Me.label26.Text = Convert.ToString(SecuritySystem.CurrentUserName)
    End Sub

End Class
