' Gives numeric grid columns in list views a two-decimal "N2" mask that is also used for display.
' Views of types whose full name starts with "HR", "Store" or the report data type are excluded,
' as is the view "tblCurrency_ListView_daily". The handler is attached to View.ControlsCreated on
' activation and removed on deactivation. It casts the list editor's control to a GridControl and
' walks the columns of its focused view.
Imports System
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp
Imports DevExpress.XtraGrid.Views.Grid
Imports FundAccountingSys.Module.Win.UserControls

Partial Public Class ListViewSettings
    Inherits ViewController(Of ListView)
    ''' <summary>
    ''' Holds the grid view from the last ControlsCreated run; it is overwritten each time.
    ''' </summary>
    Private gridViewCore As GridView = Nothing
    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub

    Protected Overrides Sub OnFrameAssigned()
        MyBase.OnFrameAssigned()
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' Column editors exist only once the grid is built, so formatting waits for
        ' ControlsCreated rather than running here.
        AddHandler View.ControlsCreated, AddressOf View_ControlsCreated
    End Sub
    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()
    End Sub
    Protected Overrides Sub OnDeactivated()
        RemoveHandler View.ControlsCreated, AddressOf View_ControlsCreated
        MyBase.OnDeactivated()
    End Sub
    Private Sub View_ControlsCreated(ByVal sender As [Object], ByVal e As EventArgs)
        ' Plain text prefix test on the full type name: "HR.Vacation" is skipped, and so is any
        ' other name beginning with "HR", such as "HRX.Item".
        If Not View.ObjectTypeInfo.Type.FullName.StartsWith("HR") And Not View.ObjectTypeInfo.Type.FullName.StartsWith("Store") Then
            If Not (View.ObjectTypeInfo.Type.FullName.StartsWith("DevExpress.Persistent.BaseImpl.ReportData")) Then
                If Not View.Id = "tblCurrency_ListView_daily" Then
                    ' CType throws if the list editor's control is not a GridControl.
                    Dim grid As DevExpress.XtraGrid.GridControl = CType(View.Editor.Control, DevExpress.XtraGrid.GridControl)
                    gridViewCore = CType(grid.FocusedView, GridView)
                    For Each column As DevExpress.XtraGrid.Columns.GridColumn In gridViewCore.Columns
                        ' Only nullable Decimal and Double columns match; plain Decimal columns
                        ' are not reformatted, nor columns whose editor is not a text editor.
                        If TypeOf column.ColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemTextEdit AndAlso (column.ColumnType Is GetType(Decimal?) Or column.ColumnType Is GetType(Double)) Then
                            ' A Custom format type combined with UseMaskAsDisplayFormat makes the
                            ' N2 edit mask drive display too. For example, 1234.5 shows as
                            ' 1,234.50, with separators taken from the current culture.
                            TryCast(column.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
                            TryCast(column.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.UseMaskAsDisplayFormat = True
                            TryCast(column.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = "N2"
                        End If
                    Next
                End If
            End If
        End If
    End Sub
End Class
