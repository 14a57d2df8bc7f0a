' Numbers a voucher's lines with a counter kept on the header's DMaxNumber. Each loaded line
' raises the counter to its own number. Beginning an edit on an unnumbered line takes the counter
' plus one. Deleting the line that holds the top number steps the counter back. Lines of a header
' should therefore be loaded before new ones are edited, or numbering restarts low. A change of
' account copies five classification references onto the line, and a change of amount asks the
' header to recompute its totals.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy

''' <summary>
''' Line of a revenue voucher. It takes the next number in its header through the header's
''' DMaxNumber, and copies its classifications from the chosen account.
''' </summary>
<DefaultClassOptions()> _
Public Class BSRevenuesVoucherD
    Inherits BaseObject

    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()

        Dim userName As XPBaseObject = SecuritySystem.CurrentUser

        ' The header must be set here. A line with no header raises NullReferenceException when
        ' DMaxNumber is read.
        If _serialNo = Me.BSRevenuesVoucherH.DMaxNumber Then
            _serialNo -= 1
            Me.BSRevenuesVoucherH.DMaxNumber = _serialNo
        End If

    End Sub

    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        ' A number is given only while SerialNo is still 0, so editing a line again keeps its
        ' number. With DMaxNumber 4 the line gets 5. The field is written directly, so no change
        ' notification is raised.
        If _serialNo = 0 AndAlso Me.BSRevenuesVoucherH IsNot Nothing Then
            _serialNo = Me.BSRevenuesVoucherH.DMaxNumber
            _serialNo += 1
            Me.BSRevenuesVoucherH.DMaxNumber = _serialNo
        End If
    End Sub

    ''' <summary>
    ''' Runs once per line read from the database. Loading lines numbered 2, 7 and 4 in any order
    ''' leaves the counter at 7, so the next new line gets 8. A loaded line with no header raises
    ''' NullReferenceException here.
    ''' </summary>
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        ' Raises the header's counter to the highest loaded line number, so new lines continue
        ' after the existing ones.
        If Me.BSRevenuesVoucherH.DMaxNumber < _serialNo Then
            Me.BSRevenuesVoucherH.DMaxNumber = _serialNo
        End If
    End Sub
    Private _bSRevenuesVoucherH As BSRevenuesVoucherH
    Private _lineDescription As String
    Private _crAmount As Double
    ''' <summary>
    ''' Line number within the header. It is 0 until BeginEdit assigns one, and 0 is the only value
    ''' that lets BeginEdit number the line.
    ''' </summary>
    Private _serialNo As Integer
    Private _tblAccount As tblAccount
    Private _tblFund As tblFund
    Private _tblSector As tblSector
    Private _tblFundSource As tblFundSource
    Private _tblActivity As tblActivity
    Private _tblProject As tblProject
    Private _lUUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _cRDate As DateTime

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Skipped while loading, so values read from the database are not replaced by the
        ' account's current classifications, and the header totals are not recomputed for each row
        ' read.
        If IsLoading Then Return

        ' All five classifications come from the account, or are all cleared when the account is
        ' cleared.
        Select Case propertyName
            Case ("tblAccount")
                If Me.tblAccount Is Nothing Then
                    Me.tblFund = Nothing
                    Me.tblActivity = Nothing
                    Me.tblFundSource = Nothing
                    Me.tblProject = Nothing
                    Me.tblSector = Nothing
                Else
                    ' The values are copied once, when the account changes. Later edits to the
                    ' account's own references do not reach lines that already exist.
                    Me.tblFund = Me.tblAccount.tblFund
                    Me.tblActivity = Me.tblAccount.tblActivity
                    Me.tblFundSource = Me.tblAccount.tblFundSource
                    Me.tblProject = Me.tblAccount.tblProject
                    Me.tblSector = Me.tblAccount.tblSector
                End If
            ' Each change of CrAmount recalculates the header's totals, so the line needs its
            ' header set first.
            Case ("CrAmount")
                If Me.BSRevenuesVoucherH IsNot Nothing Then
                    Me.BSRevenuesVoucherH.UpdateTotalAmountsFromDetails()
                End If
        End Select
    End Sub
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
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

    Public Property tblSector() As tblSector
        Get
            Return _tblSector
        End Get
        Set(ByVal value As tblSector)
            SetPropertyValue("tblSector", _tblSector, value)
        End Set
    End Property
    Public Property tblFundSource() As tblFundSource
        Get
            Return _tblFundSource
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue("tblFundSource", _tblFundSource, value)
        End Set
    End Property
    Public Property tblActivity() As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue("tblActivity", _tblActivity, value)
        End Set
    End Property
    Public Property tblProject() As tblProject
        Get
            Return _tblProject
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue("tblProject", _tblProject, value)
        End Set
    End Property

    ''' <summary>
    ''' Assigning through this property raises change notification, but it does not move the
    ''' header's DMaxNumber. A number set by hand above the counter can later be given again to a
    ''' new line by BeginEdit.
    ''' </summary>
    Public Property SerialNo() As Integer
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    ''' <summary>
    ''' SetPropertyValue raises OnChanged only when the value actually differs, so setting the same
    ''' amount again does not recompute the header totals.
    ''' </summary>
    Public Property CrAmount() As Double
        Get
            Return _crAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CrAmount", _crAmount, value)
        End Set
    End Property

    Public Property LineDescription() As String
        Get
            Return _lineDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("LineDescription", _lineDescription, value)
        End Set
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
            ' The assigned value is ignored and the current user is stored instead. During
            ' loading the stored value is kept.
            If IsLoading = False Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property


    ''' <summary>
    ''' The header has to be assigned before amounts count toward its totals and before BeginEdit
    ''' can give this line a number.
    ''' </summary>
    <Association("BSRevenuesVoucherDs-BSRevenuesVoucherH")> _
    Public Property BSRevenuesVoucherH() As BSRevenuesVoucherH
        Get
            Return _bSRevenuesVoucherH
        End Get
        Set(ByVal value As BSRevenuesVoucherH)
            SetPropertyValue("BSRevenuesVoucherH", _bSRevenuesVoucherH, value)
        End Set
    End Property
End Class
