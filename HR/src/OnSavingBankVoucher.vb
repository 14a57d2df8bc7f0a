' Stops a voucher shown in a detail view from being saved while another voucher with Status 0
' conflicts with it. The controller targets HR.Voucher and hooks the object space's ObjectSaving
' event on activation, then unhooks it on deactivation, so the check runs only while the view is
' active. On each save it builds a raw SQL count, runs it through the XPO session, and throws when
' the count is above zero. The exception propagates out of the save.
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars

Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.Persistent
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Win.SystemModule
Imports DevExpress.ExpressApp.Win.Editors
Imports DevExpress.ExpressApp.Win.Templates
Imports DevExpress.ExpressApp.Win.Win32
Imports DevExpress.ExpressApp.Win.Utils
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.XtraReports.UI
Imports DevExpress.ExpressApp.Xpo
Imports System.DateTime
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo

Public Class OnSavingBankVoucher
    Inherits ViewController(Of DetailView)
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As Global.System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)

    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        ' 
        ' OnSavingBankVoucher
        ' 

    End Sub

    Public Sub New()
        ' The InitializeComponent() call is required for Windows Forms designer support.
        InitializeComponent()
        ' Registers any actions held in the designer container; InitializeComponent must run first
        ' so that components is not Nothing.
        RegisterActions(components)
        ' Target required Views (via the TargetXXX properties) and create their Actions.
        Me.TargetObjectType = GetType(HR.Voucher)
    End Sub
    Protected Overrides Sub OnFrameAssigned()
        MyBase.OnFrameAssigned()
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' Perform various tasks depending on the target View.
        AddHandler DirectCast(Me.View, DetailView).ObjectSpace.ObjectSaving, AddressOf ObjectSpace_Saving
    End Sub
    Protected Overrides Sub OnDeactivated()
        ' Removes the same delegate added in OnActivated, so a view that is activated again does
        ' not run the check twice per save.
        RemoveHandler DirectCast(Me.View, DetailView).ObjectSpace.ObjectSaving, AddressOf ObjectSpace_Saving
        MyBase.OnDeactivated()
    End Sub
    Private Sub ObjectSpace_Saving(sender As Object, e As DevExpress.ExpressApp.ObjectManipulatingEventArgs)
        ' Reaching the Session requires the object space to be an XPObjectSpace; any other kind
        ' makes DirectCast throw InvalidCastException.
        Dim Sess As Session = DirectCast(Me.ObjectSpace, XPObjectSpace).Session
        Dim CurrentDocument As Voucher = TryCast(Me.View.CurrentObject, Voucher)

        ' Turns the optional Department into a SQL literal: a quoted Oid, or the bare word NULL
        ' when it is unset.
        Dim DepartmentString As String
        If IsNothing(CurrentDocument.Department) Then
            DepartmentString = "NULL"
        Else
            DepartmentString = "'" & CurrentDocument.Department.Oid.ToString & "'"
        End If

        ' Same pattern for BankBranch, which is used only when it is set.
        Dim BankBranchString As String
        If IsNothing(CurrentDocument.BankBranch) Then
            BankBranchString = "NULL"
        Else
            BankBranchString = "'" & CurrentDocument.BankBranch.Oid.ToString & "'"
        End If

        If CurrentDocument.VoucherRecipient = Voucher.VoucherRecipientList.Bank Then
            ' Counts other rows with Status 0 and VoucherRecipient 0 that share this voucher's
            ' EmployeeSalaryH, Bank and SalaryCurrency. The voucher's own Oid is excluded so that
            ' re-saving an existing record does not match itself. EmployeeSalaryH, Bank and
            ' SalaryCurrency must all be set here.
            Dim DtblDocument As Integer = Sess.ExecuteScalar(" select COUNT(*) " & _
                                                             "from Voucher  " & _
                                                             "where [Status] = 0  " & _
                                                             "and oid <> '" & CurrentDocument.Oid.ToString & "'  " & _
                                                             "and VoucherRecipient = 0  " & _
                                                             "and EmployeeSalaryH = '" & CurrentDocument.EmployeeSalaryH.Oid.ToString & "'  " & _
                                                             "and Bank = '" & CurrentDocument.Bank.Oid.ToString & "'  " & _
                                                             "and SalaryCurrency = '" & CurrentDocument.SalaryCurrency.Oid.ToString & "' " & _
                                                             IIf(CurrentDocument.VoucherType <> Voucher.VoucherTypeList.Default, " and (SelectDepartment = 0  or  (SelectDepartment = 1 and Department " & IIf(IsNothing(CurrentDocument.Department), "IS NULL", "= " & DepartmentString.ToString) & ")  ) ", "") & _
                                                             IIf(CurrentDocument.VoucherType <> Voucher.VoucherTypeList.Default, " and   (  	VoucherType = 0  	or  	VoucherType = 1  	or  	(VoucherType = 2 and SalaryAmount = " & CurrentDocument.SalaryAmount & ")  	or  	(VoucherType = 3 and " & CurrentDocument.MinimumSalary & " >= MinimumSalary and " & CurrentDocument.MaximumSalary & " <= MaximumSalary)  	or  	(VoucherType = 3 and " & CurrentDocument.MinimumSalary & " <= MinimumSalary and " & CurrentDocument.MaximumSalary & " >= MaximumSalary)  	or  	(VoucherType = 3 and " & CurrentDocument.MinimumSalary & " >= MinimumSalary and " & CurrentDocument.MinimumSalary & " <= MaximumSalary)  	or  	(VoucherType = 3 and " & CurrentDocument.MaximumSalary & " >= MinimumSalary and " & CurrentDocument.MaximumSalary & " <= MaximumSalary)  ) ", "") & _
                                                             IIf(Not IsNothing(CurrentDocument.BankBranch), " and BankBranch = " & BankBranchString.ToString & " ", ""))

            ' Any count above zero rejects the save; the message reports an unapproved voucher for
            ' the same bank.
            If DtblDocument > 0 Then
                Throw New Exception("يوجد سند لنفس البنك غير معتمد، لا يمكن إنشاء سند جديد قبل إعتماد السابق ")
            End If
        ElseIf CurrentDocument.VoucherRecipient = Voucher.VoucherRecipientList.Treasurer Then
            ' For treasurer vouchers, the count runs over detail lines joined to their voucher. It
            ' matches Status 0 vouchers of the same EmployeeSalaryH whose details name this
            ' voucher's Employee. Employee must therefore be set here.
            Dim DtblDocument As Integer = Sess.ExecuteScalar(" select COUNT(*) " & _
                                                             " from VoucherDetail inner join Voucher on VoucherDetail.Voucher = Voucher.oid  " & _
                                                             " where Voucher.[Status] = 0 " & _
                                                             " and Voucher.oid <> '" & CurrentDocument.Oid.ToString & "' " & _
                                                             " and EmployeeSalaryH = '" & CurrentDocument.EmployeeSalaryH.Oid.ToString & "' " & _
                                                             " and VoucherDetail.Employee = '" & CurrentDocument.Employee.Oid.ToString & "' ")

            ' A match with any other such voucher blocks the save; vouchers with other recipient
            ' values skip both checks.
            If DtblDocument > 0 Then
                Throw New Exception("يوجد سند لنفس الشخص غير معتمد، لا يمكن إنشاء سند جديد قبل إعتماد السابق ")
            End If
        End If
    End Sub

End Class
