' Header of a journal voucher. It carries a configuration object, serial numbers, dates, debit and
' credit totals, inversion fields and audit stamps, and owns detail lines and status-history rows
' through two associations. AfterConstruction gives a new header a serial one below the smallest
' PreviousSerialNo in the table and links the configuration row whose SerialNo is 0. OnSaving
' recomputes that serial for new headers when rows already exist. UpdateTotalAmountsFromDetails
' folds the detail lines into DrTotal and CrTotal. AuditDate, PostingDate and CreatingDate filter
' the status history by status text and, as a side effect, fill the matching name fields.
Imports System.Math
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo


<DefaultClassOptions()> _
Public Class BSJournalVocuherDocH
    Inherits BaseObject
    ''' <summary>
    ''' Becomes 1 on the first OnSaving of this instance and is never reset in this class.
    ''' </summary>
    Public FirstSaveFlag As Short = 0

    Private _bSConfJournalVocuherDoc As BSConfJournalVocuherDoc
    Private _manualRef As String
    Private _serialNo As Integer
    Private _docDate As Date
    Private _financialOperationDate As Date
    Private _drTotal As Double
    Private _crTotal As Double
    Private _shortDescription As String
    Private _description As String
  
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRDate As Date
    Private _previousSerialNo As Long

    Private _InvertReason As String

    Private _WaitingInvert As Boolean

    ''' <summary>
    ''' Backing store for DMaxNumber. It is a Short, narrower than the property's Long type.
    ''' </summary>
    Public _dmaxSerial As Short = 0

    Private _Automatic As Boolean


    Private _InvertedObjectType As String
    Private _InvertedObjectNumber As Long

    Public _IsInvert As Boolean = False
    <Browsable(False)> _
    Public ReadOnly Property IsInvert() As Boolean
        Get
            ' Recomputed on every read from Inverte of the linked BSConfJournalVocuherDoc, so the
            ' public _IsInvert field only holds the result of the last read.
            _IsInvert = BSConfJournalVocuherDoc.Inverte
            Return _IsInvert
        End Get
    End Property
    ''' <summary>
    ''' Sums DrLocalAmount and CrLocalAmount over every detail line and writes the results through
    ''' the DrTotal and CrTotal setters so change notifications fire. Example: lines Dr 150/Cr 0 and
    ''' Dr 0/Cr 150 give DrTotal 150 and CrTotal 150; with no lines both become 0.
    ''' </summary>
    Public Sub UpdateTotalAmountsFromDetails()
        Dim SumDr = 0.0
        Dim SumCr = 0.0

        For Each detailItem In BSJournalVocuherDocDs
            SumDr = SumDr + detailItem.DrLocalAmount
            SumCr = SumCr + detailItem.CrLocalAmount
        Next

        DrTotal = SumDr
        CrTotal = SumCr

    End Sub

    Public Property InvertedObjectNo() As Long
        Get
            Return _InvertedObjectNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("InvertedObjectNo", _InvertedObjectNumber, value)
        End Set
    End Property

    Public Property InvertedObjectType() As String
        Get
            Return _InvertedObjectType
        End Get
        Set(ByVal value As String)
            SetPropertyValue("InvertedObjectType", _InvertedObjectType, value)
        End Set
    End Property


    Public Property Automatic() As Boolean
        Get
            Return _Automatic
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Automatic", _Automatic, value)
        End Set
    End Property

    ''' <summary>
    ''' Not persisted by XPO; the value exists only on this instance for as long as it lives.
    ''' </summary>
    <NonPersistent()> _
    Public Property DMaxNumber() As Long
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Long)
            _dmaxSerial = value
        End Set
    End Property

    Public Property InvertReason() As String
        Get
            Return _InvertReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue("InvertReason", _InvertReason, value)
        End Set
    End Property

    Public Property WaitingInvert() As Boolean
        Get
            Return _WaitingInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("WaitingInvert", _WaitingInvert, value)
        End Set
    End Property


    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    Private _UnderInvert As Boolean
    Public Property UnderInvert() As Boolean
        Get
            Return _UnderInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("UnderInvert", _UnderInvert, value)
        End Set
    End Property

    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property

    Public Property SerialNo() As Integer
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property


    Public Property DocDate() As Date
        Get
            Return _docDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("DocDate", _docDate, value)
        End Set
    End Property

    Public Property FinancialOperationDate() As Date
        Get
            Return _financialOperationDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("FinancialOperationDate", _financialOperationDate, value)
        End Set
    End Property

    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Description", _description, value)
        End Set
    End Property

    Public Property ShortDescription() As String
        Get
            Return _shortDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ShortDescription", _shortDescription, value)
        End Set
    End Property

    Public Property DrTotal() As Double
        Get
            Return _drTotal
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("DrTotal", _drTotal, value)
        End Set
    End Property

    Public Property CrTotal() As Double
        Get
            Return _crTotal
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CrTotal", _crTotal, value)
        End Set
    End Property

    <Association("BSJournalVocuherDocDocStatuses-BSJournalVocuherDocH")> _
    Public ReadOnly Property BSJournalVocuherDocDocStatuses() As XPCollection(Of BSJournalVocuherDocDocStatus)
        Get
            Return GetCollection(Of BSJournalVocuherDocDocStatus)("BSJournalVocuherDocDocStatuses")

        End Get
    End Property
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property

    Protected Overrides Sub OnSaving()
        ' Runs only for a header not yet in the database, and only when the table already has
        ' rows. The serial becomes MIN(PreviousSerialNo) minus 1, and PreviousSerialNo is set to
        ' match so the next new header goes one lower. Example: a smallest PreviousSerialNo of -4
        ' gives SerialNo and PreviousSerialNo of -5. With no rows, the serial from
        ' AfterConstruction is kept.
        If Session.IsNewObject(Me) AndAlso Session.Evaluate(GetType(BSJournalVocuherDocH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            Me.SerialNo = CType(Session.Evaluate(GetType(BSJournalVocuherDocH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1, Integer)
            Me.PreviousSerialNo = Me.SerialNo
        End If

        Try

            If FirstSaveFlag = 0 Then
                FirstSaveFlag = 1
            End If

            ' Last-update stamps are written to the fields directly, before the base OnSaving
            ' runs.
            _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
            _lUDate = DateTime.Now

            MyBase.OnSaving()
        Catch ex As Exception
            ' Rethrows the exception unchanged, keeping the original stack trace.
            Throw
        End Try


    End Sub
    ''' <summary>
    ''' Runs once for a newly created header. All defaults go straight to the backing fields, so
    ''' none of them raises a change notification.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = Date.Now

        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = Date.Now

        _docDate = Date.Now
        ' DocDate returns the _docDate just set, so both dates start equal.
        _financialOperationDate = DocDate
        ' Same MIN(PreviousSerialNo) minus 1 rule as OnSaving. Example: a smallest
        ' PreviousSerialNo of 1 gives 0, which the check below turns into -1, so a new header
        ' never starts at 0.
        _serialNo = CType(Session.Evaluate(GetType(BSJournalVocuherDocH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1, Integer)
        If _serialNo = 0 Then
            _serialNo = -1
        End If
        _previousSerialNo = _serialNo

        ' Links the configuration row whose SerialNo is 0 as the initial value. If no such row
        ' exists, the link stays Nothing.
        _bSConfJournalVocuherDoc = Session.FindObject(Of BSConfJournalVocuherDoc)(New BinaryOperator("SerialNo", "0"))


    End Sub

    ''' <summary>
    ''' Detail lines, summed by UpdateTotalAmountsFromDetails.
    ''' </summary>
    <Association("BSJournalVocuherDocDs-BSJournalVocuherDocH")> _
    Public ReadOnly Property BSJournalVocuherDocDs() As XPCollection(Of BSJournalVocuherDocD)
        Get
            Return GetCollection(Of BSJournalVocuherDocD)("BSJournalVocuherDocDs")

        End Get
    End Property

    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ManualRef", _manualRef, value)
        End Set
    End Property


    <Association("BSJournalVocuherDocHs-BSConfJournalVocuherDoc")> _
    Public Property BSConfJournalVocuherDoc() As BSConfJournalVocuherDoc
        Get
            Return _bSConfJournalVocuherDoc
        End Get
        Set(ByVal value As BSConfJournalVocuherDoc)
            SetPropertyValue("BSConfJournalVocuherDoc", _bSConfJournalVocuherDoc, value)
        End Set
    End Property

    Private _AuditorName As String
    Private _PosterName As String
    Private _CreatorName As String


    ''' <summary>
    ''' Returns DateTransaction of the status-history row matching the criterion and stores that
    ''' row's user name in _AuditorName, so AuditorName is filled only after this property has been
    ''' read. When no row matches, First throws and the exception is caught. The result is then the
    ''' default DateTime, and the name keeps its earlier value.
    ''' </summary>
    Public ReadOnly Property AuditDate() As DateTime
        Get
            Dim _Return As DateTime
            With BSJournalVocuherDocDocStatuses
                ' Setting Criteria filters the association collection itself, so the filter is
                ' cleared again after the lookup. Matching is by the exact status text.
                .Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق' AND [BSJournalVocuherDocH] = '" & Me.Oid.ToString & "'")
                Try
                    _Return = .First().DateTransaction()
                    _AuditorName = .First().User.UserName
                Catch ex As Exception
                End Try
                .Criteria = Nothing
            End With

            Return _Return
        End Get
    End Property
    ''' <summary>
    ''' Filled only as a side effect of reading AuditDate; until then it is Nothing.
    ''' </summary>
    Public ReadOnly Property AuditorName() As String
        Get
            Return _AuditorName
        End Get

    End Property


    ''' <summary>
    ''' Returns DateTransaction of the matching row and sets _PosterName the same way. PosterName
    ''' stays Nothing until this property has been read, and a header with no matching row returns
    ''' the default DateTime.
    ''' </summary>
    Public ReadOnly Property PostingDate() As DateTime
        Get
            Dim _Return As DateTime
            With BSJournalVocuherDocDocStatuses
                ' Same lookup as AuditDate, for the posted status text. It clears the filter on
                ' the shared collection the same way.
                .Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل' AND [BSJournalVocuherDocH]  = '" & Me.Oid.ToString & "'")
                Try
                    _Return = .First().DateTransaction()
                    _PosterName = .First().User.UserName

                Catch ex As Exception
                End Try
                .Criteria = Nothing
            End With

            Return _Return
        End Get
    End Property

    Public ReadOnly Property PosterName() As String
        Get
            Return _PosterName
        End Get
    End Property


    ''' <summary>
    ''' Same lookup for the status text below, filling _CreatorName. The result comes from the
    ''' status history, not from CRDate, so a header with no such row returns the default DateTime.
    ''' </summary>
    Public ReadOnly Property CreatingDate() As DateTime
        Get
            Dim _Return As DateTime
            With BSJournalVocuherDocDocStatuses
                ' The filter narrows the association collection shared with AuditDate and
                ' PostingDate. It is cleared after the lookup so other readers see every row
                ' again.
                .Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' AND [BSJournalVocuherDocH]  = '" & Me.Oid.ToString & "'")
                Try
                    _Return = .First().DateTransaction()
                    _CreatorName = .First().User.UserName

                Catch ex As Exception
                End Try
                .Criteria = Nothing
            End With

            Return _Return
        End Get
    End Property
    ''' <summary>
    ''' Nothing until CreatingDate has been read.
    ''' </summary>
    Public ReadOnly Property CreatorName() As String
        Get
            Return _CreatorName
        End Get
    End Property

End Class
