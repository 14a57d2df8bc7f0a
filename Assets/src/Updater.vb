' Seeds and upgrades the Assets module's database when the XAF application runs its module
' updaters. After the schema update it inserts fixed status lookup rows for assets and for each
' voucher type. It then runs two batches of SQL script files read from disk. Last, it loads report
' layouts from embedded resources into AssetsReports records. Every step works through the base
' class's ObjectSpace, and each script and report step sits in its own Try block, so a failure
' there does not stop the later steps. A script that runs without throwing is deleted, so it does
' not run again on later updates.
Imports DevExpress.ExpressApp.Updating
Imports DevExpress.ExpressApp

''' <summary>
''' Module updater for the Assets module. Its constructor passes straight through to ModuleUpdater,
''' and all of its own work happens in UpdateDatabaseAfterUpdateSchema.
''' </summary>
Public Class Updater
    Inherits ModuleUpdater

    ''' <summary>
    ''' Keeps the object space and database version given by the framework, so ObjectSpace and the
    ''' base helpers can be used by the private methods below.
    ''' </summary>
    Public Sub New(ByVal objectSpace As IObjectSpace, ByVal currentDBVersion As Version)
        MyBase.New(objectSpace, currentDBVersion)
    End Sub
    ''' <summary>
    ''' Runs after the framework has brought the tables up to the current schema, so the persistent
    ''' classes used below already have their tables and columns.
    ''' </summary>
    Public Overrides Sub UpdateDatabaseAfterUpdateSchema()
        MyBase.UpdateDatabaseAfterUpdateSchema()
        ' Status rows are created first and committed inside FillAssetsStatus before any script
        ' runs. Scripts that read those lookup tables therefore find them filled on a fresh
        ' database.
        FillAssetsStatus()
        ' Each update script is read from disk and executed before its "_create" counterpart of
        ' the same name, which CreateAssetsScripts runs next.
        updateAssetsScripts()
        CreateAssetsScripts()
        ' Reports come last and are not committed here. Their new or changed AssetsReports objects
        ' are left pending in ObjectSpace.
        UpdateAssetsReports()

    End Sub
    ''' <summary>
    ''' Only defers to the base class, so nothing Assets-specific runs before the schema update.
    ''' </summary>
    Public Overrides Sub UpdateDatabaseBeforeUpdateSchema()
        MyBase.UpdateDatabaseBeforeUpdateSchema()

    End Sub
    ''' <summary>
    ''' Makes sure each status lookup table holds its three fixed rows, with serials 1, 2 and 3. For
    ''' each table only the row with SerialNo 1 is looked up. If it exists, the table is left alone.
    ''' If it is missing, all three rows are created, even when rows 2 or 3 are already there.
    ''' </summary>
    Private Sub FillAssetsStatus()
        ' Builds the criterion "SerialNo = 1" with a parameter. A null result means the asset
        ' status table has not been seeded yet.
        Dim assetsStatus As assetsAssetStatus = ObjectSpace.FindObject(Of assetsAssetStatus)(DevExpress.Data.Filtering.CriteriaOperator.Parse("SerialNo=?", 1))
        If (assetsStatus Is Nothing) Then
            assetsStatus = ObjectSpace.CreateObject(Of assetsAssetStatus)()
            ' The commit comes right after CreateObject, before the properties are set, so the new
            ' row is first saved with default values. The SerialNo and NativeName set below are
            ' saved by the next CommitChanges in this method.
            ObjectSpace.CommitChanges()
            ' Serial 1 is the key that the FindObject check above looks for on later runs. Once it
            ' is saved, this whole block is skipped.
            assetsStatus.SerialNo = 1
            assetsStatus.NativeName = "موجود"
            Dim assetsStatus2 As assetsAssetStatus = ObjectSpace.CreateObject(Of assetsAssetStatus)()
            ObjectSpace.CommitChanges()
            assetsStatus2.SerialNo = 2
            assetsStatus2.NativeName = "غير موجود"
            Dim assetsStatus3 As assetsAssetStatus = ObjectSpace.CreateObject(Of assetsAssetStatus)()
            ObjectSpace.CommitChanges()
            assetsStatus3.SerialNo = 3
            assetsStatus3.NativeName = "متلف"
        End If
        ' Every voucher status table below is seeded the same way. Rows 1 and 2 get MakePositive
        ' False and row 3 gets True, so only serial 3 is flagged positive.
        Dim assetsCapitalizationVoucherStatus As assetsCapitalizationVoucherStatus = ObjectSpace.FindObject(Of assetsCapitalizationVoucherStatus)(DevExpress.Data.Filtering.CriteriaOperator.Parse("SerialNo=?", 1))
        If (assetsCapitalizationVoucherStatus Is Nothing) Then
            assetsCapitalizationVoucherStatus = ObjectSpace.CreateObject(Of assetsCapitalizationVoucherStatus)()
            ObjectSpace.CommitChanges()
            assetsCapitalizationVoucherStatus.SerialNo = 1
            assetsCapitalizationVoucherStatus.StatusNativeName = "مدخل"
            ' MakePositive is set in each voucher status block, unlike the asset status rows,
            ' which have only a serial and a name.
            assetsCapitalizationVoucherStatus.MakePositive = False
            Dim assetsCapitalizationVoucherStatus2 As assetsCapitalizationVoucherStatus = ObjectSpace.CreateObject(Of assetsCapitalizationVoucherStatus)()
            ObjectSpace.CommitChanges()
            assetsCapitalizationVoucherStatus2.SerialNo = 2
            assetsCapitalizationVoucherStatus2.StatusNativeName = "مدقق"
            assetsCapitalizationVoucherStatus2.MakePositive = False
            Dim assetsCapitalizationVoucherStatus3 As assetsCapitalizationVoucherStatus = ObjectSpace.CreateObject(Of assetsCapitalizationVoucherStatus)()
            ObjectSpace.CommitChanges()
            assetsCapitalizationVoucherStatus3.SerialNo = 3
            assetsCapitalizationVoucherStatus3.StatusNativeName = "مرحل"
            assetsCapitalizationVoucherStatus3.MakePositive = True
        End If
        Dim assetsSaleVoucherStatus As assetsSaleVoucherStatus = ObjectSpace.FindObject(Of assetsSaleVoucherStatus)(DevExpress.Data.Filtering.CriteriaOperator.Parse("SerialNo=?", 1))
        If (assetsSaleVoucherStatus Is Nothing) Then
            assetsSaleVoucherStatus = ObjectSpace.CreateObject(Of assetsSaleVoucherStatus)()
            ObjectSpace.CommitChanges()
            assetsSaleVoucherStatus.SerialNo = 1
            assetsSaleVoucherStatus.StatusNativeName = "مدخل"
            assetsSaleVoucherStatus.MakePositive = False
            Dim assetsSaleVoucherStatus2 As assetsSaleVoucherStatus = ObjectSpace.CreateObject(Of assetsSaleVoucherStatus)()
            ObjectSpace.CommitChanges()
            assetsSaleVoucherStatus2.SerialNo = 2
            assetsSaleVoucherStatus2.StatusNativeName = "مدقق"
            assetsSaleVoucherStatus2.MakePositive = False
            Dim assetsSaleVoucherStatus3 As assetsSaleVoucherStatus = ObjectSpace.CreateObject(Of assetsSaleVoucherStatus)()
            ObjectSpace.CommitChanges()
            assetsSaleVoucherStatus3.SerialNo = 3
            assetsSaleVoucherStatus3.StatusNativeName = "مرحل"
            assetsSaleVoucherStatus3.MakePositive = True
        End If
        Dim assetsExclusionVoucherStatus As assetsExclusionVoucherStatus = ObjectSpace.FindObject(Of assetsExclusionVoucherStatus)(DevExpress.Data.Filtering.CriteriaOperator.Parse("SerialNo=?", 1))
        If (assetsExclusionVoucherStatus Is Nothing) Then
            assetsExclusionVoucherStatus = ObjectSpace.CreateObject(Of assetsExclusionVoucherStatus)()
            ObjectSpace.CommitChanges()
            assetsExclusionVoucherStatus.SerialNo = 1
            assetsExclusionVoucherStatus.StatusNativeName = "مدخل"
            assetsExclusionVoucherStatus.MakePositive = False
            Dim assetsExclusionVoucherStatus2 As assetsExclusionVoucherStatus = ObjectSpace.CreateObject(Of assetsExclusionVoucherStatus)()
            ObjectSpace.CommitChanges()
            assetsExclusionVoucherStatus2.SerialNo = 2
            assetsExclusionVoucherStatus2.StatusNativeName = "مدقق"
            assetsExclusionVoucherStatus2.MakePositive = False
            Dim assetsExclusionVoucherStatus3 As assetsExclusionVoucherStatus = ObjectSpace.CreateObject(Of assetsExclusionVoucherStatus)()
            ObjectSpace.CommitChanges()
            assetsExclusionVoucherStatus3.SerialNo = 3
            assetsExclusionVoucherStatus3.StatusNativeName = "مرحل"
            assetsExclusionVoucherStatus3.MakePositive = True
        End If
        Dim assetsTransferVoucherStatus As assetsTransferVoucherStatus = ObjectSpace.FindObject(Of assetsTransferVoucherStatus)(DevExpress.Data.Filtering.CriteriaOperator.Parse("SerialNo=?", 1))
        If (assetsTransferVoucherStatus Is Nothing) Then
            assetsTransferVoucherStatus = ObjectSpace.CreateObject(Of assetsTransferVoucherStatus)()
            ObjectSpace.CommitChanges()
            assetsTransferVoucherStatus.SerialNo = 1
            assetsTransferVoucherStatus.StatusNativeName = "مدخل"
            assetsTransferVoucherStatus.MakePositive = False
            Dim assetsTransferVoucherStatus2 As assetsTransferVoucherStatus = ObjectSpace.CreateObject(Of assetsTransferVoucherStatus)()
            ObjectSpace.CommitChanges()
            assetsTransferVoucherStatus2.SerialNo = 2
            assetsTransferVoucherStatus2.StatusNativeName = "مدقق"
            assetsTransferVoucherStatus2.MakePositive = False
            Dim assetsTransferVoucherStatus3 As assetsTransferVoucherStatus = ObjectSpace.CreateObject(Of assetsTransferVoucherStatus)()
            ObjectSpace.CommitChanges()
            assetsTransferVoucherStatus3.SerialNo = 3
            assetsTransferVoucherStatus3.StatusNativeName = "مرحل"
            assetsTransferVoucherStatus3.MakePositive = True
        End If

        ' The same seeding pattern as the blocks above, but no commit follows the creation of row
        ' 2. Row 2 stays pending and is saved, together with its serial and name, by the commit
        ' after row 3 is created.
        Dim assetsCustodyVoucherStatus As assetsCustodyVoucherStatus = ObjectSpace.FindObject(Of assetsCustodyVoucherStatus)(DevExpress.Data.Filtering.CriteriaOperator.Parse("SerialNo=?", 1))
        If (assetsCustodyVoucherStatus Is Nothing) Then
            assetsCustodyVoucherStatus = ObjectSpace.CreateObject(Of assetsCustodyVoucherStatus)()
            ObjectSpace.CommitChanges()
            assetsCustodyVoucherStatus.SerialNo = 1
            assetsCustodyVoucherStatus.StatusNativeName = "مدخل"
            assetsCustodyVoucherStatus.MakePositive = False
            Dim assetsCustodyVoucherStatus2 As assetsCustodyVoucherStatus = ObjectSpace.CreateObject(Of assetsCustodyVoucherStatus)()

            assetsCustodyVoucherStatus2.SerialNo = 2
            assetsCustodyVoucherStatus2.StatusNativeName = "مدقق"
            assetsCustodyVoucherStatus2.MakePositive = False
            Dim assetsCustodyVoucherStatus3 As assetsCustodyVoucherStatus = ObjectSpace.CreateObject(Of assetsCustodyVoucherStatus)()
            ObjectSpace.CommitChanges()
            assetsCustodyVoucherStatus3.SerialNo = 3
            assetsCustodyVoucherStatus3.StatusNativeName = "مرحل"
            assetsCustodyVoucherStatus3.MakePositive = True
        End If

        ' Same pattern as the custody block: row 2 is saved only by the commit that follows the
        ' creation of row 3.
        Dim assetsReturnsCustodyVoucherStatus As assetsReturnsCustodyVoucherStatus = ObjectSpace.FindObject(Of assetsReturnsCustodyVoucherStatus)(DevExpress.Data.Filtering.CriteriaOperator.Parse("SerialNo=?", 1))
        If (assetsReturnsCustodyVoucherStatus Is Nothing) Then
            assetsReturnsCustodyVoucherStatus = ObjectSpace.CreateObject(Of assetsReturnsCustodyVoucherStatus)()
            ObjectSpace.CommitChanges()
            assetsReturnsCustodyVoucherStatus.SerialNo = 1
            assetsReturnsCustodyVoucherStatus.StatusNativeName = "مدخل"
            assetsReturnsCustodyVoucherStatus.MakePositive = False
            Dim assetsReturnsCustodyVoucherStatus2 As assetsReturnsCustodyVoucherStatus = ObjectSpace.CreateObject(Of assetsReturnsCustodyVoucherStatus)()

            assetsReturnsCustodyVoucherStatus2.SerialNo = 2
            assetsReturnsCustodyVoucherStatus2.StatusNativeName = "مدقق"
            assetsReturnsCustodyVoucherStatus2.MakePositive = False
            Dim assetsReturnsCustodyVoucherStatus3 As assetsReturnsCustodyVoucherStatus = ObjectSpace.CreateObject(Of assetsReturnsCustodyVoucherStatus)()
            ObjectSpace.CommitChanges()
            assetsReturnsCustodyVoucherStatus3.SerialNo = 3
            assetsReturnsCustodyVoucherStatus3.StatusNativeName = "مرحل"
            assetsReturnsCustodyVoucherStatus3.MakePositive = True
        End If

        ' Same pattern again. Row 3's SerialNo, name and MakePositive are set after the last
        ' commit inside this block, so they depend on the commit at the end of the method.
        Dim assetsDepreciationVoucherStatus As assetsDepreciationVoucherStatus = ObjectSpace.FindObject(Of assetsDepreciationVoucherStatus)(DevExpress.Data.Filtering.CriteriaOperator.Parse("SerialNo=?", 1))
        If (assetsDepreciationVoucherStatus Is Nothing) Then
            assetsDepreciationVoucherStatus = ObjectSpace.CreateObject(Of assetsDepreciationVoucherStatus)()
            ObjectSpace.CommitChanges()
            assetsDepreciationVoucherStatus.SerialNo = 1
            assetsDepreciationVoucherStatus.StatusNativeName = "مدخل"
            assetsDepreciationVoucherStatus.MakePositive = False
            Dim assetsDepreciationVoucherStatus2 As assetsDepreciationVoucherStatus = ObjectSpace.CreateObject(Of assetsDepreciationVoucherStatus)()

            assetsDepreciationVoucherStatus2.SerialNo = 2
            assetsDepreciationVoucherStatus2.StatusNativeName = "مدقق"
            assetsDepreciationVoucherStatus2.MakePositive = False
            Dim assetsDepreciationVoucherStatus3 As assetsDepreciationVoucherStatus = ObjectSpace.CreateObject(Of assetsDepreciationVoucherStatus)()
            ObjectSpace.CommitChanges()
            assetsDepreciationVoucherStatus3.SerialNo = 3
            assetsDepreciationVoucherStatus3.StatusNativeName = "مرحل"
            assetsDepreciationVoucherStatus3.MakePositive = True
        End If
        ' Saves the property values set after the last in-block commit. If the depreciation table
        ' was seeded, this is the only commit that stores serial 3 and its MakePositive True.
        ' Without it, row 3 would stay saved with default values.
        ObjectSpace.CommitChanges()
    End Sub
    ''' <summary>
    ''' Loads or refreshes the seven voucher report layouts. Each call has its own Try, so a failing
    ''' report, for example one whose embedded resource cannot be loaded, is skipped and the rest
    ''' still run.
    ''' </summary>
    Private Sub UpdateAssetsReports()
        Try
            ' The first argument is both the ReportName key in AssetsReports and the middle part
            ' of the resource name. The second argument is the Arabic display name stored on the
            ' record.
            UpdateReport("CapitalizationReport", "أرشيف سند رسملة")
        Catch ex As Exception

        End Try
        Try
            UpdateReport("SaleReport", "أرشيف سند بيع")
        Catch ex As Exception

        End Try

        Try
            UpdateReport("ExcludeReport", "أرشيف سند استبعاد")
        Catch ex As Exception

        End Try
        Try
            UpdateReport("CustodyReport", "أرشيف سند إضافة عهدة")
        Catch ex As Exception

        End Try
        Try
            UpdateReport("ReturnsCustodyReport", "أرشيف سند تنزيل عهدة")
        Catch ex As Exception

        End Try
        Try
            UpdateReport("TransferReport", "أرشيف سند نقل وتعديل")
        Catch ex As Exception

        End Try
        Try
            UpdateReport("DepreciationReport", "أرشيف سند استهلاك")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Writes the layout of one embedded report into the AssetsReports record whose ReportName
    ''' matches, and creates the record when none exists. Both branches reload and save the layout,
    ''' so the stored layout is replaced with the one in the assembly on every update, and any
    ''' change made to it in the database is overwritten.
    ''' </summary>
    Private Sub UpdateReport(ByVal reportName As String, ByVal arabicReportName As String)
        ' BinaryOperator with two arguments is an equality test, so this finds the record whose
        ' ReportName equals reportName exactly.
        Dim report As AssetsReports = ObjectSpace.FindObject(Of AssetsReports)(New DevExpress.Data.Filtering.BinaryOperator("ReportName", reportName))
        If (report Is Nothing) Then

            ' A new record is created only when the lookup found none. Any exception after this
            ' point leaves the new object pending in ObjectSpace.
            report = ObjectSpace.CreateObject(Of AssetsReports)()
            Using xafreport As New DevExpress.ExpressApp.Reports.XafReport
                xafreport.ObjectSpace = ObjectSpace
                ' The resource name is built as "Assets." + reportName + ".repx". For example,
                ' "SaleReport" gives "Assets.SaleReport.repx". GetManifestResourceStream returns
                ' Nothing when no resource has that exact name.
                Using layoutStream As System.IO.Stream = Me.GetType.Assembly.GetManifestResourceStream("Assets." + reportName + ".repx")
                    xafreport.LoadLayout(layoutStream)
                End Using
                ' The name is set after the layout is loaded, so the stored report carries
                ' reportName whatever name the .repx file holds.
                xafreport.ReportName = reportName
                report.SaveReport(xafreport)
            End Using
            ' The Arabic name and report type are set after SaveReport, on the record and not in
            ' the layout.
            report.ArabicReportName = arabicReportName
            report.ReportType = AssetsReports.ReportTypeList.Assets

        Else

            ' The existing record is updated the same way as a new one, so a record with a
            ' matching name gets its layout, Arabic name and type rewritten on every run.
            Using xafreport As New DevExpress.ExpressApp.Reports.XafReport
                xafreport.ObjectSpace = ObjectSpace
                Using layoutStream As System.IO.Stream = Me.GetType.Assembly.GetManifestResourceStream("Assets." + reportName + ".repx")
                    xafreport.LoadLayout(layoutStream)
                End Using
                xafreport.ReportName = reportName
                report.SaveReport(xafreport)
            End Using
            report.ArabicReportName = arabicReportName
            report.ReportType = AssetsReports.ReportTypeList.Assets

        End If
    End Sub
    ''' <summary>
    ''' Runs a fixed list of SQL files from the scripts\Assets folder. Each file is read, executed
    ''' and then deleted, inside its own Try. A missing file makes ReadAllText throw, and the Catch
    ''' skips it quietly, so once a file has been deleted later runs do nothing for it.
    ''' </summary>
    Private Sub updateAssetsScripts()
        Dim script As String
        Try
            ' The path is relative, so it resolves against the process's current directory and not
            ' the assembly's folder.
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Insert_assetsCapitalizationVoucher_Trans.sql")
            ' The script is passed as one command text with True as the second argument to the
            ' base ModuleUpdater helper.
            ExecuteNonQueryCommand(script, True)
            ' The delete comes only after execution returns, so if reading or execution throws,
            ' the file stays on disk and is tried again on the next update.
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Insert_assetsCapitalizationVoucher_Trans.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Update_DepreciationVoucher.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Update_DepreciationVoucher.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Insert_assetsDepreciationVoucher_Trans.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Insert_assetsDepreciationVoucher_Trans.sql")
        Catch ex As Exception

        End Try

        ' The order of these blocks is the order the scripts run in. Moving a block changes which
        ' database objects exist when the next script runs.
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\UpdateAsset.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\UpdateAsset.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\CalculatingDepreciationSP.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\CalculatingDepreciationSP.sql")
        Catch ex As Exception

        End Try

        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Insert_assetsSaleVoucher_Trans.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Insert_assetsSaleVoucher_Trans.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Update_TransferVoucher.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Update_TransferVoucher.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Update_SaleVoucher.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Update_SaleVoucher.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Update_ReturnsCustodyVoucher.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Update_ReturnsCustodyVoucher.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Update_ExclusionVoucher.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Update_ExclusionVoucher.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Update_CustodyVoucher.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Update_CustodyVoucher.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Insert_assetsExclusionVoucher_Trans.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Insert_assetsExclusionVoucher_Trans.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\AssetsDetailFund.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\AssetsDetailFund.sql")
        Catch ex As Exception

        End Try


        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Insert_assetsCustodyVoucher_Trans.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Insert_assetsCustodyVoucher_Trans.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Insert_assetsReturnsCustodyVoucher_Trans.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Insert_assetsReturnsCustodyVoucher_Trans.sql")
        Catch ex As Exception

        End Try

        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Insert_assetsTransferVoucher_Trans.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Insert_assetsTransferVoucher_Trans.sql")
        Catch ex As Exception

        End Try
        ' The last script in this batch. A failure here is swallowed like all the others, and
        ' CreateAssetsScripts still runs after it.
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Update_CapitalizationVoucher.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Update_CapitalizationVoucher.sql")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Runs the "_create" versions of the same script names, after all scripts of
    ''' updateAssetsScripts, with the same read, execute and delete steps and quiet failure
    ''' handling.
    ''' </summary>
    Private Sub CreateAssetsScripts()
        Dim script As String
        Try
            ' For each name this runs after the matching non-"_create" file. For example,
            ' Insert_assetsCapitalizationVoucher_Trans.sql has already run when this file runs.
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Insert_assetsCapitalizationVoucher_Trans_create.sql")
            ExecuteNonQueryCommand(script, True)
            ' Deleting the file after a run that did not throw makes it a one-time step for this
            ' installation. Placing a new copy in the folder makes it run again on the next
            ' update.
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Insert_assetsCapitalizationVoucher_Trans_create.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Update_DepreciationVoucher_create.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Update_DepreciationVoucher_create.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Insert_assetsDepreciationVoucher_Trans_create.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Insert_assetsDepreciationVoucher_Trans_create.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\UpdateAsset_create.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\UpdateAsset_create.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\CalculatingDepreciationSP_create.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\CalculatingDepreciationSP_create.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Insert_assetsSaleVoucher_Trans_create.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Insert_assetsSaleVoucher_Trans_create.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Update_TransferVoucher_create.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Update_TransferVoucher_create.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Update_SaleVoucher_create.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Update_SaleVoucher_create.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Update_ReturnsCustodyVoucher_create.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Update_ReturnsCustodyVoucher_create.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Update_ExclusionVoucher_create.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Update_ExclusionVoucher_create.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Update_CustodyVoucher_create.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Update_CustodyVoucher_create.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Insert_assetsExclusionVoucher_Trans_create.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Insert_assetsExclusionVoucher_Trans_create.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\AssetsDetailFund_create.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\AssetsDetailFund_create.sql")
        Catch ex As Exception

        End Try


        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Insert_assetsCustodyVoucher_Trans_create.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Insert_assetsCustodyVoucher_Trans_create.sql")
        Catch ex As Exception

        End Try
        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Insert_assetsReturnsCustodyVoucher_Trans_create.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Insert_assetsReturnsCustodyVoucher_Trans_create.sql")
        Catch ex As Exception

        End Try

        Try
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Insert_assetsTransferVoucher_Trans_create.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Insert_assetsTransferVoucher_Trans_create.sql")
        Catch ex As Exception

        End Try
        Try
            ' The last step of the update that is guarded by a Try. After it, UpdateAssetsReports
            ' runs from UpdateDatabaseAfterUpdateSchema.
            script = My.Computer.FileSystem.ReadAllText("scripts\Assets\Update_CapitalizationVoucher_create.sql")
            ExecuteNonQueryCommand(script, True)
            My.Computer.FileSystem.DeleteFile("scripts\Assets\Update_CapitalizationVoucher_create.sql")
        Catch ex As Exception
        End Try

    End Sub
End Class
