' Stores a supplier discount in XPO with start and end dates, an attached file and a Status flag.
' Status is not entered by hand: every property change runs OnChanged, which sets it to Expired or
' Valid by comparing Enddate with the current time. Startdate plays no part in that decision.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

<DefaultClassOptions()> _
Public Class SourceDisscount
    Inherits BaseObject

#Region "Class Declarations"
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
#End Region
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Setting Status here calls OnChanged again. The second pass computes the same value, so
        ' SetPropertyValue sees no change and the recursion stops.
        ValidateSourceDisscount()
    End Sub

#Region "Enums"
    Public Enum SourceDisscountStatus
        Expired
        Valid
    End Enum
#End Region

#Region "Class Properties"
    Private _startdate As Date
    Private _enddate As Date
    Private _status As SourceDisscountStatus
    Private _tblSupplier As tblSupplier
#End Region

#Region "Class Methods"
    ''' <summary>
    ''' Loading does not recompute Status, so it keeps its stored value until some property changes.
    ''' </summary>
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
    End Sub



    Private Sub ValidateSourceDisscount()
        ' Date.Now includes the time of day. An Enddate of today at 00:00 checked at 10:00 is
        ' earlier than now, so the discount counts as Expired.
        If (Enddate < Date.Now) Then
            Status = SourceDisscountStatus.Expired
        Else
            Status = SourceDisscountStatus.Valid
        End If
    End Sub
#End Region

    ''' <summary>
    ''' XPO links both ends of the relationship through this association name.
    ''' </summary>
    <Association("SourceDisscounts-tblSupplier")> _
    Public Property tblSupplier() As tblSupplier
        Get
            Return _tblSupplier
        End Get
        Set(ByVal value As tblSupplier)
            SetPropertyValue(Of tblSupplier)("tblSupplier", _tblSupplier, value)
        End Set
    End Property

    Public Property Status() As SourceDisscountStatus
        Get
            Return _status
        End Get
        Set(ByVal value As SourceDisscountStatus)
            SetPropertyValue(Of SourceDisscountStatus)("Status", _status, value)
        End Set
    End Property

    Public Property Enddate() As Date
        Get
            Return _enddate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("Enddate", _enddate, value)
        End Set
    End Property

    Public Property Startdate() As Date
        Get
            Return _startdate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("Startdate", _startdate, value)
        End Set
    End Property

    Private _File As FileDataEx

    ''' <summary>
    ''' Aggregated makes the file owned by the discount and deleted with it.
    ''' ExpandObjectMembers.Never keeps its members from being shown inline.
    ''' </summary>
    <Aggregated(), ExpandObjectMembers(ExpandObjectMembers.Never)>
    Public Property File() As FileDataEx
        Get
            Return _File
        End Get
        Set(ByVal value As FileDataEx)
            SetPropertyValue("File", _File, value)
        End Set
    End Property

End Class
