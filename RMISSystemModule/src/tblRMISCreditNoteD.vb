' Holds one persistent XPO line of a credit note: a credit Amount and a debit DrAmount, the
' currency they are in, their local-currency equivalents, and who created and last changed the
' line and when. A new line is stamped with the current user and time and takes the currency
' flagged RMISDefaultCurrency. Changing Amount re-adds the Amount of every line on the header into
' the header's CDSummation. Changing DrAmount or Currency recomputes the local amounts by dividing
' by the currency's CurrencyRate. Attaching the line to a header numbers it from the header's line
' count.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports FundAccountingSys.Module
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp

<DefaultClassOptions()> _
Public Class tblRMISCreditNoteD
    Inherits BaseObject
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
#Region "Global Varriables"
    ''' <summary>
    ''' Backing fields, written through SetPropertyValue in the property setters, or directly in
    ''' AfterConstruction and OnSaving, where no change notification is raised.
    ''' </summary>
    Dim fSerialNo As Long
    Dim fDescription As String
    Dim fAmount As Double
    Dim fAccount As tblAccount
    Dim fCurrencyRate As Double
    Dim fDrAmount As Double
    Dim fLocalDrAmount As Double
    Dim fCrRevenueName As tblRMISRevenue
    Dim fCurrency As tblCurrency
    Dim fRevenueDate As Date
    ''' <summary>
    ''' Declared Long, so any local credit amount stored here is rounded to a whole number: 100 / 3
    ''' is kept as 33.
    ''' </summary>
    Dim fLocalCrAmount As Long
    Dim fFund As tblFund
    Dim fCRDate As Date
    Dim fCRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Dim fLUDate As Date
    Dim fLUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Dim ftblRMISCreditNoteH As tblRMISCreditNoteH
    Dim ftblRMISRevenueInvoiceD As tblRMISRevenueInvoiceD
#End Region
    ''' <summary>
    ''' XPO runs this only for a newly created object, not for one loaded from the database, so
    ''' stored audit values and currency are never overwritten by it.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        fLUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        fLUDate = DateTime.Now
        fCRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        fCRDate = DateTime.Now
        fRevenueDate = DateTime.Now
        ' The same default-currency query is run up to three times; if no currency carries the
        ' flag, Currency stays Nothing and CurrencyRate stays 0.
        If Not IsNothing(Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = True"))) Then
            fCurrency = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = True"))
            fCurrencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = True")).CurrencyRate
        End If

    End Sub
    ''' <summary>
    ''' Each time an edit begins, Account is reset to the first account with IntermediateAccountRMIS
    ''' = 1 and Fund to the fund with SerialNo 1, going through the setters; a value chosen earlier
    ''' is replaced, and a failed lookup sets Nothing.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        Me.Account = Session.FindObject(Of tblAccount)(CriteriaOperator.Parse("IntermediateAccountRMIS = 1"))

        Me.Fund = Session.FindObject(Of tblFund)(CriteriaOperator.Parse("SerialNo = 1"))
    End Sub
    ''' <summary>
    ''' Only the last-update user and time change here; creation fields stay as AfterConstruction
    ''' set them.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        Try
            fLUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
            fLUDate = DateTime.Now

        Catch ex As Exception
            ' If the user lookup throws, the message is shown and the exception goes no further,
            ' so the save continues.
            MsgBox(" All Columns in detail Must be fill ! ")

        End Try



    End Sub
    ''' <summary>
    ''' SetPropertyValue calls this whenever a property value actually changes; only Currency is
    ''' acted on here.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "Currency"
                ' Skipping while loading keeps the CurrencyRate stored with the line from being
                ' replaced by the currency's current rate.
                If IsLoading Then Exit Select
                OnCurrencyChanged()
            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' Copies the selected currency's RMISCurrencyRate into CurrencyRate. Clearing Currency makes
    ''' Me.Currency.Oid throw; the error is caught and CurrencyRate keeps its old value.
    ''' </summary>
    Private Sub OnCurrencyChanged()
        Try

            Me.CurrencyRate = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("oid = ?", Me.Currency.Oid)).RMISCurrencyRate
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' LocalCrAmount = Amount / Currency.CurrencyRate, e.g. Amount 300 at rate 1.5 gives 200. A
    ''' zero Amount or no currency leaves the old LocalCrAmount; a rate of 0 makes the quotient
    ''' infinite, which throws OverflowException when stored in the Long field.
    ''' </summary>
    Public Sub UpdateLocalCrAmount(forceChangeEvents As Boolean)
        If Amount <> 0 AndAlso Not IsNothing(Currency) Then
            Me.LocalCrAmount = Amount / Me.Currency.CurrencyRate
        End If
    End Sub
    ''' <summary>
    ''' Example: DrAmount 90 at CurrencyRate 3 gives LocalDrAmount 30.
    ''' </summary>
    Public Sub UpdateLocalDrAmount(forceChangeEvents As Boolean)
        ' LocalDrAmount follows DrAmount whatever the credit Amount is, so a cleared DrAmount gives 0.
        If Not IsNothing(Currency) Then
            Me.LocalDrAmount = Me.DrAmount / Currency.CurrencyRate
        End If
    End Sub
    
    ''' <summary>
    ''' Line number within the header, assigned by the tblRMISCreditNoteH setter.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return fSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", fSerialNo, value)

        End Set
    End Property 
    ''' <summary>
    ''' The header's DBSummation setter writes into this property for every line, so each of those
    ''' writes also re-sums CDSummation.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property Amount() As Double
        Get
            Return fAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Amount", fAmount, value)
            ' The header's CDSummation is rebuilt from every line's Amount. For lines of 100 and
            ' 50 it becomes 150. A line with no header yet has no sum to rebuild.
            If Not IsLoading And Not IsSaving And Not IsNothing(tblRMISCreditNoteH) Then
                Dim qAmount As Double = 0
                ' fAmount has already been updated by SetPropertyValue, so this line contributes
                ' its new value to the sum.
                For Each qx As tblRMISCreditNoteD In tblRMISCreditNoteH.tblRMISCreditNoteDs
                    qAmount = qx.Amount + qAmount
                Next
                tblRMISCreditNoteH.CDSummation = qAmount
            End If

        End Set
    End Property
    <ImmediatePostData()> _
    Public Property Account() As tblAccount
        Get
            Return fAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("Account", fAccount, value)

        End Set
    End Property
    <ImmediatePostData()> _
    Public Property Description() As String
        Get
            Return fDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Description", fDescription, value)
        End Set
    End Property
    ''' <summary>
    ''' Filled from the currency's RMISCurrencyRate, while both local amounts divide by
    ''' Currency.CurrencyRate, so this value plays no part in them.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property CurrencyRate() As Double
        Get
            Return fCurrencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CurrencyRate", fCurrencyRate, value)

        End Set
    End Property

    <ImmediatePostData()> _
    Public Property DrAmount() As Double
        Get
            Return fDrAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("DrAmount", fDrAmount, value)
            ' Not recomputed during loading or saving, so the stored LocalDrAmount is kept as
            ' read.
            If Not IsLoading And Not IsSaving Then
                UpdateLocalDrAmount(True)

            End If


        End Set
    End Property
    <ImmediatePostData()> _
    Public Property LocalDrAmount() As Double
        Get
            Return fLocalDrAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("LocalDrAmount", fLocalDrAmount, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property CrRevenueName() As tblRMISRevenue
        Get
            Return fCrRevenueName
        End Get
        Set(ByVal value As tblRMISRevenue)
            SetPropertyValue(Of tblRMISRevenue)("CrRevenueName", fCrRevenueName, value)
        End Set
    End Property
    ''' <summary>
    ''' SetPropertyValue raises OnChanged first, which refreshes CurrencyRate; only then are both
    ''' local amounts recomputed.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property Currency() As tblCurrency
        Get
            Return fCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("Currency", fCurrency, value)
            If Not IsLoading AndAlso Not IsSaving Then
                UpdateLocalCrAmount(True)
                UpdateLocalDrAmount(True)
            End If
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property RevenueDate() As Date
        Get
            Return fRevenueDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("RevenueDate", fRevenueDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Whole-number local equivalent of Amount, computed by UpdateLocalCrAmount.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property LocalCrAmount() As Long
        Get
            Return fLocalCrAmount
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("LocalCrAmount", fLocalCrAmount, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property Fund() As tblFund
        Get
            Return fFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue(Of tblFund)("Fund", fFund, value)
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
    ''' The line's side of the one-to-many link whose other side is the header's tblRMISCreditNoteDs
    ''' collection.
    ''' </summary>
    <Association("tblRMISCreditNoteDs-tblRMISCreditNoteH"), ImmediatePostData()> _
    Public Property tblRMISCreditNoteH() As tblRMISCreditNoteH
        Get
            Return ftblRMISCreditNoteH
        End Get
        Set(ByVal value As tblRMISCreditNoteH)
            SetPropertyValue(Of tblRMISCreditNoteH)("tblRMISCreditNoteH", ftblRMISCreditNoteH, value)
            ' A line taken off its header keeps its number.
            If Not IsLoading And Not IsSaving And Not IsNothing(value) Then
                ' Count plus one if the collection does not yet hold this line, else the count
                ' alone: with two lines already there, the new line gets 3 either way.
                SerialNo = Me.tblRMISCreditNoteH.tblRMISCreditNoteDs.Count + If(Me.tblRMISCreditNoteH.tblRMISCreditNoteDs.Contains(Me), 0, 1)
            End If


        End Set
    End Property

    ''' <summary>
    ''' Link to a revenue invoice line; no calculation here depends on it.
    ''' </summary>
    <Association("tblRMISCreditNoteDs-tblRMISRevenueInvoiceD"), ImmediatePostData()> _
    Public Property tblRMISRevenueInvoiceD() As tblRMISRevenueInvoiceD
        Get
            Return ftblRMISRevenueInvoiceD
        End Get
        Set(ByVal value As tblRMISRevenueInvoiceD)
            SetPropertyValue(Of tblRMISRevenueInvoiceD)("tblRMISRevenueInvoiceD", ftblRMISRevenueInvoiceD, value)
        End Set
    End Property

End Class
