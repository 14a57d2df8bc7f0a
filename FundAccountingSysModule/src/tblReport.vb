Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

''' <summary>
''' A report record tagged with a report type so reports can be grouped by kind.
''' </summary>
<DefaultClassOptions> _
Public Class tblReport
    Inherits ReportData
    'ReportData already contains reference to the associated xtraReport
    'and implements dispose
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' if (!IsLoading){
        '  It is now OK to place your initialization code here.
        ' }
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    Private _reportType As ReportTypes
    ''' <summary>
    ''' Numbering starts at 1, so Other=1, ChangeOfNetAssets=2, BalanceSheet=3, CashFlow=4 and
    ''' Activity=5. The default value 0 is not a named member. Reordering the members changes the
    ''' meaning of stored rows.
    ''' </summary>
    Public Enum ReportTypes
        Other = 1
        ChangeOfNetAssets
        BalanceSheet
        CashFlow
        Activity
    End Enum
    Public Property ReportType() As ReportTypes
        Get
            Return _reportType
        End Get
        Set(ByVal value As ReportTypes)
            SetPropertyValue(Of ReportTypes)("ReportType", _reportType, value)
        End Set
    End Property
End Class
