' A period-picker dialog that fills PeriodList with the Interval values of the Period rows whose
' gcrecord is null, sorted by interval. Button1 re-runs the same query to reload the list. Button2
' copies the chosen interval into UpdaterConnectionString.RunPeriod, sets the shared
' PeriodSelected flag and closes the form, so code that shows this form can read the flag
' afterwards.
Imports System.Data.SqlClient
Imports FundAccountingSys.[Module]

Public Class Periods
    ''' <summary>
    ''' Shared by all instances and never reset by this form, so once True it stays True.
    ''' </summary>
    Public Shared PeriodSelected As Boolean = False
    Private Sub PeriodsFrom_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim StrCon As String = UpdaterConnectionString.ConnectionStr

        Using Scon As New SqlConnection(StrCon)

            ' Fill opens and closes the connection itself, which is why Scon is never opened here.
            Using MyCommand As New SqlDataAdapter("Select Interval from  " _
                                                  & "Period " _
                                                  & "where gcrecord is null " _
                                                  & "order by interval", Scon)

                Dim Dst1 As New DataSet()

                MyCommand.Fill(Dst1)

                Dim dt As DataTable = Dst1.Tables(0)
                ' The one Interval column serves as both display text and value.
                Me.PeriodList.DisplayMember = dt.Columns(0).ColumnName
                Me.PeriodList.ValueMember = dt.Columns(0).ColumnName
                Me.PeriodList.DataSource = dt


            End Using


        End Using
    End Sub

    ''' <summary>
    ''' Rebinding DataSource replaces the list contents, so periods added since the form loaded
    ''' appear.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim StrCon As String = UpdaterConnectionString.ConnectionStr

        Using Scon As New SqlConnection(StrCon)

            Using MyCommand As New SqlDataAdapter("Select Interval from  " _
                                                  & "Period " _
                                                  & "where gcrecord is null " _
                                                  & "order by interval", Scon)

                Dim Dst1 As New DataSet()

                MyCommand.Fill(Dst1)

                Dim dt As DataTable = Dst1.Tables(0)
                Me.PeriodList.DisplayMember = dt.Columns(0).ColumnName
                Me.PeriodList.ValueMember = dt.Columns(0).ColumnName
                Me.PeriodList.DataSource = dt


            End Using


        End Using
        Me.PeriodList.Refresh()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The list is bound to a DataTable, so the selected item is a DataRowView. Nothing happens
        ' until a period is selected.
        If PeriodList.SelectedItem Is Nothing Then Exit Sub
        ' Item(0) is Interval; ToString stores it as text whatever its column type.
        UpdaterConnectionString.RunPeriod = CType(PeriodList.SelectedItem, System.Data.DataRowView).Item(0).ToString
        PeriodSelected = True
        Me.Close()

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
