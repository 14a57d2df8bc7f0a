' Persists the header of a repayment voucher through XPO. It holds the account and fund, the
' dates, the credit amount, a debit total summed from the detail lines in BSRepaymentsVocuherDs, a
' link to the current BSConfRepaymentsVocuher state object, and a status history. Serial numbers
' are provisional. They are derived from the lowest PreviousSerialNo among stored headers, once at
' construction and again on the first save. Picking an account clears AccountRef and copies the
' account's fund. Each audit, posting and creation date getter searches the status history and
' also fills the matching name field, so a name property is only set after its date getter has
' been read.
Imports System
Imports System.ComponentModel
Imports System.Linq
Imports FundAccountingSys.Module
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy


<DefaultClassOptions()> _
Public Class BSRepaymentsVocuherH
    Inherits BaseObject
    Private _bSConfRepaymentsVocuher As BSConfRepaymentsVocuher
    Private _crAmount As Double
    Private _drTotal As Double
    Private _crDescription As String
    Private _manualRef As String
    Private _shortDescription As String
    Private _description As String
    Private _financialOperationDate As DateTime
    Private _docDate As DateTime
    Private _serialNo As Double
    Private _tblAccount As tblAccount
    Private _tblFund As tblFund
    Private _AccountRef As BasicDefinitionObject
    Private _lUUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _cRDate As DateTime
    ''' <summary>
    ''' OnSaving sets this to 1 on the first save, and it stays 1 after that.
    ''' </summary>
    Public FirstSaveFlag As Short = 0
    Private _previousSerialNo As Long
    Private _InvertReason As String
    Private _WaitingInvert As Boolean
    Private _Automatic As Boolean
    Private _InvertedObjectType As String
    Private _InvertedObjectNumber As Long
    ''' <summary>
    ''' IsInvert overwrites this every time it is read, so any value assigned from outside lasts
    ''' only until the next read.
    ''' </summary>
    Public _IsInvert As Boolean = False
    ''' <summary>
    ''' DMaxNumber is a Long but stores into this Short, so assigning a value outside the Short
    ''' range makes that setter throw an overflow exception.
    ''' </summary>
    Public _dmaxSerial As Short = 0


    Private _UnderInvert As Boolean

    Private _AuditorName As String
    Private _PosterName As String
    Private _CreatorName As String

    <Browsable(False)> _
    Public ReadOnly Property IsInvert() As Boolean
        Get
            ' This reads the flag from whichever state object is linked right now, so the result
            ' follows state changes. It throws a NullReferenceException if no state object is
            ' linked.
            _IsInvert = Me.BSConfRepaymentsVocuher.Inverte
            Return _IsInvert
        End Get
    End Property
    ''' <summary>
    ''' Adds up DrAmount over every detail line and writes the sum through the DrTotal setter so
    ''' change notification fires. CrAmount is not touched. For example, details of 100 and 250.5
    ''' give 350.5, and no details give 0.
    ''' </summary>
    Public Sub UpdateTotalAmountsFromDetails()
        Dim total As Double = 0
        For Each det As BSRepaymentsVocuherD In BSRepaymentsVocuherDs
            total = total + det.DrAmount
        Next
        DrTotal = total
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
    ''' This value is not persisted and is lost on reload. Its setter bypasses SetPropertyValue, so
    ''' changing it raises no change notification.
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

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Values read from the database during loading must not trigger the resets below, or every
        ' loaded header would lose its AccountRef and fund.
        If IsLoading Then Return

        Select Case propertyName
            Case ("tblAccount")
                ' AccountRef choices are limited to the current account by its DataSourceCriteria,
                ' so a reference picked under the old account is dropped.
                Me.AccountRef = Nothing

                ' The fund always follows the account. Clearing the account clears the fund.
                If Me.tblAccount Is Nothing Then
                    Me.tblFund = Nothing
                Else
                    Me.tblFund = Me.tblAccount.tblFund
                End If
        End Select

    End Sub

    Property InvertReason() As String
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


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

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

    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property

    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("tblFund", _tblFund, value)
        End Set
    End Property

    ''' <summary>
    ''' ImmediatePostData sends a selection to the object straight away, so the UI sees the new
    ''' value without waiting for the editor to lose focus.
    ''' </summary>
    <ImmediatePostData(), DataSourceCriteria("tblAccount = '@This.tblAccount'")> _
    Public Property AccountRef() As BasicDefinitionObject
        Get
            Return _AccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue("AccountRef", _AccountRef, value)
        End Set
    End Property

    Public Property SerialNo() As Double
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Public Property DocDate() As DateTime
        Get
            Return _docDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("DocDate", _docDate, value)
        End Set
    End Property

    Public Property FinancialOperationDate() As DateTime
        Get
            Return _financialOperationDate
        End Get
        Set(ByVal value As DateTime)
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

    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ManualRef", _manualRef, value)
        End Set
    End Property

    Public Property CrAmount() As Double
        Get
            Return _crAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CrAmount", _crAmount, value)
        End Set
    End Property

    Public Property CrDescription() As String
        Get
            Return _crDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CrDescription", _crDescription, value)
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

    <Association("BSRepaymentsVocuherHs-BSConfRepaymentsVocuher")> _
    Public Property BSConfRepaymentsVocuher() As BSConfRepaymentsVocuher
        Get
            Return _bSConfRepaymentsVocuher
        End Get
        Set(ByVal value As BSConfRepaymentsVocuher)
            SetPropertyValue("BSConfRepaymentsVocuher", _bSConfRepaymentsVocuher, value)
        End Set
    End Property

    <Association("BSRepaymentsVocuherDocStatuses-BSRepaymentsVocuherH")> _
    Public ReadOnly Property BSRepaymentsVocuherDocStatuses() As XPCollection(Of BSRepaymentsVocuherDocStatus)
        Get
            Return GetCollection(Of BSRepaymentsVocuherDocStatus)("BSRepaymentsVocuherDocStatuses")
        End Get
    End Property

    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            If IsLoading = False Then
                ' Outside loading, the assigned value is ignored and the current security user is
                ' stored in its place. Only values loaded from the database are kept as given.
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    Protected Overrides Sub OnSaving()
        ' This applies only to a header's first save. Later saves keep the serial number they
        ' already have.
        If Session.IsNewObject(Me) Then
            Dim test = Session.Evaluate(GetType(BSRepaymentsVocuherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And())

            If test > 0 Then
                ' This recomputes the number from the headers stored now, since the value set in
                ' AfterConstruction may be stale. For example, if the lowest stored
                ' PreviousSerialNo is -5, this header gets -6. When no headers exist, the
                ' constructed value is kept.
                SerialNo = (Session.Evaluate(GetType(BSRepaymentsVocuherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And())) - 1
                ' PreviousSerialNo mirrors SerialNo, so the next new header's MIN query counts
                ' below this one.
                PreviousSerialNo = SerialNo
            End If
        End If
        ' Any exception in this block, including one from MyBase.OnSaving, is passed on to the
        ' caller, so the save does not go on.
        Try
            If FirstSaveFlag = 0 Then
                FirstSaveFlag = 1
            End If
            ' The last-update stamps are written to the fields directly, with no change
            ' notification, before the base save logic runs.
            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _lUDate = DateTime.Now
            MyBase.OnSaving()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' This runs only for newly created objects, not for ones loaded from the database.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The fields are assigned directly so that setting up a new object raises no change
        ' notifications. This also skips the LUUser setter's substitution.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
        _docDate = DateTime.Now
        ' Copies DocDate, so both dates start at the same instant.
        _financialOperationDate = DocDate
        ' The provisional serial is one below the lowest PreviousSerialNo of all stored headers.
        ' OnSaving may replace it with a fresh value.
        _serialNo = (Session.Evaluate(GetType(BSRepaymentsVocuherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And())) - 1
        ' A result of 0 (from a lowest value of 1) is changed to -1, so a provisional serial is
        ' never 0.
        If (_serialNo = 0) Then
            _serialNo = -1
        End If
        _previousSerialNo = _serialNo
        ' The starting state is the configuration object whose SerialNo is 0. If none exists, the
        ' link stays Nothing and reading IsInvert throws.
        _bSConfRepaymentsVocuher = Session.FindObject(Of BSConfRepaymentsVocuher)(New BinaryOperator("SerialNo", "0"))

    End Sub
    <Association("BSRepaymentsVocuherDs-BSRepaymentsVocuherH")> _
    Public ReadOnly Property BSRepaymentsVocuherDs() As XPCollection(Of BSRepaymentsVocuherD)
        Get
            Return GetCollection(Of BSRepaymentsVocuherD)("BSRepaymentsVocuherDs")
        End Get
    End Property
    ''' <summary>
    ''' Temporarily sets the Criteria of the shared status collection and takes the first match. If
    ''' nothing matches, First throws and the exception is swallowed. The getter then returns the
    ''' default DateTime and leaves _AuditorName as it was.
    ''' </summary>
    Public ReadOnly Property AuditDate() As DateTime
        Get


            Dim AuditDate_ As DateTime
            Dim xpdocStatuses As XPCollection(Of BSRepaymentsVocuherDocStatus)
            xpdocStatuses = BSRepaymentsVocuherDocStatuses
            ' Narrows the status history to the record whose NewStatus native name equals this
            ' literal. The Criteria is cleared on the association collection before this getter
            ' returns.
            xpdocStatuses.Criteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق' AND [BSRepaymentsVocuherH] = '" & Me.Oid.ToString & "'")
            Try
                AuditDate_ = xpdocStatuses.First.DateTransaction
                _AuditorName = xpdocStatuses.First.User.UserName
            Catch ex As Exception

            End Try
            xpdocStatuses.Criteria = Nothing

            Return AuditDate_

        End Get

    End Property
    ''' <summary>
    ''' Holds a value only after AuditDate has been read on this instance. Until then it returns
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property AuditorName() As String
        Get

            Return _AuditorName

        End Get

    End Property

    ''' <summary>
    ''' Uses the same pattern as AuditDate, but with a different fixed status name. It returns the
    ''' default DateTime when no posting status record exists and fills _PosterName as a side
    ''' effect.
    ''' </summary>
    Public ReadOnly Property PostingDate() As DateTime
        Get


            Dim PostDate_ As DateTime

            Dim xpdocStatuses As XPCollection(Of BSRepaymentsVocuherDocStatus)
            xpdocStatuses = BSRepaymentsVocuherDocStatuses
            ' This replaces any Criteria already on the association collection. The next line
            ' resets it to Nothing, which removes the filter for other readers.
            xpdocStatuses.Criteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل' AND [BSRepaymentsVocuherH]  = '" & Me.Oid.ToString & "'")
            Try
                PostDate_ = xpdocStatuses.First.DateTransaction
                _PosterName = xpdocStatuses.First.User.UserName
            Catch ex As Exception

            End Try
            xpdocStatuses.Criteria = Nothing
            Return PostDate_

        End Get

    End Property
    ''' <summary>
    ''' Returns Nothing until PostingDate has been read on this instance.
    ''' </summary>
    Public ReadOnly Property PosterName() As String
        Get

            Return _PosterName

        End Get

    End Property
    ''' <summary>
    ''' Uses the same pattern again, with a third fixed status name. A header with no matching
    ''' history record returns the default DateTime and keeps its earlier _CreatorName.
    ''' </summary>
    Public ReadOnly Property CreatingDate() As DateTime
        Get


            Dim CreateDate_ As DateTime
            Dim xpdocStatuses As XPCollection(Of BSRepaymentsVocuherDocStatus)
            xpdocStatuses = BSRepaymentsVocuherDocStatuses
            xpdocStatuses.Criteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' AND [BSRepaymentsVocuherH]  = '" & Me.Oid.ToString & "'")
            Try
                CreateDate_ = xpdocStatuses.First.DateTransaction
                _CreatorName = xpdocStatuses.First.User.UserName
            Catch ex As Exception

            End Try
            xpdocStatuses.Criteria = Nothing
            Return CreateDate_

        End Get

    End Property
    ''' <summary>
    ''' Returns Nothing until CreatingDate has been read on this instance.
    ''' </summary>
    Public ReadOnly Property CreatorName() As String
        Get

            Return _CreatorName

        End Get

    End Property

End Class
