' Persists the header of an expenses voucher: account and fund, dates, descriptions, credit
' amount, status configuration, a running serial number, reversal flags, audit stamps, and two
' child collections of detail lines and status records. AfterConstruction gives a new header its
' dates, creator, default status configuration and a provisional serial. On the first save,
' OnSaving recomputes the serial from the lowest PreviousSerialNo across all headers and then
' stamps the last-update user and time. Changing tblAccount clears AccountRef and copies the
' account's fund. DrTotal is filled only when UpdateTotalAmountsFromDetails is called, and the
' audit, posting and creation dates and names come from queries over the status records.
Imports System
Imports System.ComponentModel
Imports System.Linq
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.Module
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
<DefaultClassOptions()> _
Public Class BSExpensesVocuherH
    Inherits BaseObject

    ''' <summary>
    ''' Holds the sum of the detail lines' DrAmount. Only UpdateTotalAmountsFromDetails recomputes
    ''' it; no code in this class recomputes it when a detail line changes.
    ''' </summary>
    Private _drTotal As Double
    ' Persistent property:    
    Private _bSConfExpensesVocuher As BSConfExpensesVocuher
    Private _crDescription As String
    Private _crAmount As Double
    Private _manualRef As String
    Private _shortDescription As String
    Private _description As String
    Private _financialOperationDate As Date
    Private _docDate As Date
    Private _serialNo As Integer
    Private _tblAccount As tblAccount
    Private _tblFund As tblFund
    Private _AccountRef As BasicDefinitionObject
    Private _lUUser As SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As SecuritySystemUser
    Private _cRDate As Date


    ''' <summary>
    ''' Set to 1 by the first OnSaving call on this instance and never reset in this class.
    ''' </summary>
    Public FirstSaveFlag As Short = 0
    Private _previousSerialNo As Long
    Private _InvertReason As String
    Private _WaitingInvert As Boolean
    Private _Automatic As Boolean
    Private _InvertedObjectType As String
    Private _InvertedObjectNumber As Long
    Public _IsInvert As Boolean = False
    ''' <summary>
    ''' Each read refreshes _IsInvert from the Inverte flag of the linked BSConfExpensesVocuher, so
    ''' the getter needs that reference to be set. Browsable(False) hides it from the UI.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property IsInvert() As Boolean
        Get
            _IsInvert = Me.BSConfExpensesVocuher.Inverte
            Return _IsInvert
        End Get
    End Property


    ''' <summary>
    ''' Sums DrAmount over every detail line in BSExpensesVocuherDs and assigns the result through
    ''' DrTotal, so change notification fires. With no lines the total becomes 0; lines of 100 and
    ''' 250.5 give 350.5.
    ''' </summary>
    Public Sub UpdateTotalAmountsFromDetails()
        Dim tempTotal As Double = 0
        For Each row In BSExpensesVocuherDs
            tempTotal += row.DrAmount
        Next
        Me.DrTotal = tempTotal
    End Sub

    Public Property InvertedObjectNo() As Long
        Get
            Return _InvertedObjectNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("InvertedObjectNo", _InvertedObjectNumber, value)
        End Set
    End Property

    Public Property InvertedObjectType() As String
        Get
            Return _InvertedObjectType
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("InvertedObjectType", _InvertedObjectType, value)
        End Set
    End Property
    Public Property Automatic() As Boolean
        Get
            Return _Automatic
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Automatic", _Automatic, value)
        End Set
    End Property

    Public _dmaxSerial As Short = 0
    ''' <summary>
    ''' Non-persistent counter backed by a Short that starts at 0 for each instance. The setter
    ''' narrows with CShort, so a value outside -32768 to 32767 throws OverflowException.
    ''' </summary>
    <NonPersistent()> _
    Public Property DMaxNumber() As Long
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Long)
            _dmaxSerial = CShort(value)
        End Set
    End Property
    ' propagate changes from the tblAccount to the tblFund property
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Changes applied while the object is loaded from storage are skipped, so stored
        ' AccountRef and tblFund values are not overwritten.
        If IsLoading Then Return
        Select Case propertyName
            Case "tblAccount"
                ' AccountRef's lookup is filtered to the current tblAccount, so a value chosen for
                ' the old account is cleared. Switching accounts therefore leaves AccountRef empty
                ' and tblFund equal to the new account's fund, or Nothing when no account is set.
                Me.AccountRef = Nothing
                If tblAccount Is Nothing Then
                    Me.tblFund = Nothing
                Else
                    Me.tblFund = tblAccount.tblFund
                End If
        End Select
    End Sub

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false.
    End Sub

    Public Property InvertReason() As String
        Get
            Return _InvertReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("InvertReason", _InvertReason, value)
        End Set
    End Property
    Public Property WaitingInvert() As Boolean
        Get
            Return _WaitingInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("WaitingInvert", _WaitingInvert, value)
        End Set
    End Property
    Private _UnderInvert As Boolean
    Public Property UnderInvert() As Boolean
        Get
            Return _UnderInvert
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("UnderInvert", _UnderInvert, value)
        End Set
    End Property
    ''' <summary>
    ''' Whenever a serial is assigned, PreviousSerialNo is set to the same value, and the MIN over
    ''' this field is the base for the next header's serial.
    ''' </summary>
    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property

    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("tblAccount", _tblAccount, value)
        End Set
    End Property
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue(Of tblFund)("tblFund", _tblFund, value)
        End Set
    End Property
    ''' <summary>
    ''' ImmediatePostData pushes an edit to the object as soon as it is made in the editor. The
    ''' lookup lists only objects whose tblAccount equals this header's tblAccount.
    ''' </summary>
    <ImmediatePostData(), DataSourceCriteria("tblAccount = '@This.tblAccount'")> _
    Public Property AccountRef() As BasicDefinitionObject
        Get
            Return _AccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue(Of BasicDefinitionObject)("AccountRef", _AccountRef, value)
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
            SetPropertyValue(Of String)("Description", _description, value)
        End Set
    End Property
    Public Property ShortDescription() As String
        Get
            Return _shortDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ShortDescription", _shortDescription, value)
        End Set
    End Property
    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ManualRef", _manualRef, value)
        End Set
    End Property
    Public Property CrAmount() As Double
        Get
            Return _crAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CrAmount", _crAmount, value)
        End Set
    End Property
    Public Property CrDescription() As String
        Get
            Return _crDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("CrDescription", _crDescription, value)
        End Set
    End Property
    <Association("BSExpensesVocuherHs-BSConfExpensesVocuher")> _
    Public Property BSConfExpensesVocuher() As BSConfExpensesVocuher
        Get
            Return _bSConfExpensesVocuher
        End Get
        Set(ByVal value As BSConfExpensesVocuher)
            SetPropertyValue(Of BSConfExpensesVocuher)("BSConfExpensesVocuher", _bSConfExpensesVocuher, value)
        End Set
    End Property


    <Association("BSExpensesVocuherDocStatuses-BSExpensesVocuherH")> _
    Public ReadOnly Property BSExpensesVocuherDocStatuses() As XPCollection(Of BSExpensesVocuherDocStatus)
        Get
            Return GetCollection(Of BSExpensesVocuherDocStatus)("BSExpensesVocuherDocStatuses")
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
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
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
    ''' <summary>
    ''' The assigned value is not used. Outside loading, the current security user is stored
    ''' instead; during loading the stored value is kept.
    ''' </summary>
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            If Not IsLoading Then SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)) Else SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property
    Protected Overrides Sub OnSaving()
        ' The serial is recomputed only for objects not yet stored, so later saves keep the
        ' number.
        If (Session.IsNewObject(Me)) Then

            ' The COUNT check keeps MIN from running when no header exists; in that case the
            ' serial from AfterConstruction stays. If the lowest PreviousSerialNo is -4, the new
            ' header gets -5; if it is 1, the result 0 is replaced by -1.
            If (Session.Evaluate(GetType(BSExpensesVocuherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0) Then
                Me.SerialNo = CInt(Session.Evaluate(GetType(BSExpensesVocuherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1)
                If Me.SerialNo = 0 Then Me.SerialNo = -1
                ' The copy in PreviousSerialNo is one below the previous minimum, so the next
                ' header counts down from this one.
                Me.PreviousSerialNo = Me.SerialNo
            End If
        End If

        Try
            If FirstSaveFlag = 0 Then

                FirstSaveFlag = 1

            End If
            ' The last-update stamps are written to the fields before the base OnSaving runs, and
            ' this happens on every save, not only the first.
            _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            _lUDate = Date.Now

            MyBase.OnSaving()
        Catch ex As Exception
            Throw
        End Try

    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Runs only for new objects. The defaults are assigned to fields directly, so OnChanged
        ' does not fire for them.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
        _docDate = Date.Now
        ' FinancialOperationDate starts equal to DocDate, the same Date.Now value.
        _financialOperationDate = Me.DocDate
        ' Provisional serial computed like the one in OnSaving but without the COUNT check.
        ' OnSaving recomputes it for a new object when at least one header exists.
        _serialNo = CInt(Session.Evaluate(GetType(BSExpensesVocuherH), CriteriaOperator.Parse("MIN(PreviousSerialNo)"), CriteriaOperator.And()) - 1)
        If _serialNo = 0 Then _serialNo = -1
        _previousSerialNo = _serialNo
        ' The default status configuration is the BSConfExpensesVocuher whose SerialNo equals 0.
        ' If none exists, the reference stays Nothing, and IsInvert depends on it.
        Me._bSConfExpensesVocuher = Session.FindObject(Of BSConfExpensesVocuher)(New BinaryOperator("SerialNo", "0"))
    End Sub
    <Association("BSExpensesVocuherDs-BSExpensesVocuherH")> _
    Public ReadOnly Property BSExpensesVocuherDs() As XPCollection(Of BSExpensesVocuherD)
        Get
            Return GetCollection(Of BSExpensesVocuherD)("BSExpensesVocuherDs")
        End Get
    End Property
    Public Property DrTotal() As Double
        Get
            Return _drTotal
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("DrTotal", _drTotal, value)
        End Set
    End Property

    Private _AuditorName As String
    Public ReadOnly Property AuditDate() As Date

        Get

            ' Each read queries this header's status records whose NewStatus.StatusNativeName
            ' equals the literal in the criteria, and uses the first match's DateTransaction.
            Dim auditedList As XPCollection(Of BSExpensesVocuherDocStatus) = New XPCollection(Of BSExpensesVocuherDocStatus)(Session)
            auditedList.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدقق' AND [BSExpensesVocuherH] = '" + Me.Oid.ToString + "'")
            ' As a side effect, the first match's user name is stored in _AuditorName, which
            ' AuditorName returns, so AuditDate must be read before AuditorName. With no match,
            ' First throws, the exception is swallowed, the getter returns the default Date value,
            ' and _AuditorName keeps its previous value.
            Try
                Dim x As Date = auditedList.First.DateTransaction
                _AuditorName = auditedList.First.User.UserName
                Return x
            Catch ex As Exception

            End Try

        End Get
    End Property
    Public ReadOnly Property AuditorName() As String
        Get
            Return _AuditorName
        End Get
    End Property
    Private _PosterName As String
    Public ReadOnly Property PostingDate() As Date
        Get
            Dim postedList As XPCollection(Of BSExpensesVocuherDocStatus) = New XPCollection(Of BSExpensesVocuherDocStatus)(Session)
            postedList.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مرحل' AND [BSExpensesVocuherH]  = '" + Me.Oid.ToString + "'")
            ' Follows the same pattern as AuditDate with a different status literal. PosterName is
            ' filled only by reading PostingDate.
            Try
                Dim x As Date = postedList.First.DateTransaction
                _PosterName = postedList.First.User.UserName
                Return x
            Catch ex As Exception

            End Try
        End Get
    End Property
    Public ReadOnly Property PosterName() As String
        Get
            Return _PosterName
        End Get
    End Property
    Private _CreatorName As String
    Public ReadOnly Property CreatingDate() As Date
        Get
            Dim creatingList As XPCollection(Of BSExpensesVocuherDocStatus) = New XPCollection(Of BSExpensesVocuherDocStatus)(Session)
            creatingList.Criteria = CriteriaOperator.Parse("[NewStatus.StatusNativeName] = 'مدخل' AND [BSExpensesVocuherH]  = '" + Me.Oid.ToString + "'")

            ' Follows the same pattern for the creation status. CreatorName is filled only as a
            ' side effect of reading CreatingDate, and keeps its previous value when no record
            ' matches.
            Try
                Dim x As Date = creatingList.First.DateTransaction
                _CreatorName = creatingList.First.User.UserName
                Return x
            Catch ex As Exception

            End Try
        End Get
    End Property
    Public ReadOnly Property CreatorName() As String
        Get
            Return _CreatorName
        End Get
    End Property

End Class
