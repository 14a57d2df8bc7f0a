' Holds the filter choices for a readings report and turns them into one XPO criteria. The cycle
' is the main choice. Picking it narrows the reading-creation lookup to that cycle. Without a
' cycle, GetCriteria returns no filter at all and ignores the reading-creation and area choices.
' The lookup list is an XPCollection on the object space's session, created on its first read and
' re-filtered on each read and on each cycle change.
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
Public Class READINGS_REPORT_PARAMETER
    Inherits ReportParametersObjectBase


    Private _CRITERIA1 As CriteriaOperator
    Private _CRITERIA2 As CriteriaOperator
    Private _CRITERIA3 As CriteriaOperator
    Private _CRITERIA4 As CriteriaOperator
    Public Sub New(ByVal objectSpace As IObjectSpace, ByVal reportDataType As Type)
        MyBase.New(objectSpace, reportDataType)
    End Sub
    Public Overrides Function GetSorting() As DevExpress.Xpo.SortProperty()
        Dim a As DevExpress.Xpo.SortProperty() = Nothing
        Return a
    End Function
    ''' <summary>
    ''' The reading-creation and area filters are nested under the cycle check, so they apply only
    ''' when a cycle is chosen.
    ''' </summary>
    Public Overrides Function GetCriteria() As DevExpress.Data.Filtering.CriteriaOperator
        ' Reset first so that clauses from an earlier call do not linger after a choice is
        ' cleared.
        CRITERIA1 = Nothing
        CRITERIA2 = Nothing
        CRITERIA3 = Nothing
        If Not IsNothing(CYCLES) Then
            Dim Cyc As BIS_CYCLES = TryCast(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.FindObject(Of BIS_CYCLES)(CriteriaOperator.Parse("Oid ='" & CYCLES.Oid.ToString & "'"))


            ' Matches by the cycle's number and its service type's Oid, not by the cycle's own
            ' Oid. Example: cycle number 4 gives CYCLE_NOP = '4' And SERVICE_TYPE = '<type Oid>'.
            CRITERIA1 = _
                    CriteriaOperator.Parse("CYCLE_NOP = '" + CYCLES.CYCLE_NO.ToString + "' And SERVICE_TYPE = '" + CYCLES.SERVICE_TYPE.Oid.ToString + "'")

            If Not IsNothing(CREATE_READINGS) Then
                CRITERIA2 = _
                        CriteriaOperator.Parse("CREATE_READING = '" + CREATE_READINGS.Oid.ToString + "'")

            End If

            If Not IsNothing(AreaName) Then
                ' The area is passed as a query parameter and matched on the area's name key.
                CRITERIA3 = _
                        CriteriaOperator.Parse("AreaName = ?", AreaName.AreaName.ToString)


            End If
        End If

        ' Nothing clauses are dropped; with no cycle, all three are Nothing and the result is
        ' Nothing.
        Return CriteriaOperator.And(CRITERIA1, CRITERIA2, CRITERIA3)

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

    Private fCYCLES As BIS_CYCLES
    Public Property CYCLES() As BIS_CYCLES
        Get
            Return fCYCLES
        End Get
        Set(ByVal value As BIS_CYCLES)
            fCYCLES = value
            ' Re-filters the reading-creation list so it follows the new cycle.
            RefreshAvailableACCOUNTS()

        End Set
    End Property

    Private fCREATE_READINGS As BIS_CREATE_READINGS
    ''' <summary>
    ''' The lookup draws from AvailableACCOUNTS, which here holds BIS_CREATE_READINGS filtered by
    ''' cycle.
    ''' </summary>
    <DataSourceProperty("AvailableACCOUNTS")> _
    Public Property CREATE_READINGS() As BIS_CREATE_READINGS
        Get
            Return fCREATE_READINGS
        End Get
        Set(ByVal value As BIS_CREATE_READINGS)
            fCREATE_READINGS = value

        End Set
    End Property


    Private fAvailableACCOUNTS As XPCollection(Of BIS_CREATE_READINGS)
    <Browsable(False)> _
    Public ReadOnly Property AvailableACCOUNTS() As XPCollection(Of BIS_CREATE_READINGS)
        Get
            If fAvailableACCOUNTS Is Nothing Then
                fAvailableACCOUNTS = New XPCollection(Of BIS_CREATE_READINGS)((TryCast(ObjectSpace, XPObjectSpace)).Session)
            End If
            ' Re-filtered on every read, so the list follows CYCLES even when the cycle was set
            ' before the list existed.
            RefreshAvailableACCOUNTS()
            Return fAvailableACCOUNTS
        End Get
    End Property
    Public Sub RefreshAvailableACCOUNTS()
        If fAvailableACCOUNTS Is Nothing Then
            Return
        End If
        If Not IsNothing(CYCLES) Then
            ' Filters on the CYCLES member by the chosen cycle's Oid; with no cycle, every record
            ' is listed.
            fAvailableACCOUNTS.CriteriaString = "CYCLES = '" + CYCLES.Oid.ToString + "'"
        Else
            fAvailableACCOUNTS.Criteria = Nothing
        End If

    End Sub
    Private fAreaName As AREANAME

    Public Property AreaName() As AREANAME
        Get
            Return fAreaName
        End Get
        Set(ByVal value As AREANAME)
            fAreaName = value
        End Set
    End Property
End Class
