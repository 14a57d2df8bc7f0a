' Drives the Periods form as a user does: it finds the list and the select button by control name,
' picks an entry and clicks. It then checks the Shared Periods.PeriodSelected flag and
' UpdaterConnectionString.RunPeriod. The first test stores three periods and deletes one, so two
' are listed and 2026 is at index 1. The second resets the Shared flag first, since it outlives
' earlier tests, and expects the form to stay visible when nothing is listed.
Imports System.Windows.Forms
Imports DevExpress.Xpo
Imports FundAccountingSys.Win
Imports Xunit

Public Class PeriodsTests
    <Fact>
    Public Sub PeriodsListsTheLiveIntervalsInOrderAndTheChosenOneBecomesTheRunPeriod()
        Dim db As New TestDatabase(onServer:=True)
        Dim uow As UnitOfWork = db.NewSession()
        Dim later As New Period(uow) With {.Interval = 2026}
        Dim earlier As New Period(uow) With {.Interval = 2025}
        Dim removed As New Period(uow) With {.Interval = 2020}
        uow.CommitChanges()
        removed.Delete()
        uow.CommitChanges()

        Using form As New Periods()
            form.Show()
            Dim list As ListBox = CType(form.Controls.Find("PeriodList", True)(0), ListBox)
            Assert.Equal(2, list.Items.Count)
            list.SelectedIndex = 1
            CType(form.Controls.Find("Button2", True)(0), Button).PerformClick()
        End Using
        Assert.True(Periods.PeriodSelected)
        Assert.Equal(2026, UpdaterConnectionString.RunPeriod)
    End Sub

    <Fact>
    Public Sub SelectWithNoPeriodListedChoosesNoneAndLeavesTheListOpen()
        Dim db As New TestDatabase(onServer:=True)
        Periods.PeriodSelected = False
        Using form As New Periods()
            form.Show()
            CType(form.Controls.Find("Button2", True)(0), Button).PerformClick()
            Assert.True(form.Visible)
        End Using
        Assert.False(Periods.PeriodSelected)
    End Sub
End Class
