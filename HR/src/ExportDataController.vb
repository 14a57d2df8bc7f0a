' Exports attendance records to text files through an XAF view controller whose current object
' holds the export settings: a folder, a start and end date, and a template string. The browse
' actions fill in the folder, and the default-formula actions fill in the template. The export
' actions read those settings, query matching records in date order and write one line per record,
' or per punch, into ClockData.txt or TimeAttendanceData.txt. Each line is built by scanning the
' template from left to right: recognized letters are replaced by formatted record fields and
' their runs are consumed, while any other character is copied as it is. The handlers convert
' View.CurrentObject to the settings type, so each action needs its view to show that type.
Imports DevExpress.ExpressApp
Imports System.Windows.Forms
Imports System.IO
Imports DevExpress.Xpo.DB
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors


Partial Public Class ExportDataController
    Inherits ViewController

    ''' <summary>
    ''' Builds the designer components and then registers the actions they contain; the Execute
    ''' handlers below are bound to those actions by their Handles clauses.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Target required Views (via the TargetXXX properties) and create their Actions.
        RegisterActions(components)
    End Sub
    Protected Overrides Sub OnFrameAssigned()
        MyBase.OnFrameAssigned()
        ' Perform various tasks depending on the target Frame.
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' Perform various tasks depending on the target View.
    End Sub
    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()
        ' Access and customize the target View control.
    End Sub
    Protected Overrides Sub OnDeactivated()
        ' Unsubscribe from previously subscribed events and release other references and resources.
        MyBase.OnDeactivated()
    End Sub


    ''' <summary>
    ''' Lets the user pick the output folder for the clock-data export and stores it in the current
    ''' ExportClockData's FolderPath. The dialog starts at the desktop and cannot create new
    ''' folders; if the user cancels, FolderPath keeps its previous value.
    ''' </summary>
    Private Sub BrowseFolderForClockData_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles BrowseFolderForClockData.Execute
        Dim x As ExportClockData
        x = View.CurrentObject
        Dim dlg As New System.Windows.Forms.FolderBrowserDialog()
        With dlg
            .Description = "Please browse to your directory"
            .ShowNewFolderButton = False
            .RootFolder = Environment.SpecialFolder.Desktop
            .SelectedPath = My.Computer.FileSystem.SpecialDirectories.Desktop
            If (.ShowDialog() = DialogResult.OK) Then
                x.FolderPath = .SelectedPath
            End If
        End With
    End Sub
    ''' <summary>
    ''' Writes one line for each ClockData record whose ActionDate falls in the settings' date
    ''' range, shaped by the settings' template, into ClockData.txt in the chosen folder. Pending
    ''' edits are committed first, the file is rewritten from empty, and the object space is
    ''' committed and refreshed again after the file is closed.
    ''' </summary>
    Private Sub Export_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ExportClockDataFile.Execute
        ' Commits the underlying XPO session and the object space, so the settings edited in the
        ' view are saved before they are read back below.
        Dim se As Session = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session
        se.CommitTransaction()
        ObjectSpace.CommitChanges()

        Dim temp As ExportClockData
        temp = View.CurrentObject

        ' FolderPath must be set: ToString on a null value throws here, and an empty string makes
        ' the Substring call below throw because its start index becomes -1.
        Dim filepath As String = temp.FolderPath.ToString

        ' Adds the file name with exactly one separator: a path that already ends in a backslash,
        ' such as a drive root, gets the name appended directly, and any other path gets a
        ' backslash first.
        If filepath.Substring(filepath.Length() - 1) = "\" Then
            filepath = filepath & "ClockData.txt"
        Else
            filepath = filepath & "\" & "ClockData.txt"
        End If


        Dim fs As StreamWriter


        ' An existing file is deleted before it is created again, so each export replaces the
        ' previous file's content instead of adding to it.
        If File.Exists(filepath) = False Then
            fs = File.CreateText(filepath)
        Else
            File.Delete(filepath)
            fs = File.CreateText(filepath)
        End If
        ' The Finally block closes the writer even when the query or the formatting throws, which
        ' flushes the lines already written and releases the file; the commit, refresh and message
        ' after End Try run only on success.
        Try

        ' Tells SQL Server to read date strings in year-month-day order, which matches the order
        ' in which the criteria text below is assembled.
        se.ExecuteNonQuery("SET DATEFORMAT ymd")

        Dim op As CriteriaOperator
        ' Selects records from 00:00:01 on StartDate through 23:59:59 on EndDate, so both end days
        ' are included. Month and day come from a plain integer ToString, so a month of 3 and a
        ' day of 5 appear as '-3-5' with no leading zeros.
        op = CriteriaOperator.Parse("ActionDate >= '" & temp.StartDate.Year.ToString & "-" & temp.StartDate.Month.ToString & "-" & temp.StartDate.Day.ToString & " 00:00:01' and ActionDate <= '" & temp.EndDate.Year.ToString & "-" & temp.EndDate.Month.ToString & "-" & temp.EndDate.Day.ToString & " 23:59:59'")

        ' Loads ClockData through the same object space; the filter is set between
        ' BeginUpdateCriteria and EndUpdateCriteria as a single update, and the ascending sort on
        ' ActionDate makes the file list records in time order.
        Dim xp As New CollectionSource(ObjectSpace, GetType(ClockData))
        xp.BeginUpdateCriteria()
        xp.Criteria.Add("ClockData", op)
        xp.EndUpdateCriteria()
        xp.Sorting.Add(New SortProperty("ActionDate", SortingDirection.Ascending))

        ' TextFileSetting is the line template; content collects one line and is cleared after
        ' each record is written.
        Dim FileSetting As String = temp.TextFileSetting.ToString
        Dim content As String = ""
        For Each x In xp.List
            Dim v As ClockData = x


            Dim i As Integer
            ' Walks the template with i; cases that consume several letters advance i themselves,
            ' and Next i then moves past the last letter consumed. Tracing the default template
            ' 'YYYYMMDD hh:mm:ss A UUUU TT': YYYY at positions 0 to 3 gives the four-digit year,
            ' MM at 4 and DD at 6 give month and day, the space is copied, hh, mm and ss give the
            ' time with the colons copied, A at 18 gives the action type, UUUU at 20 gives a
            ' four-digit card number and TT at 25 gives a two-digit device id.
            For i = 0 To FileSetting.Length - 1
                Select Case FileSetting(i)
                    ' A Y chooses between a four-digit and a two-digit year by looking three
                    ' characters ahead. If that position is also Y, it writes yyyy and consumes
                    ' four letters; otherwise it writes yy and consumes two. With 'YY-MM',
                    ' position 3 is M, so the line starts with the two-digit year and i moves to
                    ' 1, leaving the dash to be copied. Near the end of the template, where there
                    ' is no fourth position, only a following Y is accepted; a lone trailing Y
                    ' shows an error box, writes nothing for itself, and the scan continues.
                    Case "Y"
                        If i + 3 >= FileSetting.Length Then

                            If i + 1 < FileSetting.Length AndAlso FileSetting(i + 1) = "Y" Then
                                content = content & v.ActionDate.ToString("yy")
                                i = i + 1
                            Else
                                XtraMessageBox.Show("Error")
                            End If

                        Else
                            If FileSetting(i + 3) = "Y" Then
                                content = content & v.ActionDate.ToString("yyyy")
                                i = i + 3
                            Else
                                content = content & v.ActionDate.ToString("yy")
                                i = i + 1
                            End If

                        End If

                    ' M, D, h, m and s each write a two-digit field and always consume two
                    ' template characters, whatever the second character is. A single M followed
                    ' by a dash therefore consumes the dash too.
                    Case "M"
                        content = content & v.ActionDate.ToString("MM")
                        i = i + 1
                    Case "D"
                        content = content & v.ActionDate.ToString("dd")
                        i = i + 1
                    ' A run of A letters sets the zero-padding width for ActionType through a
                    ' custom numeric format. Each extra A adds a 0, so 'A' gives '0' and 'AAA'
                    ' gives '000', which turns a value of 1 into '001'. count is the number of
                    ' extra letters and is added to i so the whole run is consumed.
                    Case "A"
                        Dim count As Integer = 0
                        Dim frm As String = "0"
                        Dim j As Integer
                        For j = i + 1 To FileSetting.Length - 1
                            If FileSetting(j) = "A" Then
                                count = count + 1
                                frm = frm & "0"
                            Else
                                Exit For
                            End If
                        Next j
                        content = content & v.ActionType.ToString(frm)
                        i = i + count
                    ' h uses the HH specifier, so hours are written on the 24-hour clock.
                    Case "h"
                        content = content & v.ActionDate.ToString("HH")

                        i = i + 1
                    Case "m"
                        content = content & v.ActionDate.ToString("mm")

                        i = i + 1
                    Case "s"
                        content = content & v.ActionDate.ToString("ss")

                        i = i + 1
                    ' T always writes DeviceId with at least two digits and consumes two
                    ' characters, so a device id of 7 becomes '07'.
                    Case "T"
                        Dim frm As String = "00"
                        content = content & v.DeviceId.ToString(frm)

                        i = i + 1
                    ' A run of U letters pads EmployeeCardId the same way A pads the action type.
                    ' 'UUUU' builds the format '0000', so card 42 becomes '0042', and i skips the
                    ' three extra U letters. A value wider than the run is written in full,
                    ' because 0 placeholders set only a minimum width.
                    Case "U"
                        Dim count As Integer = 0
                        Dim frm As String = "0"
                        Dim j As Integer
                        For j = i + 1 To FileSetting.Length - 1
                            If FileSetting(j) = "U" Then
                                count = count + 1
                                frm = frm & "0"
                            Else
                                Exit For
                            End If
                        Next j
                        content = content & v.EmployeeCardId.ToString(frm)
                        i = i + count

                    ' Any other character is copied to the line unchanged, including spaces,
                    ' colons and letters not handled above, such as a lowercase y.
                    Case Else

                        content = content & FileSetting(i)

                End Select

            Next i

            ' Each record's line is written with a line terminator, and content is reset so the
            ' next record starts from an empty line.
            fs.Write(content)
            fs.WriteLine()
            content = ""
        Next x
        Finally
            fs.Close()
        End Try
        ' After the file is closed, the object space is committed and refreshed, and then a
        ' message box confirms the export to the user.
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
        XtraMessageBox.Show("تم تصدير الملف بنجاح")
    End Sub

    ''' <summary>
    ''' Exports the TimesEmployeeTable rows whose DateOfIn falls in the range to
    ''' TimeAttendanceData.txt, with the same commit, file-replacement and template rules as the
    ''' clock export. Here each row can yield up to four lines, one per punch, in the fixed order
    ''' action in, break out, break in, action out. The A letters write a symbol taken from the
    ''' settings object instead of a number.
    ''' </summary>
    Private Sub ExportTimeAttendanceDataFile_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ExportTimeAttendanceDataFile.Execute
        Dim se As Session = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session
        se.CommitTransaction()
        ObjectSpace.CommitChanges()

        Dim temp As ExportTimeAttendanceData
        temp = View.CurrentObject

        Dim filepath As String = temp.FolderPath.ToString

        If filepath.Substring(filepath.Length() - 1) = "\" Then
            filepath = filepath & "TimeAttendanceData.txt"
        Else
            filepath = filepath & "\" & "TimeAttendanceData.txt"
        End If

        Dim fs As StreamWriter


        If File.Exists(filepath) = False Then
            fs = File.CreateText(filepath)
        Else
            File.Delete(filepath)
            fs = File.CreateText(filepath)
        End If
        Try

        se.ExecuteNonQuery("SET DATEFORMAT ymd")

        Dim op As CriteriaOperator
        ' The range filters on DateOfIn only, so a row whose DateOfOut lies after EndDate is still
        ' exported, including its action-out line.
        op = CriteriaOperator.Parse("DateOfIn >= '" & temp.StartDate.Year.ToString & "-" & temp.StartDate.Month.ToString & "-" & temp.StartDate.Day.ToString & " 00:00:01' and DateOfIn <= '" & temp.EndDate.Year.ToString & "-" & temp.EndDate.Month.ToString & "-" & temp.EndDate.Day.ToString & " 23:59:59'")

        Dim xp As New CollectionSource(ObjectSpace, GetType(TimesEmployeeTable))
        xp.BeginUpdateCriteria()
        xp.Criteria.Add("TimesEmployeeTable", op)
        xp.EndUpdateCriteria()
        xp.Sorting.Add(New SortProperty("DateOfIn", SortingDirection.Ascending))

        Dim FileSetting As String = temp.TextFileSetting.ToString
        Dim content As String = ""
        For Each x In xp.List
            Dim v As TimesEmployeeTable = x



            ' The action-in line is written only when ActionIn is set and ActionInText is
            ' non-empty; its date and its time both come from DateOfIn.
            If IsNothing(v.ActionIn) = False And v.ActionInText <> "" Then
                Dim i As Integer
                For i = 0 To FileSetting.Length - 1
                    Select Case FileSetting(i)
                        Case "Y"
                            If i + 3 >= FileSetting.Length Then

                                If i + 1 < FileSetting.Length AndAlso FileSetting(i + 1) = "Y" Then
                                    content = content & v.DateOfIn.ToString("yy")
                                    i = i + 1
                                Else
                                    XtraMessageBox.Show("Error")
                                End If

                            Else
                                If FileSetting(i + 3) = "Y" Then
                                    content = content & v.DateOfIn.ToString("yyyy")
                                    i = i + 3
                                Else
                                    content = content & v.DateOfIn.ToString("yy")
                                    i = i + 1
                                End If

                            End If

                        Case "M"
                            content = content & v.DateOfIn.ToString("MM")
                            i = i + 1
                        Case "D"
                            content = content & v.DateOfIn.ToString("dd")
                            i = i + 1
                        ' The run of A letters is consumed as in the clock export, but the line
                        ' receives the settings' ActionInSymbol text as it is, so the length of
                        ' the run does not change what is written.
                        Case "A"
                            Dim count As Integer = 0
                            Dim frm As String = "0"
                            Dim j As Integer
                            For j = i + 1 To FileSetting.Length - 1
                                If FileSetting(j) = "A" Then
                                    count = count + 1
                                    frm = frm & "0"
                                Else
                                    Exit For
                                End If
                            Next j
                            content = content & temp.ActionInSymbol
                            i = i + count
                        Case "h"
                            content = content & v.DateOfIn.ToString("HH")

                            i = i + 1
                        Case "m"
                            content = content & v.DateOfIn.ToString("mm")

                            i = i + 1
                        Case "s"
                            content = content & v.DateOfIn.ToString("ss")

                            i = i + 1


                        ' EmployeeCardNo is padded to the length of the U run, as the card id is
                        ' in the clock export.
                        Case "U"
                            Dim count As Integer = 0
                            Dim frm As String = "0"
                            Dim j As Integer
                            For j = i + 1 To FileSetting.Length - 1
                                If FileSetting(j) = "U" Then
                                    count = count + 1
                                    frm = frm & "0"
                                Else
                                    Exit For
                                End If
                            Next j
                            content = content & v.EmployeeCardNo.ToString(frm)
                            i = i + count

                        ' There is no T case in this export, so a T in the template is copied
                        ' literally; the default formula for this export leaves T out.
                        Case Else

                            content = content & FileSetting(i)

                    End Select

                Next i

                fs.Write(content)
                fs.WriteLine()
                content = ""



            End If

            ' The break-out line takes year, month and day from DateOfIn but hours, minutes and
            ' seconds from BreakOut's parts, each padded with '00'. A break-out of 9 hours and 5
            ' minutes therefore gives '09:05' for an 'hh:mm' template.
            If IsNothing(v.BreakOut) = False And v.BreakOutText <> "" Then
                Dim i As Integer
                For i = 0 To FileSetting.Length - 1
                    Select Case FileSetting(i)
                        Case "Y"
                            If i + 3 >= FileSetting.Length Then

                                If i + 1 < FileSetting.Length AndAlso FileSetting(i + 1) = "Y" Then
                                    content = content & v.DateOfIn.ToString("yy")
                                    i = i + 1
                                Else
                                    XtraMessageBox.Show("Error")
                                End If

                            Else
                                If FileSetting(i + 3) = "Y" Then
                                    content = content & v.DateOfIn.ToString("yyyy")
                                    i = i + 3
                                Else
                                    content = content & v.DateOfIn.ToString("yy")
                                    i = i + 1
                                End If

                            End If

                        Case "M"
                            content = content & v.DateOfIn.ToString("MM")
                            i = i + 1
                        Case "D"
                            content = content & v.DateOfIn.ToString("dd")
                            i = i + 1
                        Case "A"
                            Dim count As Integer = 0
                            Dim frm As String = "0"
                            Dim j As Integer
                            For j = i + 1 To FileSetting.Length - 1
                                If FileSetting(j) = "A" Then
                                    count = count + 1
                                    frm = frm & "0"
                                Else
                                    Exit For
                                End If
                            Next j
                            ' BreakOutSymbol marks this line as a break-out punch.
                            content = content & temp.BreakOutSymbol
                            i = i + count
                        Case "h"
                            content = content & v.BreakOut.Hours.ToString("00")

                            i = i + 1
                        Case "m"
                            content = content & v.BreakOut.Minutes.ToString("00")

                            i = i + 1
                        Case "s"
                            content = content & v.BreakOut.Seconds.ToString("00")

                            i = i + 1


                        Case "U"
                            Dim count As Integer = 0
                            Dim frm As String = "0"
                            Dim j As Integer
                            For j = i + 1 To FileSetting.Length - 1
                                If FileSetting(j) = "U" Then
                                    count = count + 1
                                    frm = frm & "0"
                                Else
                                    Exit For
                                End If
                            Next j
                            content = content & v.EmployeeCardNo.ToString(frm)
                            i = i + count

                        Case Else

                            content = content & FileSetting(i)

                    End Select

                Next i

                fs.Write(content)
                fs.WriteLine()
                content = ""


            End If


            ' The break-in line follows the same rules as the break-out line, using BreakIn's
            ' parts for the time and BreakInSymbol for the A run.
            If IsNothing(v.BreakIn) = False And v.BreakInText <> "" Then
                Dim i As Integer
                For i = 0 To FileSetting.Length - 1
                    Select Case FileSetting(i)
                        Case "Y"
                            If i + 3 >= FileSetting.Length Then

                                If i + 1 < FileSetting.Length AndAlso FileSetting(i + 1) = "Y" Then
                                    content = content & v.DateOfIn.ToString("yy")
                                    i = i + 1
                                Else
                                    XtraMessageBox.Show("Error")
                                End If

                            Else
                                If FileSetting(i + 3) = "Y" Then
                                    content = content & v.DateOfIn.ToString("yyyy")
                                    i = i + 3
                                Else
                                    content = content & v.DateOfIn.ToString("yy")
                                    i = i + 1
                                End If

                            End If

                        Case "M"
                            content = content & v.DateOfIn.ToString("MM")
                            i = i + 1
                        Case "D"
                            content = content & v.DateOfIn.ToString("dd")
                            i = i + 1
                        Case "A"
                            Dim count As Integer = 0
                            Dim frm As String = "0"
                            Dim j As Integer
                            For j = i + 1 To FileSetting.Length - 1
                                If FileSetting(j) = "A" Then
                                    count = count + 1
                                    frm = frm & "0"
                                Else
                                    Exit For
                                End If
                            Next j
                            content = content & temp.BreakInSymbol
                            i = i + count
                        Case "h"
                            content = content & v.BreakIn.Hours.ToString("00")

                            i = i + 1
                        Case "m"
                            content = content & v.BreakIn.Minutes.ToString("00")

                            i = i + 1
                        Case "s"
                            content = content & v.BreakIn.Seconds.ToString("00")

                            i = i + 1


                        Case "U"
                            Dim count As Integer = 0
                            Dim frm As String = "0"
                            Dim j As Integer
                            For j = i + 1 To FileSetting.Length - 1
                                If FileSetting(j) = "U" Then
                                    count = count + 1
                                    frm = frm & "0"
                                Else
                                    Exit For
                                End If
                            Next j
                            content = content & v.EmployeeCardNo.ToString(frm)
                            i = i + count

                        Case Else

                            content = content & FileSetting(i)

                    End Select

                Next i

                fs.Write(content)
                fs.WriteLine()
                content = ""

            End If

            ' The action-out line takes both its date and its time from DateOfOut and its A symbol
            ' from ActionOutSymbol, so it can fall on a later day than the in line of the same
            ' row.
            If IsNothing(v.ActionOut) = False And v.ActionOutText <> "" Then
                Dim i As Integer
                For i = 0 To FileSetting.Length - 1
                    Select Case FileSetting(i)
                        Case "Y"
                            If i + 3 >= FileSetting.Length Then

                                If i + 1 < FileSetting.Length AndAlso FileSetting(i + 1) = "Y" Then
                                    content = content & v.DateOfOut.ToString("yy")
                                    i = i + 1
                                Else
                                    XtraMessageBox.Show("Error")
                                End If

                            Else
                                If FileSetting(i + 3) = "Y" Then
                                    content = content & v.DateOfOut.ToString("yyyy")
                                    i = i + 3
                                Else
                                    content = content & v.DateOfOut.ToString("yy")
                                    i = i + 1
                                End If

                            End If

                        Case "M"
                            content = content & v.DateOfOut.ToString("MM")
                            i = i + 1
                        Case "D"
                            content = content & v.DateOfOut.ToString("dd")
                            i = i + 1
                        Case "A"
                            Dim count As Integer = 0
                            Dim frm As String = "0"
                            Dim j As Integer
                            For j = i + 1 To FileSetting.Length - 1
                                If FileSetting(j) = "A" Then
                                    count = count + 1
                                    frm = frm & "0"
                                Else
                                    Exit For
                                End If
                            Next j
                            content = content & temp.ActionOutSymbol
                            i = i + count

                        Case "h"
                            content = content & v.DateOfOut.ToString("HH")

                            i = i + 1
                        Case "m"
                            content = content & v.DateOfOut.ToString("mm")

                            i = i + 1
                        Case "s"
                            content = content & v.DateOfOut.ToString("ss")

                            i = i + 1


                        Case "U"
                            Dim count As Integer = 0
                            Dim frm As String = "0"
                            Dim j As Integer
                            For j = i + 1 To FileSetting.Length - 1
                                If FileSetting(j) = "U" Then
                                    count = count + 1
                                    frm = frm & "0"
                                Else
                                    Exit For
                                End If
                            Next j
                            content = content & v.EmployeeCardNo.ToString(frm)
                            i = i + count

                        Case Else

                            content = content & FileSetting(i)

                    End Select

                Next i

                fs.Write(content)
                fs.WriteLine()
                content = ""
            End If


        Next x


        Finally
            ' Closing the writer in Finally flushes everything written so far, even if a row fails
            ' partway through; only a full run reaches the commit and the message below.
            fs.Close()
        End Try
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
        XtraMessageBox.Show("تم تصدير الملف بنجاح")
    End Sub

    ''' <summary>
    ''' Uses the same folder picker as the clock-data action, storing the chosen path on the current
    ''' ExportTimeAttendanceData; cancelling leaves FolderPath unchanged.
    ''' </summary>
    Private Sub BrowseFolderForTimeAttendace_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles BrowseFolderForTimeAttendace.Execute
        Dim x As ExportTimeAttendanceData
        x = View.CurrentObject
        Dim dlg As New System.Windows.Forms.FolderBrowserDialog()
        With dlg
            .Description = "Please browse to your directory"
            .ShowNewFolderButton = False
            .RootFolder = Environment.SpecialFolder.Desktop
            .SelectedPath = My.Computer.FileSystem.SpecialDirectories.Desktop
            If (.ShowDialog() = DialogResult.OK) Then
                x.FolderPath = .SelectedPath
            End If
        End With
    End Sub

    ''' <summary>
    ''' Resets the clock template to its default. With an ActionType of 1, card 42 and device 7, a
    ''' line becomes the yyyyMMdd date and the HH:mm:ss time followed by ' 1 0042 07'.
    ''' </summary>
    Private Sub DefaultFormulaForClockData_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles DefaultFormulaForClockData.Execute
        Dim x As ExportClockData
        x = View.CurrentObject
        x.TextFileSetting = "YYYYMMDD hh:mm:ss A UUUU TT"
    End Sub

    ''' <summary>
    ''' The time-attendance default has no TT device field, because this export has no T case; its A
    ''' position holds the punch symbol for each line.
    ''' </summary>
    Private Sub DefaultFormulaForTimeAttendace_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles DefaultFormulaForTimeAttendace.Execute
        Dim x As ExportTimeAttendanceData
        x = View.CurrentObject
        x.TextFileSetting = "YYYYMMDD hh:mm:ss A UUUU"

    End Sub

End Class
