' Holds one persistent XPO credit note header with its lines (tblRMISCreditNoteDs), the
' RMISDBDetail rows it settles, a customer, a status and audit fields. A new header takes the next
' SerialNo after the largest stored one and the status row numbered 0. On the first save, while
' SaveVal is 0, each linked RMISDBDetail is compared with its TotalAmount, marked fully or partly
' paid, and reported to the RMISUpdateStatusByCreditNote stored procedure. SaveVal then becomes 1,
' and the Appearance rule disables every view item. Setting DBSummation copies the value into each
' line's Amount, which in turn rebuilds CDSummation.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports FundAccountingSys.Module
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Templates
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Model

Imports DevExpress.ExpressApp.ConditionalAppearance

''' <summary>
''' With SaveVal = 1, every view item is disabled in any context, so a note is read-only once its
''' first save has gone through.
''' </summary>
<Appearance("DisabletblRMISCreditNoteHWhenSavingDone", TargetItems:="*", Enabled:=False, Priority:=0, Context:="Any", AppearanceItemType:="ViewItem", Criteria:="SaveVal = 1")> _
<DefaultClassOptions()> _
Public Class tblRMISCreditNoteH
    Inherits BaseObject
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
#Region "Global Variables"
    Dim fSerialNo As Long
    Dim fIsPrinted As Boolean = False
    Dim _invoiceStatus As InvoiceStatus
    Dim fRemarks As String
    ''' <summary>
    ''' 0 until OnSaving has processed the debit details, then 1; this drives both OnSaving and the
    ''' Appearance rule.
    ''' </summary>
    Dim fSaveVal As Long
    Dim fCreditDate As Date
    Dim fCustomerID As String
    Dim ftblRMISCustomer As tblRMISCustomer
    Dim fDBSummation As Double
    Dim fCDSummation As Double
    Dim fCRDate As Date
    Dim fCRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Dim fLUDate As Date
    Dim fLUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private ftblConfRMISCreditNoteStatus As tblConfRMISCreditNoteStatus
#End Region
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Uses the largest SerialNo among stored headers, so an existing maximum of 41 gives 42.
        ' It is set through the property, unlike the audit fields below.
        Me.SerialNo = Me.Session.Evaluate(GetType(tblRMISCreditNoteH), CriteriaOperator.Parse("Max(SerialNo)"), CriteriaOperator.And()) + 1
        fCRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        fCRDate = DateTime.Now
        fLUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        fLUDate = DateTime.Now
        fCreditDate = DateTime.Now
        ' Picks the status row whose SerialNo equals 0; if there is none, the status stays
        ' Nothing.
        ftblConfRMISCreditNoteStatus = Session.FindObject(Of tblConfRMISCreditNoteStatus)(New DevExpress.Data.Filtering.BinaryOperator("SerialNo", "0"))
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        LUDate = DateTime.Now
        ' Later saves skip this block and only refresh LUUser and LUDate.
        If SaveVal = 0 Then
            ' AmountToPaid keeps this note's payment for the Committed handler. A failed
            ' procedure call puts back the earlier payments, so saving again counts each once.
            Dim paidBefore As New Dictionary(Of RMISDBDetail, Double)
            For Each objRMIS As RMISDBDetail In RMISDBDetails
                paidBefore(objRMIS) = objRMIS.PrevPayment
            Next
            Try
            For Each objRMIS As RMISDBDetail In RMISDBDetails
                ' Nothing paid before or now: the row is just deselected.
                If objRMIS.AmountToPaid + objRMIS.PrevPayment = 0 Then
                    objRMIS.Selected = False
                ElseIf objRMIS.AmountToPaid + objRMIS.PrevPayment = objRMIS.TotalAmount Then
                    objRMIS.InvoiceStatus = InvoiceStatus.مسدد
                    Dim selectedData As DevExpress.Xpo.DB.SelectedData = Session.ExecuteSproc("RMISUpdateStatusByCreditNote", New DevExpress.Data.Filtering.OperandValue(objRMIS.InvoiceStatus), New DevExpress.Data.Filtering.OperandValue(objRMIS.CustomerName.Oid), New DevExpress.Data.Filtering.OperandValue(objRMIS.RevenueName.Oid), New DevExpress.Data.Filtering.OperandValue(objRMIS.DocumentName), New DevExpress.Data.Filtering.OperandValue(objRMIS.NoteNo), New DevExpress.Data.Filtering.OperandValue(objRMIS.SerialNo))
                    objRMIS.PrevPayment = objRMIS.TotalAmount
                    objRMIS.AmountToPaid = objRMIS.AmountToPaid
                ElseIf objRMIS.AmountToPaid + objRMIS.PrevPayment < objRMIS.TotalAmount Then
                    objRMIS.InvoiceStatus = InvoiceStatus.مسدد_جزئي
                    objRMIS.PrevPayment += objRMIS.AmountToPaid
                    Dim selectedData As DevExpress.Xpo.DB.SelectedData = Session.ExecuteSproc("RMISUpdateStatusByCreditNote", New DevExpress.Data.Filtering.OperandValue(objRMIS.InvoiceStatus), New DevExpress.Data.Filtering.OperandValue(objRMIS.CustomerName.Oid), New DevExpress.Data.Filtering.OperandValue(objRMIS.RevenueName.Oid), New DevExpress.Data.Filtering.OperandValue(objRMIS.DocumentName), New DevExpress.Data.Filtering.OperandValue(objRMIS.NoteNo), New DevExpress.Data.Filtering.OperandValue(objRMIS.SerialNo))
                    objRMIS.AmountToPaid = objRMIS.AmountToPaid
                    objRMIS.Selected = False
                ElseIf objRMIS.AmountToPaid = 0 Then
                    objRMIS.Selected = False
                End If
              Next
            Catch
                ' Only PrevPayment is put back. InvoiceStatus and Selected keep what the loop set
                ' before the failure, and procedure calls that already ran are not reversed here.
                ' Rethrowing stops the save.
                For Each paid As KeyValuePair(Of RMISDBDetail, Double) In paidBefore
                    paid.Key.PrevPayment = paid.Value
                Next
                Throw
            End Try

            ' Set only after the whole loop succeeds, so a failed save leaves 0 and the next save
            ' runs the loop again.
            SaveVal = 1
        End If
    End Sub

    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return fSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", fSerialNo, value)

        End Set
    End Property
    <ImmediatePostData()> _
    Public Property IsPrinted() As Boolean
        Get
            Return fIsPrinted
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("IsPrinted", fIsPrinted, value)

        End Set
    End Property
    <ImmediatePostData()> _
    Public Property InvoiceStatus() As InvoiceStatus
        Get
            Return _invoiceStatus
        End Get
        Set(ByVal value As InvoiceStatus)
            SetPropertyValue(Of InvoiceStatus)("InvoiceStatus", _invoiceStatus, value)

        End Set
    End Property
    <ImmediatePostData(), Size(-1)> _
    Public Property Remarks() As String
        Get
            Return fRemarks
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Remarks", fRemarks, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property SaveVal() As Long
        Get
            Return fSaveVal
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SaveVal", fSaveVal, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property CreditDate() As Date
        Get
            Return fCreditDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CreditDate", fCreditDate, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property CustomerID() As String
        Get
            Return fCustomerID
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("CustomerID", fCustomerID, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property tblRMISCustomer() As tblRMISCustomer
        Get
            Return ftblRMISCustomer
        End Get
        Set(ByVal value As tblRMISCustomer)
            SetPropertyValue(Of tblRMISCustomer)("tblRMISCustomer", ftblRMISCustomer, value)

        End Set
    End Property
    ''' <summary>
    ''' The same value goes to each line rather than being divided among them: with three lines and
    ''' DBSummation 100, each Amount becomes 100 and CDSummation ends at 300.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property DBSummation() As Double
        Get
            Return fDBSummation
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("DBSummation", fDBSummation, value)
            If Not IsLoading And Not IsSaving Then
                For Each xD As tblRMISCreditNoteD In tblRMISCreditNoteDs
                    xD.Amount = DBSummation
                Next
            End If

        End Set
    End Property
    ''' <summary>
    ''' Written by each line's Amount setter as the sum of every line's Amount.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property CDSummation() As Double
        Get
            Return fCDSummation
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CDSummation", fCDSummation, value)

        End Set
    End Property
    <ImmediatePostData()> _
    Public Property CRDate() As Date
        Get
            Return fCRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", fCRDate, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return fCRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", fCRUser, value)

        End Set
    End Property

    <ImmediatePostData()> _
    Public Property LUDate() As Date
        Get
            Return fLUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", fLUDate, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return fLUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", fLUUser, value)
        End Set
    End Property
    ''' <summary>
    ''' Debit detail rows whose payments OnSaving checks and reports.
    ''' </summary>
    <Association("RMISDBDetails-tblRMISCreditNoteHs"), ImmediatePostData()> _
    Public ReadOnly Property RMISDBDetails() As XPCollection(Of RMISDBDetail)
        Get
            Return GetCollection(Of RMISDBDetail)("RMISDBDetails")
        End Get
    End Property
    ''' <summary>
    ''' Initialised in AfterConstruction to the status row numbered 0.
    ''' </summary>
    <Association("tblRMISCreditNoteHs-tblConfRMISCreditNoteStatus"), ImmediatePostData()> _
    Public Property tblConfRMISCreditNoteStatus() As tblConfRMISCreditNoteStatus
        Get
            Return ftblConfRMISCreditNoteStatus
        End Get
        Set(ByVal value As tblConfRMISCreditNoteStatus)
            SetPropertyValue(Of tblConfRMISCreditNoteStatus)("tblConfRMISCreditNoteStatus", ftblConfRMISCreditNoteStatus, value)
        End Set
    End Property
    ''' <summary>
    ''' The lines of this note; each line's SerialNo comes from this collection's count.
    ''' </summary>
    <Association("tblRMISCreditNoteDs-tblRMISCreditNoteH"), ImmediatePostData()> _
    Public ReadOnly Property tblRMISCreditNoteDs() As XPCollection(Of tblRMISCreditNoteD)
        Get
            Return GetCollection(Of tblRMISCreditNoteD)("tblRMISCreditNoteDs")
        End Get
    End Property
End Class
