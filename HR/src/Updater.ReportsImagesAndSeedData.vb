' Seeds and refreshes data for the HR module during a database update. Advertisement images are
' pulled from an FTP folder into HrMainPage rows, and report layouts embedded as .repx resources
' are loaded into HRReports records. Initial lookup, settings, device and tax records are also
' created, some of them read from comma-separated files under Data. Everything is created in the
' updater's ObjectSpace and is saved when that space is committed. Failures are either swallowed
' or shown in a message box, so one failing section does not stop the rest.
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Updating
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports System.Reflection
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.XtraReports.UI
Imports DevExpress.ExpressApp.Security.Strategy
Imports System.IO
Partial Public Class Updater
    Inherits ModuleUpdater
#Region "Update Data For All Systems"

    ''' <summary>
    ''' Creates one HrMainPage row that pairs an image with its serial number; nothing is committed
    ''' here.
    ''' </summary>
    Private Sub AddImages(ByVal Image As System.Drawing.Image, ByVal serialNo As Integer)
        Dim MainPageImageS = ObjectSpace.CreateObject(Of HR.HrMainPage)()
        MainPageImageS.SerialNo = serialNo
        MainPageImageS.Image = Image
    End Sub

    ''' <summary>
    ''' Lists the FTP folder, empties HrMainPage, then adds one row per listed image. The delete
    ''' runs before any download, so an exception later in the loop leaves the table empty or partly
    ''' filled, and the empty Catch hides it.
    ''' </summary>
    Private Sub refreshAdvImages()
        Try
            Dim ftpRequest As System.Net.FtpWebRequest = System.Net.WebRequest.Create("ftp://ftp.vendor.example/adv_images/")
            ftpRequest.Method = System.Net.WebRequestMethods.Ftp.ListDirectoryDetails
            ftpRequest.Credentials = New System.Net.NetworkCredential("ftpuser@vendor.example", "<FTP_PASSWORD>")
            Dim ftpResponse As System.Net.FtpWebResponse = ftpRequest.GetResponse
            Dim ftpStream As System.IO.Stream = ftpResponse.GetResponseStream
            Dim ftpReader As System.IO.StreamReader = New System.IO.StreamReader(ftpStream)
            Dim fileContext As String
            Dim directories() As String
            fileContext = ftpReader.ReadToEnd()
            ' Splitting on carriage return gives one detail line per entry; the Trim below removes
            ' the line feed left at the start of each piece.
            directories = fileContext.Split(Chr(13))
            ExecuteNonQueryCommand("Delete from HrMainPage", True)
            For Each s As String In directories
                ' Remove unwanted control characters.
                s = s.Trim
                Dim entryName As String = s
                ' Only detail lines longer than 64 characters are used, and the four characters
                ' starting at position 62 are taken as the entry name. That name must be numeric
                ' because it becomes both the file name and the serial number: "0007" downloads
                ' 0007.jpg and stores it with SerialNo 7.
                If entryName.Length > 64 Then
                    entryName = entryName.Substring(62, 4)
                    ' Excludes the current and parent directory markers.
                    If entryName <> ".." And entryName <> "." Then
                        Dim advImage As System.Drawing.Image = System.Drawing.Image.FromStream(GetJpgImage(entryName))

                        ' Integer.Parse throws on a non-numeric name, which ends the whole loop
                        ' through the outer Catch.
                        AddImages(advImage, Integer.Parse(entryName))

                    End If
                End If
            Next
            ftpReader.Close()
            ftpResponse.Close()

        Catch ex As Exception

        End Try
        ' Runs whether or not the refresh succeeded, adding one AdvImages object on every call.
        Dim NewAdvImages = ObjectSpace.CreateObject(Of HR.AdvImages)()
    End Sub
    ''' <summary>
    ''' Downloads one image in binary mode, with KeepAlive off so each download uses its own
    ''' connection. Callers pass the id without an extension. The MemoryStream holding the bytes is
    ''' returned typed as Object, and any FTP error propagates to the caller.
    ''' </summary>
    Public Function GetJpgImage(ImageID As String) As Object
        Dim ImageLink As String = ImageID.ToString & ".jpg"
        Dim ftpRequest As System.Net.FtpWebRequest = System.Net.WebRequest.Create("ftp://ftp.vendor.example/adv_images/" & ImageLink)
        ftpRequest.Credentials = New System.Net.NetworkCredential("ftpuser@vendor.example", "<FTP_PASSWORD>")
        ftpRequest.UseBinary = True
        ftpRequest.KeepAlive = False
        ftpRequest.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
        Dim ms As New MemoryStream
        Dim ftpResponse As System.Net.FtpWebResponse = ftpRequest.GetResponse
        Using ftpStream As System.IO.Stream = ftpResponse.GetResponseStream
            ' The bytes are copied into memory so they outlive the response stream, which is
            ' disposed at End Using.
            ftpStream.CopyTo(ms)
            ftpStream.Close()
            Return ms
        End Using

    End Function
    ''' <summary>
    ''' Finds an HRReports record by name or creates one. In both cases it reloads the layout from
    ''' the embedded resource "HR.&lt;name&gt;.repx" and overwrites the Arabic name, the report type
    ''' and ShowReport, so running it again refreshes an existing report. A missing resource or a
    ''' failed load is ignored by the empty Catch.
    ''' </summary>
    Private Sub UpdateReport(ByVal reportName As String, ByVal arabicReportName As String, Optional ByVal ShowReport As Boolean = True)
        Try
            Dim rep As HRReports = ObjectSpace.FindObject(Of HRReports)(New BinaryOperator("ReportName", reportName))
            If rep Is Nothing Then
                rep = ObjectSpace.CreateObject(Of HRReports)()
                Using Report As New XafReport
                    Report.ObjectSpace = ObjectSpace
                    ' The resource name must match the root namespace prefix and the .repx file
                    ' name exactly for the stream to be found.
                    Using layout As System.IO.Stream = Me.GetType.Assembly.GetManifestResourceStream("HR." & reportName & ".repx")
                        Report.LoadLayout(layout)
                    End Using
                    Report.ReportName = reportName
                    rep.SaveReport(Report)
                End Using
                rep.ArabicReportName = arabicReportName
                rep.ReportType = HRReports.ReportTypeList.HR
                rep.ShowReport = ShowReport
            Else
                ' An existing record goes through the same steps as a new one, so its stored
                ' layout is replaced and ShowReport is reset to the argument, which defaults to
                ' True.
                Using Report As New XafReport
                    Report.ObjectSpace = ObjectSpace
                    Using layout As System.IO.Stream = Me.GetType.Assembly.GetManifestResourceStream("HR." & reportName & ".repx")
                        Report.LoadLayout(layout)
                    End Using
                    Report.ReportName = reportName
                    rep.SaveReport(Report)
                End Using
                rep.ArabicReportName = arabicReportName
                rep.ReportType = HRReports.ReportTypeList.HR
                rep.ShowReport = ShowReport
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Create-only counterpart of UpdateReport: an existing record is left untouched, and
    ''' ShowReport is never set.
    ''' </summary>
    Private Sub CreateReport(ByVal reportName As String, ByVal arabicReportName As String)
        Try
            Dim rep As HRReports = ObjectSpace.FindObject(Of HRReports)(New BinaryOperator("ReportName", reportName))
            If rep Is Nothing Then
                rep = ObjectSpace.CreateObject(Of HRReports)()
                Using Report As New XafReport
                    Report.ObjectSpace = ObjectSpace
                    Using layout As System.IO.Stream = Me.GetType.Assembly.GetManifestResourceStream("HR." & reportName & ".repx")
                        Report.LoadLayout(layout)
                    End Using
                    Report.ReportName = reportName
                    rep.SaveReport(Report)
                End Using
                rep.ArabicReportName = arabicReportName
                rep.ReportType = HRReports.ReportTypeList.HR
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub updateCalendarTable()
    End Sub

    ''' <summary>
    ''' Seeds lookup data in independent Try blocks that each show a message on failure, so later
    ''' sections still run. Objects are created without checking for existing ones, so a second run
    ''' adds duplicates. Audit fields use the user named Admin, which is Nothing if no such user
    ''' exists.
    ''' </summary>
    Private Sub updateImportants()
        Dim targetFilePath As String = ""
        Dim spr As String = ","
        Dim recs As String()
        Dim currentUser As SecuritySystemUser = ObjectSpace.FindObject(Of SecuritySystemUser)(New BinaryOperator("UserName", "Admin"))
        Try  'LicenseProgramType
            Dim newLicenseProgramType As LicenseProgramType = ObjectSpace.CreateObject(Of LicenseProgramType)
            newLicenseProgramType.SerialNo = 0
            newLicenseProgramType.Name = "Not Licensed"
            newLicenseProgramType.LUUser = currentUser
            newLicenseProgramType.CRUser = currentUser
            newLicenseProgramType.LUDate = Date.Now
            newLicenseProgramType.CRDate = Date.Now
            ' reading text file and filling new table-------------------
            targetFilePath = "Data\License.txt"
            ' The relative path is resolved against the current working directory. Each line holds
            ' serial, navigation name, Arabic name and visible flag. Single quotes are stripped
            ' and the strings are converted implicitly to the property types, so a line such as
            ' '3','Staff','x','True' gives SerialNo 3 and Visible True, while an unconvertible
            ' field ends the section.
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(targetFilePath)
                MyReader.SetDelimiters(New String() {spr})
                While Not MyReader.EndOfData
                    recs = MyReader.ReadFields
                    Dim newLicenseProgramDescription = ObjectSpace.CreateObject(Of LicenseProgramDescription)
                    newLicenseProgramDescription.SerialNo = Replace(recs(0), "'", "")
                    newLicenseProgramDescription.NavigationName = Replace(recs(1), "'", "")
                    newLicenseProgramDescription.ArabicName = Replace(recs(2), "'", "")
                    newLicenseProgramDescription.Visible = Replace(recs(3), "'", "")
                    ' Every description is attached to the type with SerialNo 0 created above.
                    newLicenseProgramDescription.LicenseProgramType = ObjectSpace.FindObject(Of LicenseProgramType)(New BinaryOperator("SerialNo", 0))
                    newLicenseProgramDescription.LUUser = currentUser
                    newLicenseProgramDescription.CRUser = currentUser
                    newLicenseProgramDescription.LUDate = Date.Now
                    newLicenseProgramDescription.CRDate = Date.Now
                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling License")
        End Try

        Try  'GeneralSetting
            ' A single settings record, with SerialNo 1, linked to the serial-0 license type.
            Dim i = ObjectSpace.CreateObject(Of GeneralSetting)

            i.SerialNo = 1
            i.LicenseSystemType = ObjectSpace.FindObject(Of LicenseProgramType)(New BinaryOperator("SerialNo", 0))
            i.LUUser = currentUser
            i.CRUser = currentUser
            i.LUDate = Date.Now
            i.CRDate = Date.Now
        Catch ex As Exception
            MsgBox("Error in filling General Setting")
        End Try

        Try  'DeviceManagement
            ' Default attendance device record of the ZK model, reached over IP on port 4370.
            Dim newDeviceManagement = ObjectSpace.CreateObject(Of DeviceManagement)
            newDeviceManagement.SerialNo = 1
            newDeviceManagement.DeviceNo = 0
            newDeviceManagement.Model = DeviceManagement.ModelList.ZK
            newDeviceManagement.ConnectionType = DeviceManagement.ConnectionTypeList.IP
            newDeviceManagement.IP = "10.0.0.201"
            newDeviceManagement.Port = "4370"

        Catch ex As Exception
            MsgBox("Error in filling Device Management")
        End Try

        ' -----------------TimesEmployeeTableView
        Try  'TimesEmployeeTableView
            Dim newTimesEmployeeTableView As TimesEmployeeTableView = ObjectSpace.CreateObject(Of TimesEmployeeTableView)()
            newTimesEmployeeTableView.SerialNo = 1
        Catch ex As Exception
            MsgBox("Error in filling Time Employee Table View")
        End Try

        '----------------------------------------------------------
        Try  'BonusesAndDeductionsKind
            ' Same four-column layout as the license file: serial, native name, foreign name and
            ' allowance type, with quotes stripped.
            targetFilePath = "Data\BonusH.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(targetFilePath)
                MyReader.SetDelimiters(New String() {spr})
                While Not MyReader.EndOfData
                    recs = MyReader.ReadFields
                    Dim NewBonusesAndDeductionsKind = ObjectSpace.CreateObject(Of BonusesAndDeductionsKind)
                    NewBonusesAndDeductionsKind.SerialNo = Replace(recs(0), "'", "")
                    NewBonusesAndDeductionsKind.NativeName = Replace(recs(1), "'", "")
                    NewBonusesAndDeductionsKind.ForigenName = Replace(recs(2), "'", "")
                    NewBonusesAndDeductionsKind.AllowanceType = Replace(recs(3), "'", "")
                    NewBonusesAndDeductionsKind.LUUser = currentUser
                    NewBonusesAndDeductionsKind.CRUser = currentUser
                    NewBonusesAndDeductionsKind.LUDate = Date.Now
                    NewBonusesAndDeductionsKind.CRDate = Date.Now
                End While
            End Using
        Catch ex As Exception
            MsgBox("Error in filling Bonuses And Deductions Kinds")
        End Try


        Try   'Taxes
            ' One tax law record with fixed serial, year, law number and note.
            Dim LawdataTemp As TaxLow = ObjectSpace.CreateObject(Of TaxLow)()
            With LawdataTemp
                .SerialNo = 1
                .YearNo = 2012
                .Notes = "قانون الضريبة لسنة 2012"
                .LowNo = 8
                .LUUser = currentUser
                .CRUser = currentUser
                .LUDate = Date.Now
                .CRDate = Date.Now
            End With
        Catch ex As Exception
            MsgBox("Error in filling Tax Low")
        End Try
    End Sub
#End Region
End Class
