' Extends the framework's stored report data with an integer category, kept through
' SetPropertyValue, that is derived on each save from the predefined report type.
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.Xpo
Imports DevExpress.Persistent.BaseImpl

''' <summary>
''' Stored report that sets its own module before each save, based on the prefix of its
''' predefined report type name.
''' </summary>
Public Class ReportsStoredProcedure
    Inherits ReportDataV2
    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub


    ''' <summary>
    ''' Base save logic runs first; without a predefined type ReportType is left as it is. The
    ''' prefix checks all run in order, so a later match overwrites an earlier one, and a type
    ''' matching none keeps its previous value. The hr member is never chosen here.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        Dim nam As String = MyBase.DisplayName.ToString()
        If MyBase.PredefinedReportType Is Nothing Then
            Return
        End If


        ' Type.ToString yields the namespace-qualified name, so these case-sensitive prefixes
        ' effectively match the type's namespace, e.g. a type under RMIS gives Rmis (2).
        If MyBase.PredefinedReportType.ToString().StartsWith("Assets") Then
            Me.ReportType = ReportTypeList.Assets
        End If

        If MyBase.PredefinedReportType.ToString().StartsWith("FundAccountingSys") Then
            Me.ReportType = ReportTypeList.Gl
        End If
        If MyBase.PredefinedReportType.ToString().StartsWith("RMIS") Then
            Me.ReportType = ReportTypeList.Rmis
        End If
        If MyBase.PredefinedReportType.ToString().StartsWith("BudgetingSystem") Then
            Me.ReportType = ReportTypeList.Budgetting
        End If
    End Sub

    ''' <summary>
    ''' Starts at 0, which is not a ReportTypeList member, until a save or a caller sets it.
    ''' </summary>
    Private _reportType As Int32

    Public Enum ReportTypeList
        Assets = 1
        Rmis = 2
        Gl = 3
        hr = 4
        Budgetting = 5
    End Enum
    Public Property ReportType() As ReportTypeList
        Get
            Return CType(_reportType, ReportTypeList)
        End Get
        Set(ByVal value As ReportTypeList)
            ' Stored as its integer value and cast back in the getter, so the enum numbers must
            ' stay stable.
            SetPropertyValue("ReportType", _reportType, CInt(value))
        End Set
    End Property
End Class
