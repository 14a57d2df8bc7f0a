' Models one line of a transport voucher under a TransportVoucherH header: a manual voucher number
' and date, a land fill, a driver, and a quantity and price whose product is kept in Amount.
' Setters keep line and header in step. They copy the header's remembered land fill and driver
' into a newly attached line and write each new choice back, and choosing a land fill pulls the
' price from the header's municipality. Line numbers come from a counter on the header,
' DMaxNumber, which OnLoaded raises, BeginEdit increments and OnDeleting lowers. Audit user and
' time come from the current security user and the database server clock.
Imports System
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports Microsoft.VisualBasic
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.XtraReports.UI
Imports DevExpress.ExpressApp.Utils


<DefaultClassOptions()> _
Public Class TransportVoucherD
    Inherits BaseObject
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property


    Private _transportVoucherH As TransportVoucherH

    <Association("TransportVoucherDs-TransportVoucherH")> _
    Public Property TransportVoucherH() As TransportVoucherH
        Get
            Return _transportVoucherH
        End Get
        Set(ByVal value As TransportVoucherH)
            SetPropertyValue("TransportVoucherH", _transportVoucherH, value)

            ' The cascades below run only for user edits. During loading or saving the stored
            ' values are kept as read, so loaded prices and amounts are not recalculated.
            If Not IsLoading And Not (IsSaving) Then
                If Not IsNothing(value) Then
                    If Not IsNothing(value.AutoLandFill) Then
                        ' Assigning through the properties sets off their own setters. LandFill
                        ' also sets Price from the municipality, which recomputes Amount, and both
                        ' setters write their value back to the header.
                        Me.LandFill = value.AutoLandFill
                    End If
                    If Not IsNothing(value.AutoDriver) Then
                        Me.Driver = value.AutoDriver
                    End If
                End If


            End If
        End Set
    End Property
    Private _ManualVoucherNO As Long

    ''' <summary>
    ''' This rule and the other required-field rules on this class are checked in the Save context,
    ''' when the object is saved through the framework's validation.
    ''' </summary>
    <RuleRequiredField("ManualVoucherNORequiredinTransport", DefaultContexts.Save, "ManualVoucherNO is Required")> _
    Public Property ManualVoucherNO() As Long
        Get
            Return _ManualVoucherNO
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("ManualVoucherNO", _ManualVoucherNO, value)

        End Set
    End Property
    Private _validManulaNo As Boolean
    Public Property ValidManualNo() As Boolean
        Get
            Return _validManulaNo
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("ValidManualNo", _validManulaNo, value)

        End Set
    End Property
    Private _ManualVoucherDate As Date

    <RuleRequiredField("ManualVoucherDateRequiredinTransport", DefaultContexts.Save, "Manual Voucher Date is Required")> _
Public Property ManualVoucherDate() As Date
        Get
            Return _ManualVoucherDate
        End Get
        Set(ByVal value As Date)

            SetPropertyValue("ManualVoucherDate", _ManualVoucherDate, value)
            If Not IsLoading And Not (IsSaving) Then
                If Not IsNothing(Me.TransportVoucherH) Then
                    ' The header's Month and this line's MonthInDetail both take the date's month,
                    ' so a date in March sets both to 3. With no header attached, neither changes.
                    Me.TransportVoucherH.Month = value.Month
                    MonthInDetail = CShort(value.Month)
                End If


            End If
        End Set
    End Property
    Private _LandFill As tblSector

    <RuleRequiredField("LandFillRequiredinTransport", DefaultContexts.Save, "LandFill is Required")> _
    Public Property LandFill() As tblSector
        Get
            Return _LandFill
        End Get
        Set(ByVal value As tblSector)
            SetPropertyValue("LandFill", _LandFill, value)
            If Not IsLoading And Not (IsSaving) Then
                If Not IsNothing(Me.TransportVoucherH) Then
                    If Not IsNothing(Me.TransportVoucherH.Municipality) Then
                        ' Price becomes the municipality's PriceSell, and the Price setter then
                        ' recomputes Amount. For example, PriceSell 2.5 with Quantity 4 gives
                        ' Amount 10.
                        Me.Price = CDbl(Me.TransportVoucherH.Municipality.PriceSell)
                    End If
                    If Not IsNothing(value) Then
                        ' Remembers the choice on the header, so the next line attached to it
                        ' starts with the same land fill.
                        Me.TransportVoucherH.AutoLandFill = value
                    End If
                End If
            End If
        End Set
    End Property
    Private _Driver As tblEmployee

    Public Property Driver() As tblEmployee
        Get
            Return _Driver
        End Get

        Set(ByVal value As tblEmployee)
            SetPropertyValue("Driver", _Driver, value)
            If Not IsLoading And Not IsSaving Then
                If Not IsNothing(Me.TransportVoucherH) Then
                    If Not IsNothing(value) Then
                        ' Remembered on the header in the same way, for the next attached line.
                        Me.TransportVoucherH.AutoDriver = value
                    End If
                End If
            End If
        End Set
    End Property
    Private _Quantity As Double

    ''' <summary>
    ''' ImmediatePostData posts each edit at once, so Amount updates in the view as soon as Quantity
    ''' changes.
    ''' </summary>
    <RuleRequiredField("QuantityRequiredinTransport", DefaultContexts.Save, "Quantity is Required"), ImmediatePostData()> _
    Public Property Quantity() As Double
        Get
            Return _Quantity
        End Get
        Set(ByVal value As Double)

            SetPropertyValue("Quantity", _Quantity, value)
            If Not IsLoading And Not IsSaving Then
                ' Amount is recomputed from the pair on each user edit, so a value typed into
                ' Amount lasts only until Quantity or Price changes.
                Me.Amount = value * Me.Price
            End If
        End Set
    End Property
    Private _Price As Double

    <RuleRequiredField("PriceRequiredinTransportD", DefaultContexts.Save, "Price is Required"), ImmediatePostData()> _
    Public Property Price() As Double
        Get
            Return _Price
        End Get
        Set(ByVal value As Double)

            SetPropertyValue("Price", _Price, value)
            If Not IsLoading And Not IsSaving Then
                Me.Amount = value * Me.Quantity
            End If
        End Set
    End Property
    Private _MonthInDetail As Short
    Public Property MonthInDetail() As Short
        Get
            Return _MonthInDetail
        End Get
        Set(ByVal value As Short)

            SetPropertyValue("MonthInDetail", _MonthInDetail, value)

        End Set
    End Property
    Private _Amount As Double
    Public Property Amount() As Double
        Get
            Return _Amount
        End Get
        Set(ByVal value As Double)

            SetPropertyValue("Amount", _Amount, value)

        End Set
    End Property
    Private _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRUser As Security.Strategy.SecuritySystemUser
    Public Property CRUser() As Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As Security.Strategy.SecuritySystemUser


    Public Property LUUser() As Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As Security.Strategy.SecuritySystemUser)
            If Not IsLoading Then
                ' The assigned value is ignored and the current user is stored instead. While loading,
                ' the stored user is taken as read.
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Changes to ManualVoucherNO or LandFill ask the header to recheck the manual number.
    ''' Without an assigned TransportVoucherH, no check is made.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        If Not IsNothing(Me.TransportVoucherH) Then
            Select Case propertyName
                Case "ManualVoucherNO"

                    Me.TransportVoucherH.CheckManualNoValidity(Me)
                Case "LandFill"
                    Me.TransportVoucherH.CheckManualNoValidity(Me)
            End Select
        End If
    End Sub

    Protected Overrides Sub OnSaving()
        Try
            ' Refreshes the last-update user and time, taking the time from the database server's
            ' clock via GETDATE rather than the client's. Any failure is caught and ignored, and
            ' the save goes on with the earlier values.
            Me._lUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
            Dim result As SelectedData = Session.ExecuteQuery("select Getdate()")
            Me._lUDate = CDate(result.ResultSet(0).Rows(0).Values(0))
        Catch ex As Exception
        End Try

        MyBase.OnSaving()
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me._cRUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        ' Unlike in OnSaving, these queries are not wrapped, so a failed query stops construction.
        ' The server is asked twice, so the creation and update times can differ slightly.
        Dim result As SelectedData = Session.ExecuteQuery("select Getdate()")
        Me._cRDate = CDate(result.ResultSet(0).Rows(0).Values(0))
        Me._lUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        result = Session.ExecuteQuery("select Getdate()")
        Me._lUDate = CDate(result.ResultSet(0).Rows(0).Values(0))
    End Sub


    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        Try
            If Me.TransportVoucherH.DMaxNumber < Me._serialNo Then
                Me.TransportVoucherH.DMaxNumber = Me._serialNo
            End If
        Catch ex As Exception

        End Try


    End Sub
    Protected Overrides Sub BeginEdit()

        MyBase.BeginEdit()
        ' A line is numbered once, on its first edit while attached to a header. With DMaxNumber
        ' at 5, the line takes 6 and the header moves to 6; lines already numbered are left alone.
        If Me._serialNo = 0 AndAlso Not IsNothing(Me.TransportVoucherH) Then
            Me._serialNo = Me.TransportVoucherH.DMaxNumber
            Me._serialNo += 1
            Me.TransportVoucherH.DMaxNumber = Me._serialNo
        End If
    End Sub
    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        If Not IsNothing(Me.TransportVoucherH) AndAlso Me._serialNo = Me.TransportVoucherH.DMaxNumber Then
            Me._serialNo -= 1
            Me.TransportVoucherH.DMaxNumber = Me._serialNo
        End If

    End Sub
End Class
