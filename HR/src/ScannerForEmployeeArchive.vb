' Scans a page through the WIA common dialog and attaches it to the current EmployeeArchive. The
' scan action's handler acquires the image and checks that its bytes load as a bitmap. It then
' wraps them in a FileData created in the view's own object space and assigns it to the archive's
' File, leaving the save to that object space. Failures during the conversion are shown in a
' message box.
Imports System
Imports DevExpress.Data.Filtering
Imports System.Collections
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Layout
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports System.IO
Imports System.Drawing
Imports FundAccountingSys.Module
Imports WIA

Partial Public Class ScannerForEmployeeArchive
    Inherits ViewController

    Public Sub New()
        ' The InitializeComponent() call is required for Windows Forms designer support.
        Me.InitializeComponent()

        RegisterActions(components)
    End Sub
    
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
    End Sub
    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()
    End Sub
    Protected Overrides Sub OnDeactivated()
        MyBase.OnDeactivated()
    End Sub

    Private Sub scan_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles scan.Execute
        Dim archiveObjectSpace As IObjectSpace
        archiveObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
        Dim currentArchive As EmployeeArchive
        currentArchive = CType(View.CurrentObject(), EmployeeArchive)
        Dim archives As IList
        archives = archiveObjectSpace.GetObjects(Of EmployeeArchive)()
        archiveObjectSpace.Dispose()
        Dim commonDialox As New WIA.CommonDialog()
        Dim image As WIA.ImageFile

        ' Asks for a scanner with the common UI and without forcing device selection; because
        ' CancelError is False, cancelling yields Nothing rather than an exception.
        image = commonDialox.ShowAcquireImage(WiaDeviceType.ScannerDeviceType, WiaImageIntent.UnspecifiedIntent, WiaImageBias.MaximizeQuality, "{00000000-0000-0000-0000-000000000000}", False, True, False)
        If Not image Is Nothing Then
            Dim stream As MemoryStream = Nothing
            Try
                Dim bytes As Byte() = CType(image.FileData.BinaryData, Byte())

                stream = New MemoryStream(bytes)

                ' Loading the bytes as a Bitmap only validates them: unreadable data throws here,
                ' before any FileData is created, and the bitmap is released at once.
                Dim theImage As New Bitmap(DirectCast(stream, Stream))
                theImage.Dispose()

                Dim attachedFile As DevExpress.Persistent.BaseImpl.FileData = Me.View.ObjectSpace.CreateObject(Of DevExpress.Persistent.BaseImpl.FileData)()
                attachedFile.Content = CType(image.FileData.BinaryData, Byte())
                ' Every scan gets this same fixed name, and assigning File below replaces any file
                ' the archive already had.
                attachedFile.FileName = "الصورة المرفقة"
                currentArchive.File = attachedFile
            Catch ex As Exception
                MsgBox("An error occurred : " & ex.Message)
            End Try
            ' Runs after the Try whether or not it failed, so the stream is released in both
            ' cases.
            If stream IsNot Nothing Then
                stream.Dispose()
            End If

        End If

    End Sub

End Class
