' Holds the choices from a report's parameter dialog (customer, revenue, agreement and a date
' range) and turns them into an XPO filter. GetCriteria rebuilds CRITERIA1 to CRITERIA3 from
' whichever of Customer, Revenue and AGREEMENT_NO are set, and joins them with And. Before that,
' it snaps the dates to whole days. The agreement picker draws on AvailableAgreements, a
' collection made on first read from the object space's session. RefreshfAvailableAgreements
' narrows that collection to the chosen revenue and customer, and is called from the Revenue
' setter and on every read of the list.
Imports System
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils.Menu
Imports DevExpress.ExpressApp.Menu
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo
Imports System.ComponentModel
Imports RMISSystem.Module
Imports Microsoft.VisualBasic
Imports DevExpress.XtraReports.UI

<DomainComponent()> _
Public Class CustomerAccountsReportParameter
    Inherits ReportParametersObjectBase

    ''' <summary>
    ''' Each CRITERIA property keeps one filter piece; GetCriteria rewrites CRITERIA1 to CRITERIA3
    ''' on every call.
    ''' </summary>
    Dim _CRITERIA1 As CriteriaOperator
    Public Property CRITERIA1() As CriteriaOperator
        Get
            Return _CRITERIA1
        End Get
        Set(ByVal value As CriteriaOperator)
            _CRITERIA1 = value
        End Set
    End Property
    Dim _CRITERIA2 As CriteriaOperator
    Public Property CRITERIA2() As CriteriaOperator
        Get
            Return _CRITERIA2
        End Get
        Set(ByVal value As CriteriaOperator)
            _CRITERIA2 = value
        End Set
    End Property
    Dim _CRITERIA3 As CriteriaOperator
    Public Property CRITERIA3() As CriteriaOperator
        Get
            Return _CRITERIA3
        End Get
        Set(ByVal value As CriteriaOperator)
            _CRITERIA3 = value
        End Set
    End Property
    Dim _CRITERIA4 As CriteriaOperator
    Public Property CRITERIA4() As CriteriaOperator
        Get
            Return _CRITERIA4
        End Get
        Set(ByVal value As CriteriaOperator)
            _CRITERIA4 = value
        End Set
    End Property
    Dim _CRITERIA5 As CriteriaOperator
    Public Property CRITERIA5() As CriteriaOperator
        Get
            Return _CRITERIA5
        End Get
        Set(ByVal value As CriteriaOperator)
            _CRITERIA5 = value
        End Set
    End Property
    Dim _CRITERIA6 As CriteriaOperator
    Public Property CRITERIA6() As CriteriaOperator
        Get
            Return _CRITERIA6
        End Get
        Set(ByVal value As CriteriaOperator)
            _CRITERIA6 = value
        End Set
    End Property
 
    Sub New(ByVal objectSpace As DevExpress.ExpressApp.IObjectSpace, ByVal reportDataType As Type)
        MyBase.New(objectSpace, reportDataType)


    End Sub

    Public Overloads Overrides Function GetSorting() As DevExpress.Xpo.SortProperty()


    End Function
    Public Overloads Overrides Function GetCriteria() As CriteriaOperator
        ' Snaps the range to whole days: a FROM_DATE at 14:30 becomes 00:00:00 of that day, and a
        ' TO_DATE at 09:15 becomes 23:59:59, so the end day is included in full. The results are
        ' written back through the properties.
        FROM_DATE = New DateTime(FROM_DATE.Year, FROM_DATE.Month, FROM_DATE.Day, 0, 0, 0)
        TO_DATE = New DateTime(TO_DATE.Year, TO_DATE.Month, TO_DATE.Day, 23, 59, 59)
        ' Clearing first means a selection removed since the last call leaves no stale condition
        ' behind.
        CRITERIA1 = Nothing
        CRITERIA2 = Nothing
        CRITERIA3 = Nothing
        If Not IsNothing(Customer) Then
            ' Matches on the selected customer's Oid, written as a quoted string literal.
            CRITERIA1 = CriteriaOperator.Parse("CustomerName = '" + Customer.Oid.ToString + "'")
        End If
        If Not IsNothing(Revenue) Then
            CRITERIA2 = CriteriaOperator.Parse("RevenueName = '" + Revenue.Oid.ToString + "'")
        End If
        If Not IsNothing(AGREEMENT_NO) Then
            CRITERIA3 = CriteriaOperator.Parse("AgreementNo = '" + AGREEMENT_NO.Oid.ToString + "'")
        End If
        ' CriteriaOperator.And skips Nothing operands. With only Customer chosen the result is
        ' just CRITERIA1, and with nothing chosen it is Nothing, so the report is not filtered.
        Return CriteriaOperator.And(CRITERIA1, CRITERIA2, CRITERIA3)
    End Function

    Dim fCustomer As tblRMISCustomer
    Public Property Customer() As tblRMISCustomer
        Get
            Return fCustomer
        End Get
        Set(ByVal value As tblRMISCustomer)
            fCustomer = value
        End Set
    End Property
    Dim fRevenue As tblRMISRevenue
    Public Property Revenue() As tblRMISRevenue
        Get
            Return fRevenue
        End Get
        Set(ByVal value As tblRMISRevenue)
            fRevenue = value
            If Not IsNothing(Revenue) Then
                ' The refresh filters only once Customer is also set; the lookup re-filters on
                ' every read, so Customer may be chosen afterwards.
                RefreshfAvailableAgreements()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Left unset, FROM_DATE is DateTime.MinValue, so the range has no lower bound in practice;
    ''' TO_DATE starts as today.
    ''' </summary>
    Dim fFROM_DATE As DateTime
    Public Property FROM_DATE() As DateTime
        Get
            Return fFROM_DATE
        End Get
        Set(ByVal value As DateTime)
            fFROM_DATE = value
        End Set
    End Property

    Dim fTO_DATE As DateTime = Today.Date
    Public Property TO_DATE() As DateTime
        Get
            Return fTO_DATE
        End Get
        Set(ByVal value As DateTime)
            fTO_DATE = value
        End Set
    End Property

    Dim fAGREEMENT_NO As RMIS_AGREEMENTS
     ''' <summary>
     ''' The lookup editor offers only the items of AvailableAgreements, not every agreement.
     ''' </summary>
     <DataSourceProperty("AvailableAgreements")> _
 Public Property AGREEMENT_NO() As RMIS_AGREEMENTS
        Get
            Return fAGREEMENT_NO
        End Get
        Set(ByVal value As RMIS_AGREEMENTS)
            fAGREEMENT_NO = value
        End Set
    End Property

    Dim fAvailableAgreements As XPCollection(Of RMIS_AGREEMENTS)
    ''' <summary>
    ''' Hidden from the dialog; it only feeds the AGREEMENT_NO lookup.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property AvailableAgreements() As XPCollection(Of RMIS_AGREEMENTS)
        Get
            If fAvailableAgreements Is Nothing Then
                ' Created once and then kept. It needs the object space to be an XPObjectSpace,
                ' because it loads from that object space's session.
                fAvailableAgreements = New XPCollection(Of RMIS_AGREEMENTS)(TryCast(ObjectSpace, XPObjectSpace).Session)

            End If
            ' Refiltered on each read, so the list follows the current Revenue and Customer.
            RefreshfAvailableAgreements()
            Return fAvailableAgreements
        End Get
    End Property

    Public Sub RefreshfAvailableAgreements()
        ' Until the list is first read there is nothing to filter, so an earlier call from the
        ' Revenue setter does nothing.
        If fAvailableAgreements Is Nothing Then
            Return
        End If
        ' Both must be set. With only Revenue chosen, Criteria is cleared and every agreement is
        ' offered. Once Customer is also set, only agreements with that revenue's and that
        ' customer's Oids remain.
        If Not IsNothing(Revenue) AndAlso Not IsNothing(Customer) Then
            fAvailableAgreements.CriteriaString = "REVENUE = '" + Revenue.Oid.ToString + "' and RMIS_CUSTOMER ='" + Customer.Oid.ToString + "'"
        Else
            fAvailableAgreements.Criteria = Nothing
        End If
    End Sub
End Class
 
