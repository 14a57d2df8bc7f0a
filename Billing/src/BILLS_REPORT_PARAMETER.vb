' Holds the filter choices for a bills report and turns them into one XPO criteria when the report
' asks for it. Picking a service type narrows the lookup lists of cycles, consumption types and
' agreements. Each of those lists is an XPCollection on the object space's session, created on its
' first read and re-filtered on every read. GetCriteria rebuilds six optional clauses from the
' current choices, leaves a clause Nothing when its choice is empty, and joins them with And.
' BillNoVal records whether a bill number or a cycle was set last.
Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Reports
<DomainComponentAttribute()> _
Public Class BILLS_REPORT_PARAMETER
    Inherits ReportParametersObjectBase
    ''' <summary>
    ''' Clause slots, one per filter, rewritten by every GetCriteria call and exposed through the
    ''' public CRITERIA properties below.
    ''' </summary>
    Private _CRITERIA1 As CriteriaOperator
    Private _CRITERIA2 As CriteriaOperator
    Private _CRITERIA3 As CriteriaOperator
    Private _CRITERIA4 As CriteriaOperator
    Private _CRITERIA5 As CriteriaOperator
    Private _CRITERIA6 As CriteriaOperator


    Public Sub New(ByVal objectSpace As IObjectSpace, ByVal reportDataType As Type)
        MyBase.New(objectSpace, reportDataType)
    End Sub
    ''' <summary>
    ''' Supplies no sort properties; this class only provides filtering.
    ''' </summary>
    Public Overrides Function GetSorting() As DevExpress.Xpo.SortProperty()
        Dim a As DevExpress.Xpo.SortProperty() = Nothing
        Return a
    End Function
    ''' <summary>
    ''' Builds the report filter from the current choices. Example: a chosen service type and
    ''' BILL_NO = 15 give SERVICE_TYPE = '&lt;type Oid&gt;' And BILL_NO = '15'.
    ''' </summary>
    Public Overrides Function GetCriteria() As DevExpress.Data.Filtering.CriteriaOperator
        ' Clear old clauses first, because they live in fields; otherwise a choice cleared since
        ' the last call would keep filtering.
        CRITERIA1 = Nothing
        CRITERIA2 = Nothing
        CRITERIA3 = Nothing
        CRITERIA4 = Nothing
        CRITERIA5 = Nothing
        CRITERIA6 = Nothing

        If Not IsNothing(SERVICES_TYPES) Then
            CRITERIA2 = _
                    CriteriaOperator.Parse("SERVICE_TYPE = '" + SERVICES_TYPES.Oid.ToString + "'")

        End If
        If Not IsNothing(CYCLES) Then
            CRITERIA1 = _
                    CriteriaOperator.Parse("CYCLE_NO = '" + CYCLES.Oid.ToString + "'")

        End If
        If Not IsNothing(CONSUMPTION_TYPE) Then
            CRITERIA3 = _
                    CriteriaOperator.Parse("CONSUMPTION_TYPE = '" + CONSUMPTION_TYPE.Oid.ToString + "'")

        End If
        ' The area is passed as a query parameter rather than joined into the text, and it is
        ' matched by name because AREANAME is keyed by its name.
        If Not IsNothing(AREA) Then
            CRITERIA5 = _
                    CriteriaOperator.Parse("AREA_NAME = ?", AREA.AreaName.ToString)

        End If
        If Not IsNothing(AGREEMENT_NO) Then
            CRITERIA6 = _
                    CriteriaOperator.Parse("AGREEMENT_NO = '" + AGREEMENT_NO.Oid.ToString + "'")

        End If
        ' Zero, the Integer default, means no bill-number filter, and negative numbers are ignored
        ' as well.
        If BILL_NO > 0 Then
            CRITERIA4 = _
                    CriteriaOperator.Parse("BILL_NO = '" + BILL_NO.ToString() + "'")
        End If

        ' And drops Nothing operands, so only the chosen filters apply; with nothing chosen the
        ' result is Nothing and the report is not filtered.
        Return CriteriaOperator.And(CRITERIA1, CRITERIA2, CRITERIA3, CRITERIA4, CRITERIA5, CRITERIA6)

    End Function
   
    Public Property CRITERIA1() As CriteriaOperator
        Get
            Return _CRITERIA1
        End Get
        Set(ByVal value As CriteriaOperator)
            _CRITERIA1 = value
        End Set
    End Property
    Public Property CRITERIA2() As CriteriaOperator
        Get
            Return _CRITERIA2
        End Get
        Set(ByVal value As CriteriaOperator)
            _CRITERIA2 = value
        End Set
    End Property


    Public Property CRITERIA3() As CriteriaOperator
        Get
            Return _CRITERIA3
        End Get
        Set(ByVal value As CriteriaOperator)
            _CRITERIA3 = value
        End Set
    End Property

    Public Property CRITERIA4() As CriteriaOperator
        Get
            Return _CRITERIA4
        End Get
        Set(ByVal value As CriteriaOperator)
            _CRITERIA4 = value
        End Set
    End Property
    Public Property CRITERIA5() As CriteriaOperator
        Get
            Return _CRITERIA5
        End Get
        Set(ByVal value As CriteriaOperator)
            _CRITERIA5 = value
        End Set
    End Property
    Public Property CRITERIA6() As CriteriaOperator
        Get
            Return _CRITERIA6
        End Get
        Set(ByVal value As CriteriaOperator)
            _CRITERIA6 = value
        End Set
    End Property

    

    Private fCYCLES As BIS_CYCLES
    ''' <summary>
    ''' The cycle lookup draws from AvailableCycles, which follows the selected service type.
    ''' </summary>
    <DataSourceProperty("AvailableCycles")> _
    Public Property CYCLES() As BIS_CYCLES
        Get
            Return fCYCLES
        End Get
        Set(ByVal value As BIS_CYCLES)
            fCYCLES = value
            If Not IsNothing(CYCLES) Then
                ' Marks that a cycle was chosen; clearing the cycle leaves the mark unchanged.
                BillNoVal = 3
            End If
        End Set
    End Property
    Private fAvailableCycles As XPCollection(Of BIS_CYCLES)
    <Browsable(False)> _
    Public ReadOnly Property AvailableCycles() As XPCollection(Of BIS_CYCLES)
        Get
            ' Created once, on the first read, in the XPO session behind ObjectSpace.
            If fAvailableCycles Is Nothing Then
                fAvailableCycles = New XPCollection(Of BIS_CYCLES)((TryCast(ObjectSpace, XPObjectSpace)).Session)
            End If
            ' Re-filtered on every read, so the list follows SERVICES_TYPES even when that was set
            ' before the list existed.
            RefreshAvailableCycles()
            Return fAvailableCycles
        End Get
    End Property
    Public Sub RefreshAvailableCycles()
        ' Before the first read there is no list to filter; the getter applies the filter when it
        ' creates the list.
        If fAvailableCycles Is Nothing Then
            Return
        End If
        ' Cycles are matched on their SERVICE_TYPE by Oid; with no service type, all cycles are
        ' listed.
        If Not IsNothing(SERVICES_TYPES) Then
            fAvailableCycles.CriteriaString = "SERVICE_TYPE = '" + SERVICES_TYPES.Oid.ToString + "'"
        Else
            fAvailableCycles.Criteria = Nothing

        End If

    End Sub


    Private fSERVICES_TYPES As BIS_SERVICES_TYPES
    Public Property SERVICES_TYPES() As BIS_SERVICES_TYPES
        Get
            Return fSERVICES_TYPES
        End Get
        Set(ByVal value As BIS_SERVICES_TYPES)
            ' Both branches refresh all three lookup lists, so choosing or clearing a service type
            ' re-filters cycles, consumption types and agreements alike. Choices already made are
            ' kept even if they no longer match.
            fSERVICES_TYPES = value
            If Not IsNothing(SERVICES_TYPES) Then
                RefreshAvailableCycles()
                RefreshAvailableACCOUNTS()
                RefreshfAvailableAgreements()


            Else
                RefreshAvailableCycles()
                RefreshAvailableACCOUNTS()
                RefreshfAvailableAgreements()
            End If

        End Set
    End Property


    Private fAGREEMENT_NO As BIS_AGREEMENTS
    <DataSourceProperty("AvailableAgreements")> _
    Public Property AGREEMENT_NO() As BIS_AGREEMENTS
        Get
            Return fAGREEMENT_NO
        End Get
        Set(ByVal value As BIS_AGREEMENTS)
            fAGREEMENT_NO = value

        End Set
    End Property
    Private fCONSUMPTION_TYPE As BIS_CONSUMPTION_TYPES
    ''' <summary>
    ''' Consumption types are drawn from AvailableACCOUNTS, which is filtered by service type.
    ''' </summary>
    <DataSourceProperty("AvailableACCOUNTS")> _
    Public Property CONSUMPTION_TYPE() As BIS_CONSUMPTION_TYPES
        Get
            Return fCONSUMPTION_TYPE
        End Get
        Set(ByVal value As BIS_CONSUMPTION_TYPES)
            fCONSUMPTION_TYPE = value

        End Set
    End Property
    Private fAREA As AREANAME
    ''' <summary>
    ''' This property has no DataSourceProperty, so the area list is not narrowed by the other
    ''' choices.
    ''' </summary>
    Public Property AREA() As AREANAME
        Get
            Return fAREA
        End Get
        Set(ByVal value As AREANAME)
            fAREA = value

        End Set
    End Property
    Private fBILL_NO As Integer
    Public Property BILL_NO() As Integer
        Get
            Return fBILL_NO
        End Get
        Set(ByVal value As Integer)
            fBILL_NO = value
            ' An Integer's text is never empty, so every assignment, including 0, sets BillNoVal
            ' to 2.
            If Not String.IsNullOrEmpty(BILL_NO.ToString()) Then
                BillNoVal = 2
            End If
        End Set
    End Property
    Private fBillNoVal As Integer = 0
    ''' <summary>
    ''' Starts at 0. The CYCLES setter writes 3 and the BILL_NO setter writes 2, so this holds the
    ''' value from whichever of the two was set last.
    ''' </summary>
    Public Property BillNoVal() As Integer
        Get
            Return fBillNoVal
        End Get
        Set(ByVal value As Integer)
            fBillNoVal = value
        End Set
    End Property


    Private fAvailableACCOUNTS As XPCollection(Of BIS_CONSUMPTION_TYPES)
    <Browsable(False)> _
    Public ReadOnly Property AvailableACCOUNTS() As XPCollection(Of BIS_CONSUMPTION_TYPES)
        Get
            If fAvailableACCOUNTS Is Nothing Then
                fAvailableACCOUNTS = New XPCollection(Of BIS_CONSUMPTION_TYPES)((TryCast(ObjectSpace, XPObjectSpace)).Session)
            End If
            RefreshAvailableACCOUNTS()
            Return fAvailableACCOUNTS
        End Get
    End Property
    Public Sub RefreshAvailableACCOUNTS()
        If fAvailableACCOUNTS Is Nothing Then
            Return
        End If
        If Not IsNothing(SERVICES_TYPES) Then
            ' Consumption types store the service type in the member ServicesType, not
            ' SERVICE_TYPE as cycles and agreements do.
            fAvailableACCOUNTS.CriteriaString = "ServicesType = '" + SERVICES_TYPES.Oid.ToString + "'"
        Else
            fAvailableACCOUNTS.Criteria = Nothing

        End If

    End Sub
    Private fAvailableAgreements As xpcollection(of BIS_AGREEMENTS)
    <Browsable(False)> _
    Public ReadOnly Property AvailableAgreements() As XPCollection(Of BIS_AGREEMENTS)
        Get
            If fAvailableAgreements Is Nothing Then
                fAvailableAgreements = New XPCollection(Of BIS_AGREEMENTS)((TryCast(ObjectSpace, XPObjectSpace)).Session)
            End If
            RefreshfAvailableAgreements()
            Return fAvailableAgreements
        End Get
    End Property
    Public Sub RefreshfAvailableAgreements()
        If fAvailableAgreements Is Nothing Then
            Return
        End If
        If Not IsNothing(SERVICES_TYPES) Then
            ' Agreements, like cycles, filter on SERVICE_TYPE; with no service type, all
            ' agreements are listed.
            fAvailableAgreements.CriteriaString = "SERVICE_TYPE = '" + SERVICES_TYPES.Oid.ToString + "'"
        Else
            fAvailableAgreements.Criteria = Nothing

        End If
    End Sub
End Class
