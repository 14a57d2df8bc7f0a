' Persistent XPO record for the top level of the balance sheet grouping. It owns many
' tblBalanceSheetSub records, which point back to it through the same named association, and it
' points to one tblBalanceSheetHeader. Each save through OnSaving numbers a new record and stamps
' the last-update user and time. Outside loading, LUUser's setter also replaces any assigned user
' with the current one. CRDate and CRUser change only when something assigns them.
Imports System
Imports System.Xml.Serialization

Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports System.ComponentModel
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Security

<DefaultClassOptions()> _
Public Class tblBalanceSheetMain
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    <Association("tblBalanceSheetSubs-tblBalanceSheetMain")> _
     Public ReadOnly Property tblBalanceSheetSubs() As XPCollection(Of tblBalanceSheetSub)
        Get
            ' The collection is loaded on first access and filled from the tblBalanceSheetMain
            ' reference on each sub record.
            Return GetCollection(Of tblBalanceSheetSub)("tblBalanceSheetSubs")
        End Get
    End Property
    ''' <summary>
    ''' Every save runs this, for new and existing records alike. A new record's SerialNo becomes one
    ''' above the maximum in the current transaction, and the last-update user and time are stamped.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' The in-transaction maximum counts stored records plus those saved in the same
            ' commit, so with a stored maximum of 7 the first new record saved gets 8. An existing
            ' record keeps its number.
            SerialNo = 1 + Session.Evaluate(Session.GetClassInfo(GetType(tblBalanceSheetMain)), CriteriaOperator.Parse("MAX(SerialNo)"), Nothing, PersistentCriteriaEvaluationBehavior.InTransaction)
        End If
        ' Written to the fields directly, skipping the LUUser and LUDate setters and their change
        ' notification. Since OnSaving runs before the record is written, these values go into
        ' this same save.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Private _lUUser As SecuritySystemUser
    Private _cRUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRDate As DateTime
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            ' Format pads to four digits, for example 7 to "0007", and that text is turned back
            ' into a Long on return, so callers receive 7.
            Return Format(_serialNo, "0000")
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _ForigenName As String
    Private _NativeName As String

    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", _NativeName, value)
        End Set
    End Property

    Public Property ForigenName() As String
        Get
            Return _ForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ForigenName", _ForigenName, value)
        End Set
    End Property


    ''' <summary>
    ''' DateTime is a value type, so an unset CRDate reads as DateTime.MinValue rather than empty.
    ''' </summary>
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
            ' The assigned value is ignored and the current user is stored instead. While loading,
            ' the stored user is taken as read.
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    Private _tblBalanceSheetHeader As tblBalanceSheetHeader
    ''' <summary>
    ''' Reference end of tblBalanceSheetHeader.tblBalanceSheetMain.
    ''' </summary>
    <Association("tblBalanceSheetMain-tblBalanceSheetHeader")> _
    Public Property tblBalanceSheetHeader() As tblBalanceSheetHeader
        Get
            Return _tblBalanceSheetHeader
        End Get
        Set(ByVal value As tblBalanceSheetHeader)
            SetPropertyValue("tblBalanceSheetHeader", _tblBalanceSheetHeader, value)
        End Set
    End Property

End Class
