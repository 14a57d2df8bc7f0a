Imports DevExpress.ExpressApp
Imports FundAccountingSys.Module

''' <summary>
''' Starts the program: registers the criteria functions, builds the application through
''' CreateApplication, and after each logon lets the user pick the period before the main window.
''' </summary>
Public Class Program
    <STAThread()>
    Public Shared Sub Main()
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(False)
        CurrentPeriod.Register()
        MaskSerialNo.Register()
        AcceptAgreementStatus.Register()
        CanCancelRMISReceiptVoucher.Register()
        UniqueVoucherManualNo.Register()
        CanEditItemPrice.Register()
        Dim app As FundAccountingSysWindowsFormsApplication = FundAccountingSysWindowsFormsApplication.CreateApplication()
        AddHandler app.LoggedOn, AddressOf ChoosePeriod
        Try
            app.Setup()
            app.Start()
        Catch ex As Exception
            app.HandleException(ex)
        Finally
            app.Dispose()
        End Try
    End Sub

    ''' <summary>The Periods form reads the connection string that logon sets; without a choice the user is logged off.</summary>
    Private Shared Sub ChoosePeriod(ByVal sender As Object, ByVal e As LogonEventArgs)
        Periods.PeriodSelected = False
        Using form As New Periods()
            form.ShowDialog()
        End Using
        If Not Periods.PeriodSelected Then CType(sender, XafApplication).LogOff()
    End Sub
End Class
