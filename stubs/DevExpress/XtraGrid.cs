// Stand-in for the DevExpress grid part (GridControl, grid views, columns, summaries),
// written from this project's calls. GridControl is a DataGridView that shows its data source;
// the views read the same data source for row handles, cell values, focus and selection.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.DXErrorProvider;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;
using DevExpress.Data;

namespace DevExpress.XtraGrid
{
    /// <summary>The grid: shows DataSource (a list, a DataTable or a DataSet with DataMember) through its MainView.</summary>
    public partial class GridControl : DataGridView, ISupportInitialize
    {
        public const int InvalidRowHandle = int.MinValue;
        public const int NewItemRowHandle = int.MinValue + 1;
        public const int AutoFilterRowHandle = int.MinValue + 2;

        BaseView mainView;
        object dataSource;
        string dataMember = "";

        /// <summary>
        /// GridControl here is a WinForms DataGridView that shows the data source's own rows in
        /// list order. The DevExpress GridControl is not a DataGridView: it draws its rows through
        /// its views, which sort, group and filter them.
        /// </summary>
        public GridControl()
        {
            AutoGenerateColumns = true;
            AllowUserToAddRows = false;
            ReadOnly = false;
            SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            RowHeadersVisible = false;
            ViewCollection = new ViewRepositoryCollection(this);
            LevelTree = new GridLevelTree();
            RepositoryItems = new RepositoryItemCollection();
            EmbeddedNavigator = new ControlNavigator();
        }

        public ViewRepositoryCollection ViewCollection { get; }
        public ViewRepositoryCollection Views => ViewCollection;
        public GridLevelTree LevelTree { get; }
        public RepositoryItemCollection RepositoryItems { get; }
        public object ExternalRepository { get; set; }
        public ControlNavigator EmbeddedNavigator { get; }
        /// <summary>
        /// Setting UseEmbeddedNavigator to true shows no navigator bar in this stub, unlike
        /// DevExpress, which shows the EmbeddedNavigator buttons at the bottom edge of the grid.
        /// </summary>
        public bool UseEmbeddedNavigator { get; set; }
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel(null);
        public bool ShowOnlyPredefinedDetails { get; set; }
        public object ToolTipController { get; set; }
        public bool UseDisabledStatePainter { get; set; } = true;

        public event KeyEventHandler ProcessGridKey;
        public event ViewOperationEventHandler ViewRegistered;
        public event ViewFocusEventHandler FocusedViewChanged;

        /// <summary>The view that shows the data; a GridView is created when none was set.</summary>
        public BaseView MainView
        {
            get
            {
                if (mainView == null) MainView = new GridView();
                return mainView;
            }
            set
            {
                if (ReferenceEquals(mainView, value)) return;
                mainView = value;
                if (value != null)
                {
                    if (!ViewCollection.Contains(value)) ViewCollection.Add(value);
                    value.SetGridControl(this);
                    value.OnDataSourceChanged();
                }
            }
        }

        public BaseView FocusedView
        {
            get => MainView;
            // Setting FocusedView to another view makes that view the MainView in this stub. In
            // DevExpress, FocusedView only moves focus among the grid's views, for example to a
            // detail view, and leaves MainView as it is.
            set { if (value != null && !ReferenceEquals(value, mainView)) MainView = value; }
        }

        public BaseView DefaultView => MainView;

        public new object DataSource
        {
            get => dataSource;
            set
            {
                dataSource = value;
                BindBase();
                mainView?.OnDataSourceChanged();
                OnDataSourceChanged(EventArgs.Empty);
            }
        }

        public new string DataMember
        {
            get => dataMember;
            set
            {
                dataMember = value ?? "";
                BindBase();
                mainView?.OnDataSourceChanged();
            }
        }

        void BindBase()
        {
            try
            {
                base.DataMember = "";
                base.DataSource = null;
                if (dataSource == null) return;
                if (dataSource is IList || dataSource is IListSource || dataSource is IBindingList || dataSource is IBindingListView)
                {
                    base.DataSource = dataSource;
                    if (!string.IsNullOrEmpty(dataMember)) base.DataMember = dataMember;
                }
                else if (dataSource is IEnumerable en)
                {
                    base.DataSource = en.Cast<object>().ToList();
                }
            }
            catch (Exception) { }
        }

        /// <summary>The rows behind row handles 0..n-1 (a DataTable gives its DataView).</summary>
        public IList GetDataList()
        {
            var ds = dataSource;
            if (ds == null) return null;
            try
            {
                if (ds is DataTable dt && string.IsNullOrEmpty(dataMember)) return dt.DefaultView;
                var list = ListBindingHelper.GetList(ds, string.IsNullOrEmpty(dataMember) ? null : dataMember);
                if (list is IList l) return l;
                if (list is IEnumerable e) return e.Cast<object>().ToList();
            }
            catch (Exception) { }
            return null;
        }

        internal PropertyDescriptorCollection GetItemProperties() => ItemPropertiesOf(GetDataList());

        /// <summary>The fields of a list's items: from ITypedList, the item type, or the first item.</summary>
        public static PropertyDescriptorCollection ItemPropertiesOf(IList list)
        {
            var empty = new PropertyDescriptorCollection(new PropertyDescriptor[0]);
            if (list == null) return empty;
            try
            {
                if (list is ITypedList typed) return typed.GetItemProperties(null);
                var itemType = list.GetType().GetInterfaces().Concat(new[] { list.GetType() })
                    .Where(t => t.IsGenericType && t.GetGenericTypeDefinition() == typeof(IList<>)).Select(t => t.GetGenericArguments()[0]).FirstOrDefault();
                if (itemType == null || itemType == typeof(object))
                {
                    var indexer = list.GetType().GetProperty("Item", new[] { typeof(int) });
                    if (indexer != null && indexer.PropertyType != typeof(object)) itemType = indexer.PropertyType;
                }
                if ((itemType == null || itemType == typeof(object)) && list.Count > 0 && list[0] != null) return TypeDescriptor.GetProperties(list[0]);
                return itemType == null ? empty : TypeDescriptor.GetProperties(itemType);
            }
            catch (Exception) { return empty; }
        }

        protected override void OnDataBindingComplete(DataGridViewBindingCompleteEventArgs e)
        {
            base.OnDataBindingComplete(e);
            SyncGridColumns();
        }

        /// <summary>Column captions, visibility and order of the main view are applied to the shown columns.</summary>
        internal void SyncGridColumns()
        {
            if (!(mainView is ColumnView view) || syncingColumns) return;
            syncingColumns = true;
            try
            {
                ApplyViewOptions();
                // Columns the data source does not have (unbound ones) get a column of their own.
                foreach (var col in view.Columns)
                {
                    if (!col.Visible || FindShownColumn(col) != null) continue;
                    DataGridViewColumn added = col.ColumnEdit is RepositoryItemCheckEdit ? (DataGridViewColumn)new DataGridViewCheckBoxColumn() : new DataGridViewTextBoxColumn();
                    added.Name = "unbound:" + col.FieldName;
                    added.Tag = col;
                    added.ReadOnly = true;
                    added.SortMode = DataGridViewColumnSortMode.NotSortable;
                    try { base.Columns.Add(added); } catch (Exception) { }
                }
                foreach (DataGridViewColumn dgc in base.Columns)
                {
                    var col = ViewColumnOf(dgc);
                    try
                    {
                        if (col == null) { dgc.Visible = view.Columns.Count == 0; continue; }
                        dgc.Tag = col;
                        dgc.HeaderText = string.IsNullOrEmpty(col.Caption) ? col.FieldName : col.Caption;
                        dgc.Visible = col.Visible;
                        if (col.IsWidthSet && col.Width > 0 && dgc.Width != col.Width) dgc.Width = col.Width;
                        if (!ReadOnly && !string.IsNullOrEmpty(dgc.DataPropertyName)) dgc.ReadOnly = !col.OptionsColumn.AllowEdit || col.OptionsColumn.ReadOnly;
                    }
                    catch (Exception) { }
                }
                int index = 0;
                foreach (var col in view.VisibleColumns)
                {
                    var dgc = FindShownColumn(col);
                    if (dgc == null) continue;
                    try { dgc.DisplayIndex = Math.Min(index++, base.Columns.Count - 1); } catch (Exception) { }
                }
            }
            finally { syncingColumns = false; }
        }

        bool syncingColumns;

        internal DataGridViewColumn FindShownColumn(GridColumn col)
        {
            foreach (DataGridViewColumn dgc in base.Columns)
                if (ReferenceEquals(dgc.Tag, col) || (!string.IsNullOrEmpty(dgc.DataPropertyName) && dgc.DataPropertyName == col.FieldName) || dgc.Name == "unbound:" + col.FieldName) return dgc;
            return null;
        }

        internal GridColumn ViewColumnOf(DataGridViewColumn dgc)
        {
            if (!(mainView is ColumnView view) || dgc == null) return null;
            if (dgc.Tag is GridColumn tagged && view.Columns.Contains(tagged)) return tagged;
            if (!string.IsNullOrEmpty(dgc.DataPropertyName)) return view.Columns.ColumnByFieldName(dgc.DataPropertyName);
            return null;
        }

        /// <summary>Cells show the view's display text (column editor formats, custom display text, unbound values).</summary>
        protected override void OnCellFormatting(DataGridViewCellFormattingEventArgs e)
        {
            base.OnCellFormatting(e);
            if (e.RowIndex < 0 || e.ColumnIndex < 0 || !(mainView is ColumnView view)) return;
            try
            {
                var dgc = base.Columns[e.ColumnIndex];
                var col = ViewColumnOf(dgc);
                if (col == null) return;
                if (dgc is DataGridViewCheckBoxColumn)
                {
                    if (string.IsNullOrEmpty(dgc.DataPropertyName))
                    {
                        var v = view.GetRowCellValue(e.RowIndex, col);
                        bool value = v is bool b && b;
                        var cell = Rows[e.RowIndex].Cells[e.ColumnIndex];
                        if (!(cell.Value is bool current) || current != value)
                        {
                            fillingUnbound = true;
                            try { cell.Value = value; } finally { fillingUnbound = false; }
                        }
                        e.Value = value;
                        e.FormattingApplied = true;
                    }
                    return;
                }
                if (IsCurrentCellInEditMode && CurrentCell != null && CurrentCell.RowIndex == e.RowIndex && CurrentCell.ColumnIndex == e.ColumnIndex) return;
                if (!view.HasOwnDisplayText(col) && !string.IsNullOrEmpty(dgc.DataPropertyName)) return;
                e.Value = view.GetRowCellDisplayText(e.RowIndex, col);
                e.FormattingApplied = true;
            }
            catch (Exception) { }
        }

        /// <summary>The cell of an open check editor shows the editor's state (the value is posted when the editor closes).</summary>
        protected override void OnCellPainting(DataGridViewCellPaintingEventArgs e)
        {
            base.OnCellPainting(e);
            if (e.Handled || e.RowIndex < 0 || e.ColumnIndex < 0 || !(mainView is ColumnView view) || !(view.ActiveEditor is CheckEdit open)) return;
            if (e.RowIndex != view.FocusedRowHandle || !ReferenceEquals(ViewColumnOf(base.Columns[e.ColumnIndex]), view.FocusedColumn)) return;
            e.PaintBackground(e.ClipBounds, true);
            var b = e.CellBounds;
            ControlPaint.DrawCheckBox(e.Graphics, new Rectangle(b.X + (b.Width - 13) / 2, b.Y + (b.Height - 13) / 2, 13, 13), (open.Checked ? ButtonState.Checked : ButtonState.Normal) | ButtonState.Flat);
            e.Handled = true;
        }

        protected override void OnCellClick(DataGridViewCellEventArgs e)
        {
            base.OnCellClick(e);
            if (e.RowIndex < 0 || e.ColumnIndex < 0 || !(mainView is ColumnView view)) return;
            var col = ViewColumnOf(base.Columns[e.ColumnIndex]);
            if (col?.ColumnEdit == null) return;
            col.ColumnEdit.RaiseClick(col.ColumnEdit, EventArgs.Empty);
            InvalidateRowSafe(e.RowIndex);
        }

        internal void InvalidateRowSafe(int rowHandle)
        {
            try { if (rowHandle >= 0 && rowHandle < RowCount) InvalidateRow(rowHandle); } catch (Exception) { }
        }

        protected override void OnDataError(bool displayErrorDialogIfNoHandler, DataGridViewDataErrorEventArgs e)
        {
            e.ThrowException = false;
            base.OnDataError(false, e);
        }

        /// <summary>The main view's selection, editability and column width options, applied to the shown grid.</summary>
        void ApplyViewOptions()
        {
            if (!(mainView is GridView gv)) return;
            try
            {
                // Only options the code has set are pushed; the grid's own settings stay otherwise.
                if (gv.OptionsSelection.IsMultiSelectSet && MultiSelect != gv.OptionsSelection.MultiSelect) MultiSelect = gv.OptionsSelection.MultiSelect;
                if (gv.OptionsBehavior.IsEditableSet)
                {
                    bool readOnly = !gv.OptionsBehavior.Editable || gv.OptionsBehavior.ReadOnly;
                    if (ReadOnly != readOnly) ReadOnly = readOnly;
                }
                if (gv.OptionsView.IsColumnAutoWidthSet)
                {
                    var mode = gv.OptionsView.ColumnAutoWidth ? DataGridViewAutoSizeColumnsMode.Fill : DataGridViewAutoSizeColumnsMode.None;
                    if (AutoSizeColumnsMode != mode) AutoSizeColumnsMode = mode;
                }
            }
            catch (Exception) { }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            ApplyViewOptions();
            base.OnPaint(e);
        }

        protected override void OnCurrentCellChanged(EventArgs e)
        {
            base.OnCurrentCellChanged(e);
            if (mainView is ColumnView view && CurrentCell != null) view.SyncFocusFromControl(CurrentCell.RowIndex, ViewColumnOf(CurrentCell.OwningColumn));
        }

        protected override void OnSelectionChanged(EventArgs e)
        {
            base.OnSelectionChanged(e);
            if (mainView is ColumnView view) view.RaiseSelectionChanged();
        }

        /// <summary>Tab and Enter (the grid moves with them before KeyDown) reach ProcessGridKey first, in a cell's editor too.</summary>
        protected override bool ProcessDialogKey(Keys keyData)
        {
            var key = keyData & Keys.KeyCode;
            if (key == Keys.Tab || key == Keys.Enter)
            {
                var e = new KeyEventArgs(keyData);
                dialogKey = key;
                ProcessGridKey?.Invoke(this, e);
                if (e.Handled) return true;
            }
            return base.ProcessDialogKey(keyData);
        }
        Keys dialogKey;

        protected override void OnKeyDown(KeyEventArgs e)
        {
            // a key ProcessDialogKey already gave to ProcessGridKey is not given twice
            bool given = dialogKey == e.KeyCode;
            dialogKey = Keys.None;
            if (!given) ProcessGridKey?.Invoke(this, e);
            if (!e.Handled) mainView?.RaiseKeyDown(e);
            if (!e.Handled) base.OnKeyDown(e);
        }

        /// <summary>A press the view's MouseDown marks handled (DXMouseEventArgs) is not processed by the grid, up to its click.</summary>
        protected override void OnMouseDown(MouseEventArgs e)
        {
            var dx = DXMouseEventArgs.GetMouseArgs(e);
            mainView?.RaiseMouseDown(dx);
            pressHandled = dx.Handled;
            if (!pressHandled) base.OnMouseDown(e);
        }
        bool pressHandled;
        protected override void OnMouseUp(MouseEventArgs e) { mainView?.RaiseMouseUp(e); if (!pressHandled) base.OnMouseUp(e); }
        protected override void OnMouseClick(MouseEventArgs e) { if (!pressHandled) base.OnMouseClick(e); }
        protected override void OnClick(EventArgs e) { mainView?.RaiseClick(e); base.OnClick(e); }
        protected override void OnDoubleClick(EventArgs e) { mainView?.RaiseDoubleClick(e); base.OnDoubleClick(e); }

        protected override void OnCellBeginEdit(DataGridViewCellCancelEventArgs e)
        {
            base.OnCellBeginEdit(e);
            if (!e.Cancel && mainView is ColumnView view)
            {
                e.Cancel = !view.RaiseShowingEditor();
                if (!e.Cancel && e.ColumnIndex >= 0) view.NoteEdit(e.RowIndex, ViewColumnOf(base.Columns[e.ColumnIndex]));
            }
        }

        protected override void OnCellValidating(DataGridViewCellValidatingEventArgs e)
        {
            base.OnCellValidating(e);
            if (e.Cancel || !(mainView is ColumnView view) || !IsCurrentCellDirty) return;
            var args = view.RaiseValidatingEditor(e.FormattedValue);
            if (!args.Valid) { e.Cancel = true; try { Rows[e.RowIndex].ErrorText = args.ErrorText ?? ""; } catch (Exception) { } }
        }

        /// <summary>Leaving a row the view is editing ends its edit first (the cell's, then the row's ValidateRow): a refused row keeps the focus.</summary>
        protected override bool SetCurrentCellAddressCore(int columnIndex, int rowIndex, bool setAnchorCellAddress, bool validateCurrentCell, bool throughMouseClick)
        {
            int current = CurrentCellAddress.Y;
            if (rowIndex >= 0 && current >= 0 && current < RowCount && rowIndex != current && mainView is ColumnView view)
            {
                if (IsCurrentCellInEditMode && !EndEdit()) return false;
                if (!view.EndRowEdit(current))
                {
                    BeginInvoke((Action)(() => { try { ClearSelection(); Rows[current].Selected = true; } catch (Exception) { } }));
                    return false;
                }
            }
            return base.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick);
        }

        bool fillingUnbound, closingCell;

        /// <summary>Ends the edit of the current cell: the typed value is validated and posted to the row (CellValueChanged), and the cell editor closed.</summary>
        internal void CloseCellEditor()
        {
            if (closingCell || !IsCurrentCellInEditMode) return;
            closingCell = true;
            try { EndEdit(); } finally { closingCell = false; }
        }

        protected override void OnCellValueChanged(DataGridViewCellEventArgs e)
        {
            base.OnCellValueChanged(e);
            if (fillingUnbound) return;
            if (mainView is ColumnView view && e.RowIndex >= 0 && e.ColumnIndex >= 0)
            {
                var col = ViewColumnOf(base.Columns[e.ColumnIndex]);
                // an exception of the program's handler is an unhandled one of the application (the grid below would swallow it)
                try { if (col != null) view.RaiseCellValueChanged(e.RowIndex, col, view.GetRowCellValue(e.RowIndex, col)); }
                catch (Exception ex) { System.Windows.Forms.Application.OnThreadException(ex); }
            }
        }

        /// <summary>A column error marks the row's cell (the row with no column) with the grid's error sign.</summary>
        internal void ShowError(int rowHandle, GridColumn column, string errorText)
        {
            try
            {
                if (rowHandle < 0 || rowHandle >= RowCount) return;
                var shown = column == null ? null : FindShownColumn(column);
                if (shown != null) Rows[rowHandle].Cells[shown.Index].ErrorText = errorText ?? "";
                else if (column == null) Rows[rowHandle].ErrorText = errorText ?? "";
            }
            catch (Exception) { }
        }

        internal void SetControlFocus(int rowHandle, GridColumn column, bool scroll = true)
        {
            try
            {
                if (rowHandle < 0 || rowHandle >= RowCount || !scroll && !Rows[rowHandle].Displayed) return;
                DataGridViewColumn target = column == null ? null : FindShownColumn(column);
                if (target != null && !target.Visible) target = null;
                if (target == null)
                    foreach (DataGridViewColumn c in base.Columns)
                        if (c.Visible) { target = c; break; }
                if (target != null) CurrentCell = Rows[rowHandle].Cells[target.Index];
            }
            catch (Exception) { }
        }

        public void RefreshDataSource()
        {
            try { if (base.DataSource is CurrencyManager || BindingContext != null) ((CurrencyManager)BindingContext[base.DataSource, base.DataMember])?.Refresh(); } catch (Exception) { }
            mainView?.OnDataSourceChanged(false);
            Invalidate();
        }

        public void ForceInitialize() { var v = MainView; }
        /// <summary>
        /// BeginUpdate and EndUpdate only suspend and resume layout here, so the grid still
        /// repaints between them. DevExpress locks the grid's updates until the matching EndUpdate.
        /// </summary>
        public void BeginUpdate() { SuspendLayout(); }
        public void EndUpdate() { ResumeLayout(); }
        public void BeginInit() { }
        public void EndInit() { }
        /// <summary>
        /// Any name that contains Banded, AdvBandedGridView included, gives a BandedGridView here,
        /// and every other name gives a GridView. DevExpress creates the view registered under that
        /// exact name, such as an AdvBandedGridView or a CardView.
        /// </summary>
        public BaseView CreateView(string name) => name != null && name.IndexOf("Banded", StringComparison.OrdinalIgnoreCase) >= 0 ? new DevExpress.XtraGrid.Views.BandedGrid.BandedGridView() : (BaseView)new GridView();
        /// <summary>
        /// ShowPrintPreview, ShowRibbonPrintPreview and Print do nothing in this stub, unlike
        /// DevExpress, which previews or prints the grid through its printing library.
        /// </summary>
        public void ShowPrintPreview() { }
        public void ShowRibbonPrintPreview() { }
        public void Print() { }
        /// <summary>
        /// Every export here, XLS, XLSX, HTML and PDF included, writes plain text lines: a caption
        /// line, then each data row's display text, joined by a tab (or a comma for CSV).
        /// DevExpress writes a real file of each named format.
        /// </summary>
        public void ExportToXls(string filePath) => ExportText(filePath, "\t");
        public void ExportToXlsx(string filePath) => ExportText(filePath, "\t");
        public void ExportToCsv(string filePath) => ExportText(filePath, ",");
        public void ExportToText(string filePath) => ExportText(filePath, "\t");
        public void ExportToHtml(string filePath) => ExportText(filePath, "\t");
        public void ExportToPdf(string filePath) => ExportText(filePath, "\t");
        void ExportText(string filePath, string separator)
        {
            if (!(mainView is ColumnView view)) return;
            var cols = view.VisibleColumns.Cast<GridColumn>().ToList();
            var lines = new List<string> { string.Join(separator, cols.Select(c => c.GetCaption())) };
            for (int i = 0; i < view.DataRowCount; i++)
                lines.Add(string.Join(separator, cols.Select(c => view.GetRowCellDisplayText(i, c))));
            System.IO.File.WriteAllLines(filePath, lines);
        }
        /// <summary>
        /// IsPrintingAvailable is fixed to false in this stub; DevExpress gives true when its
        /// printing library is available to the application.
        /// </summary>
        public bool IsPrintingAvailable => false;
    }

    public partial class ControlNavigator
    {
        public bool Enabled { get; set; } = true;
        public NavigatorButtons Buttons { get; } = new NavigatorButtons();
        public string TextStringFormat { get; set; }
    }

    public partial class NavigatorButton
    {
        public bool Visible { get; set; } = true;
        public bool Enabled { get; set; } = true;
        public string Hint { get; set; }
    }

    public partial class NavigatorButtons
    {
        public NavigatorButton Append { get; } = new NavigatorButton();
        public NavigatorButton Remove { get; } = new NavigatorButton();
        public NavigatorButton Edit { get; } = new NavigatorButton();
        public NavigatorButton EndEdit { get; } = new NavigatorButton();
        public NavigatorButton CancelEdit { get; } = new NavigatorButton();
        public NavigatorButton First { get; } = new NavigatorButton();
        public NavigatorButton Last { get; } = new NavigatorButton();
        public NavigatorButton Next { get; } = new NavigatorButton();
        public NavigatorButton Prev { get; } = new NavigatorButton();
        public NavigatorButton NextPage { get; } = new NavigatorButton();
        public NavigatorButton PrevPage { get; } = new NavigatorButton();
    }

    public partial class ViewRepositoryCollection : List<BaseView>
    {
        readonly GridControl owner;
        public ViewRepositoryCollection(GridControl owner) { this.owner = owner; }
        public new void Add(BaseView view) { if (view == null || Contains(view)) return; base.Add(view); view.SetGridControl(owner); }
        public void AddRange(BaseView[] views) { foreach (var v in views) Add(v); }
    }

    public partial class GridLevelNode
    {
        public string RelationName { get; set; }
        public BaseView LevelTemplate { get; set; }
        public GridLevelNodeCollection Nodes { get; } = new GridLevelNodeCollection();
    }

    public partial class GridLevelNodeCollection : List<GridLevelNode>
    {
        public GridLevelNode Add(string relationName, BaseView template) { var n = new GridLevelNode { RelationName = relationName, LevelTemplate = template }; base.Add(n); return n; }
        public void AddRange(GridLevelNode[] nodes) => base.AddRange(nodes);
    }

    public partial class GridLevelTree : GridLevelNode { }

    public delegate void ViewOperationEventHandler(object sender, ViewOperationEventArgs e);
    public partial class ViewOperationEventArgs : EventArgs
    {
        public ViewOperationEventArgs(BaseView view) { View = view; }
        public BaseView View { get; }
    }

    public delegate void ViewFocusEventHandler(object sender, ViewFocusEventArgs e);
    public partial class ViewFocusEventArgs : EventArgs
    {
        public ViewFocusEventArgs(BaseView prev, BaseView view) { PreviousView = prev; View = view; }
        public BaseView PreviousView { get; }
        public BaseView View { get; }
    }

    /// <summary>A summary of a column or of a group.</summary>
    public partial class GridSummaryItem
    {
        public GridSummaryItem() { }
        public GridSummaryItem(SummaryItemType summaryType, string fieldName, string displayFormat) { SummaryType = summaryType; FieldName = fieldName; DisplayFormat = displayFormat; }
        public SummaryItemType SummaryType { get; set; } = SummaryItemType.None;
        public string FieldName { get; set; }
        public string DisplayFormat { get; set; }
        public object Tag { get; set; }
        public object SummaryValue { get; set; }
        public GridColumn ShowInColumn { get; set; }
        public string ShowInGroupColumnFooterName { get; set; }
        public string GetDisplayText(object value, bool isFooter)
        {
            if (string.IsNullOrEmpty(DisplayFormat)) return Convert.ToString(value, CultureInfo.CurrentCulture);
            try { return string.Format(CultureInfo.CurrentCulture, DisplayFormat, value); } catch (FormatException) { return Convert.ToString(value, CultureInfo.CurrentCulture); }
        }
        public void SetSummary(SummaryItemType summaryType, string displayFormat) { SummaryType = summaryType; DisplayFormat = displayFormat; }
    }

    public partial class GridGroupSummaryItem : GridSummaryItem
    {
        public GridGroupSummaryItem() { }
        public GridGroupSummaryItem(SummaryItemType summaryType, string fieldName, GridColumn showInColumn, string displayFormat) : base(summaryType, fieldName, displayFormat) { ShowInGroupColumnFooter = showInColumn; }
        public GridColumn ShowInGroupColumnFooter { get; set; }
    }

    public partial class GridGroupSummaryItemCollection : List<GridGroupSummaryItem>
    {
        public GridGroupSummaryItem Add(SummaryItemType summaryType, string fieldName, GridColumn showInColumn, string displayFormat)
        {
            var i = new GridGroupSummaryItem(summaryType, fieldName, showInColumn, displayFormat);
            base.Add(i);
            return i;
        }
        public GridGroupSummaryItem Add(SummaryItemType summaryType, string fieldName, GridColumn showInColumn) => Add(summaryType, fieldName, showInColumn, null);
        public void AddRange(GridGroupSummaryItem[] items) => base.AddRange(items);
    }

    public partial class GridFormatRule
    {
        public string Name { get; set; }
        public GridColumn Column { get; set; }
        public GridColumn ColumnApplyTo { get; set; }
        public bool ApplyToRow { get; set; }
        public object Rule { get; set; }
        public bool Enabled { get; set; } = true;
    }

    public partial class GridFormatRuleCollection : List<GridFormatRule> { }

    public partial class StyleFormatCondition
    {
        public StyleFormatCondition() { }
        public StyleFormatCondition(FormatConditionEnum condition, GridColumn column, object tag, object val1) { Condition = condition; Column = column; Tag = tag; Value1 = val1; }
        public StyleFormatCondition(FormatConditionEnum condition, GridColumn column, object tag, object val1, object val2, bool applyToRow) : this(condition, column, tag, val1) { Value2 = val2; ApplyToRow = applyToRow; }
        public FormatConditionEnum Condition { get; set; }
        public GridColumn Column { get; set; }
        public object Tag { get; set; }
        public object Value1 { get; set; }
        public object Value2 { get; set; }
        public bool ApplyToRow { get; set; }
        public string Expression { get; set; }
        public bool Enabled { get; set; } = true;
        public AppearanceObject Appearance { get; } = new AppearanceObject();
    }

    public enum FormatConditionEnum { None, Equal, NotEqual, Between, NotBetween, Less, Greater, GreaterOrEqual, LessOrEqual, Expression }

    public partial class StyleFormatConditionCollection : List<StyleFormatCondition>
    {
        public void AddRange(StyleFormatCondition[] items) => base.AddRange(items);
    }
}

namespace DevExpress.XtraGrid.Columns
{
    public enum AutoFilterCondition { Default, Like, Equals, Contains, BeginsWith, EndsWith, DoesNotContain, DoesNotEqual, Greater, GreaterOrEqual, Less, LessOrEqual }
    public enum FixedStyle { None, Left, Right }
    public enum ColumnGroupInterval { Default, Value, Date, DateMonth, DateYear, DateRange, Alphabetical, DisplayText }
    public enum ColumnFilterMode { Value, DisplayText }
    public enum FilterPopupMode { Default, List, CheckedList, Date, DateSmart, DateAlt, Excel }
    public enum ClearFilterMode { Default, Custom }

    public partial class OptionsColumn
    {
        public bool AllowEdit { get; set; } = true;
        public bool AllowFocus { get; set; } = true;
        public bool ReadOnly { get; set; }
        public bool TabStop { get; set; } = true;
        public bool AllowMove { get; set; } = true;
        public bool AllowSize { get; set; } = true;
        public DefaultBoolean AllowSort { get; set; }
        public DefaultBoolean AllowGroup { get; set; }
        public bool AllowShowHide { get; set; } = true;
        public bool ShowCaption { get; set; } = true;
        public bool ShowInCustomizationForm { get; set; } = true;
        public bool ShowInExpressionEditor { get; set; } = true;
        public bool FixedWidth { get; set; }
        public DefaultBoolean Printable { get; set; }
        public bool AllowIncrementalSearch { get; set; } = true;
        public DefaultBoolean AllowMerge { get; set; }
    }

    public partial class OptionsColumnFilter
    {
        public AutoFilterCondition AutoFilterCondition { get; set; }
        public bool AllowFilter { get; set; } = true;
        public bool AllowAutoFilter { get; set; } = true;
        public bool ImmediateUpdateAutoFilter { get; set; } = true;
        public FilterPopupMode FilterPopupMode { get; set; }
        public bool ShowEmptyDateFilter { get; set; } = true;
        public DefaultBoolean AllowFilterModeChanging { get; set; }
    }

    public partial class GridColumnSummaryItem : GridSummaryItem
    {
        public GridColumnSummaryItem() { }
        public GridColumnSummaryItem(SummaryItemType summaryType) { SummaryType = summaryType; }
        public GridColumnSummaryItem(SummaryItemType summaryType, string fieldName, string displayFormat) : base(summaryType, fieldName, displayFormat) { }
        public GridColumnSummaryItem(SummaryItemType summaryType, string fieldName, string displayFormat, object tag) : base(summaryType, fieldName, displayFormat) { Tag = tag; }
    }

    public partial class GridColumnSummaryItemCollection : List<GridColumnSummaryItem>
    {
        public GridColumnSummaryItem Add(SummaryItemType summaryType, string fieldName, string displayFormat)
        {
            var i = new GridColumnSummaryItem(summaryType, fieldName, displayFormat);
            base.Add(i);
            return i;
        }
        public GridColumnSummaryItem Add(SummaryItemType summaryType) => Add(summaryType, null, null);
        public void AddRange(GridColumnSummaryItem[] items) => base.AddRange(items);
    }

    /// <summary>A column of a grid view, bound to FieldName (or unbound, filled by the view's CustomUnboundColumnData).</summary>
    public partial class GridColumn : Component
    {
        GridColumnSummaryItem summaryItem;
        int visibleIndex = -1;
        bool visible;

        public GridColumn()
        {
            Summary = new GridColumnSummaryItemCollection();
        }

        public ColumnView View { get; internal set; }
        public string Name { get; set; } = "";
        public string FieldName { get; set; } = "";
        public string FieldNameSortGroup { get; set; }
        public string Caption { get; set; } = "";
        public string CustomizationCaption { get; set; }
        public string ToolTip { get; set; }
        public object Tag { get; set; }
        int width = 75;
        public int Width { get => width; set { width = value; IsWidthSet = true; View?.OnColumnsChanged(); } }
        internal bool IsWidthSet { get; private set; }
        public int MinWidth { get; set; } = 20;
        public int MaxWidth { get; set; }
        public int AbsoluteIndex => View == null ? -1 : View.Columns.IndexOf(this);
        public Type ColumnType { get; internal set; } = typeof(object);
        public RepositoryItem ColumnEdit { get; set; }
        /// <summary>
        /// Reading RealColumnEdit here stores a new RepositoryItemTextEdit into ColumnEdit when
        /// none was set, which changes the column from then on. DevExpress returns the view's
        /// default editor for the column's type and leaves ColumnEdit null.
        /// </summary>
        public RepositoryItem RealColumnEdit => ColumnEdit ?? (ColumnEdit = new RepositoryItemTextEdit());
        public OptionsColumn OptionsColumn { get; } = new OptionsColumn();
        public OptionsColumnFilter OptionsFilter { get; } = new OptionsColumnFilter();
        public AppearanceObject AppearanceCell { get; } = new AppearanceObject();
        public AppearanceObject AppearanceHeader { get; } = new AppearanceObject();
        public FormatInfo DisplayFormat { get; } = new FormatInfo();
        public UnboundColumnType UnboundType { get; set; }
        public string UnboundExpression { get; set; }
        public ColumnSortOrder SortOrder { get; set; }
        public int SortIndex { get; set; } = -1;
        public ColumnSortMode SortMode { get; set; }
        public int GroupIndex { get; set; } = -1;
        public ColumnGroupInterval GroupInterval { get; set; }
        public FixedStyle Fixed { get; set; }
        public ColumnFilterMode FilterMode { get; set; }
        public object FilterInfo { get; set; }
        public Image Image { get; set; }
        public int ImageIndex { get; set; } = -1;
        public StringAlignment ImageAlignment { get; set; }
        public int ColVIndex => VisibleIndex;
        public bool ReadOnly => OptionsColumn.ReadOnly || !OptionsColumn.AllowEdit;
        public GridColumnSummaryItemCollection Summary { get; }
        public bool IsUnbound => UnboundType != UnboundColumnType.Bound;

        public GridColumnSummaryItem SummaryItem
        {
            get
            {
                if (summaryItem == null)
                {
                    summaryItem = new GridColumnSummaryItem { FieldName = FieldName };
                    Summary.Add(summaryItem);
                }
                return summaryItem;
            }
        }

        public string SummaryText => SummaryItem.SummaryType == SummaryItemType.None ? "" : SummaryItem.GetDisplayText(View?.GetColumnSummaryValue(this), true);

        public bool Visible
        {
            get => visible;
            set
            {
                if (visible == value) return;
                visible = value;
                if (value && visibleIndex < 0) visibleIndex = View == null ? 0 : View.VisibleColumns.Count;
                if (!value) visibleIndex = -1;
                View?.OnColumnsChanged();
            }
        }

        public int VisibleIndex
        {
            get => visible ? visibleIndex : -1;
            set
            {
                visibleIndex = value;
                visible = value >= 0;
                View?.OnColumnsChanged();
            }
        }

        public string GetCaption() => string.IsNullOrEmpty(Caption) ? FieldName : Caption;
        public string GetTextCaption() => GetCaption();
        public int GetBestWidth()
        {
            int width = TextRenderer.MeasureText(GetCaption() ?? "", SystemFonts.DefaultFont).Width + 20;
            if (View != null)
            {
                // The best width here is measured from at most the first 200 rows, in the default
                // system font. In DevExpress, GridOptionsView.BestFitMaxRowCount sets that limit,
                // and its default of -1 measures every row.
                int rows = Math.Min(View.DataRowCount, 200);
                for (int i = 0; i < rows; i++)
                    width = Math.Max(width, TextRenderer.MeasureText(View.GetRowCellDisplayText(i, this) ?? "", SystemFonts.DefaultFont).Width + 10);
            }
            return width;
        }
        public void BestFit() => Width = GetBestWidth();
        public void ClearFilter() { FilterInfo = null; }
        public void Assign(GridColumn column)
        {
            if (column == null) return;
            FieldName = column.FieldName; Caption = column.Caption; Width = column.Width; Visible = column.Visible; ColumnEdit = column.ColumnEdit;
        }
        public override string ToString() => GetCaption();
    }

    public enum ColumnSortMode { Default, Value, DisplayText, Custom }

    public partial class GridColumnCollection : IList<GridColumn>, IList
    {
        readonly List<GridColumn> items = new List<GridColumn>();
        public GridColumnCollection(ColumnView view) { View = view; }

        public ColumnView View { get; }
        public int Count => items.Count;
        public bool IsReadOnly => false;
        public bool IsFixedSize => false;
        public object SyncRoot => items;
        public bool IsSynchronized => false;

        public GridColumn this[int index]
        {
            get => index >= 0 && index < items.Count ? items[index] : null;
            set => items[index] = value;
        }

        public GridColumn this[string fieldName] => ColumnByFieldName(fieldName) ?? ColumnByName(fieldName);

        object IList.this[int index] { get => this[index]; set => this[index] = (GridColumn)value; }

        public GridColumn ColumnByFieldName(string fieldName) => items.FirstOrDefault(c => string.Equals(c.FieldName, fieldName, StringComparison.Ordinal))
            ?? items.FirstOrDefault(c => string.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase));
        public GridColumn ColumnByName(string name) => items.FirstOrDefault(c => string.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase));

        public void Add(GridColumn column)
        {
            if (column == null || items.Contains(column)) return;
            column.View = View;
            items.Add(column);
            if (column.ColumnType == typeof(object) && View != null) column.ColumnType = View.GetFieldType(column);
            View?.OnColumnsChanged();
        }

        public GridColumn AddField(string fieldName)
        {
            var c = new GridColumn { FieldName = fieldName, Caption = fieldName, Name = "col" + fieldName };
            Add(c);
            return c;
        }

        public GridColumn AddVisible(string fieldName) { var c = AddField(fieldName); c.Visible = true; return c; }
        public GridColumn AddVisible(string fieldName, string caption) { var c = AddVisible(fieldName); c.Caption = caption; return c; }
        public void AddRange(GridColumn[] columns) { foreach (var c in columns) Add(c); }
        public void Insert(int index, GridColumn column) { column.View = View; items.Insert(index, column); View?.OnColumnsChanged(); }
        public bool Remove(GridColumn column) { var r = items.Remove(column); View?.OnColumnsChanged(); return r; }
        public void RemoveAt(int index) { items.RemoveAt(index); View?.OnColumnsChanged(); }
        public void Clear() { items.Clear(); View?.OnColumnsChanged(); }
        public bool Contains(GridColumn column) => items.Contains(column);
        public int IndexOf(GridColumn column) => items.IndexOf(column);
        public void CopyTo(GridColumn[] array, int arrayIndex) => items.CopyTo(array, arrayIndex);
        public IEnumerator<GridColumn> GetEnumerator() => items.ToList().GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
        int IList.Add(object value) { Add((GridColumn)value); return items.Count - 1; }
        bool IList.Contains(object value) => value is GridColumn c && Contains(c);
        int IList.IndexOf(object value) => value is GridColumn c ? IndexOf(c) : -1;
        void IList.Insert(int index, object value) => Insert(index, (GridColumn)value);
        void IList.Remove(object value) { if (value is GridColumn c) Remove(c); }
        void ICollection.CopyTo(Array array, int index) => ((ICollection)items).CopyTo(array, index);
    }

    public partial class GridColumnReadOnlyCollection : IEnumerable<GridColumn>, IEnumerable
    {
        readonly List<GridColumn> items;
        public GridColumnReadOnlyCollection(IEnumerable<GridColumn> columns) { items = columns.ToList(); }
        public int Count => items.Count;
        public GridColumn this[int index] => index >= 0 && index < items.Count ? items[index] : null;
        public GridColumn this[string fieldName] => items.FirstOrDefault(c => string.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase));
        public int IndexOf(GridColumn column) => column == null ? -1 : items.IndexOf(column);
        public bool Contains(GridColumn column) => items.Contains(column);
        public GridColumn ColumnByFieldName(string fieldName) => this[fieldName];
        public IEnumerator<GridColumn> GetEnumerator() => items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public partial class GridColumnSortInfo
    {
        public GridColumnSortInfo(GridColumn column, ColumnSortOrder sortOrder) { Column = column; SortOrder = sortOrder; }
        public GridColumn Column { get; }
        public ColumnSortOrder SortOrder { get; }
    }

    public partial class GridColumnSortInfoCollection : List<GridColumnSortInfo>
    {
        public void ClearAndAddRange(GridColumnSortInfo[] items) { Clear(); AddRange(items); }
        /// <summary>
        /// The groupCount argument is ignored here, so no column becomes grouped. DevExpress groups
        /// by the first groupCount entries of the array and sorts by the rest.
        /// </summary>
        public void ClearAndAddRange(GridColumnSortInfo[] items, int groupCount) { Clear(); AddRange(items); }
    }
}

namespace DevExpress.XtraGrid.Views.Base
{
    public enum ScrollVisibility { Never, Always, Auto }
    public enum EditorShowMode { Default, MouseDown, MouseUp, Click, MouseDownFocused }

    public delegate void CellValueChangedEventHandler(object sender, CellValueChangedEventArgs e);
    public partial class CellValueChangedEventArgs : EventArgs
    {
        public CellValueChangedEventArgs(int rowHandle, GridColumn column, object value) { RowHandle = rowHandle; Column = column; Value = value; }
        public int RowHandle { get; }
        public GridColumn Column { get; }
        public object Value { get; }
    }

    public delegate void ValidateRowEventHandler(object sender, ValidateRowEventArgs e);
    public partial class RowObjectEventArgs : EventArgs
    {
        public RowObjectEventArgs(int rowHandle, object row) { RowHandle = rowHandle; Row = row; }
        public int RowHandle { get; }
        public object Row { get; }
    }
    public partial class ValidateRowEventArgs : RowObjectEventArgs
    {
        public ValidateRowEventArgs(int rowHandle, object row) : base(rowHandle, row) { }
        public bool Valid { get; set; } = true;
        public string ErrorText { get; set; }
    }

    public delegate void RowAllowEventHandler(object sender, RowAllowEventArgs e);
    public partial class RowAllowEventArgs : EventArgs
    {
        public RowAllowEventArgs(int rowHandle, bool allow) { RowHandle = rowHandle; Allow = allow; }
        public int RowHandle { get; }
        public bool Allow { get; set; }
    }

    public delegate void InvalidRowExceptionEventHandler(object sender, InvalidRowExceptionEventArgs e);
    public partial class InvalidRowExceptionEventArgs : ExceptionEventArgs
    {
        public InvalidRowExceptionEventArgs(string errorText, Exception exception, int rowHandle, object row) : base(errorText, exception) { RowHandle = rowHandle; Row = row; }
        public int RowHandle { get; }
        public object Row { get; }
    }

    public delegate void FocusedColumnChangedEventHandler(object sender, FocusedColumnChangedEventArgs e);
    public partial class FocusedColumnChangedEventArgs : EventArgs
    {
        public FocusedColumnChangedEventArgs(GridColumn prevFocusedColumn, GridColumn focusedColumn) { PrevFocusedColumn = prevFocusedColumn; FocusedColumn = focusedColumn; }
        public GridColumn PrevFocusedColumn { get; }
        public GridColumn FocusedColumn { get; }
    }

    public delegate void FocusedRowChangedEventHandler(object sender, FocusedRowChangedEventArgs e);
    public partial class FocusedRowChangedEventArgs : EventArgs
    {
        public FocusedRowChangedEventArgs(int prevFocusedRowHandle, int focusedRowHandle) { PrevFocusedRowHandle = prevFocusedRowHandle; FocusedRowHandle = focusedRowHandle; }
        public int PrevFocusedRowHandle { get; }
        public int FocusedRowHandle { get; }
    }

    public delegate void FocusedRowObjectChangedEventHandler(object sender, FocusedRowObjectChangedEventArgs e);
    public partial class FocusedRowObjectChangedEventArgs : EventArgs
    {
        public FocusedRowObjectChangedEventArgs(int focusedRowHandle, object row) { FocusedRowHandle = focusedRowHandle; Row = row; }
        public int FocusedRowHandle { get; }
        public object Row { get; }
    }

    public delegate void CustomColumnDataEventHandler(object sender, CustomColumnDataEventArgs e);
    public partial class CustomColumnDataEventArgs : EventArgs
    {
        public CustomColumnDataEventArgs(GridColumn column, int listSourceRowIndex, object value, bool isGetData) { Column = column; ListSourceRowIndex = listSourceRowIndex; Value = value; IsGetData = isGetData; }
        public GridColumn Column { get; }
        public int ListSourceRowIndex { get; }
        public object Value { get; set; }
        public bool IsGetData { get; }
        public bool IsSetData => !IsGetData;
        public object Row { get; internal set; }
    }

    public delegate void CustomColumnDisplayTextEventHandler(object sender, CustomColumnDisplayTextEventArgs e);
    public partial class CustomColumnDisplayTextEventArgs : EventArgs
    {
        public CustomColumnDisplayTextEventArgs(GridColumn column, object value, string displayText, int listSourceRowIndex) { Column = column; Value = value; DisplayText = displayText; ListSourceRowIndex = listSourceRowIndex; }
        public GridColumn Column { get; }
        public object Value { get; }
        public string DisplayText { get; set; }
        public int ListSourceRowIndex { get; }
        public bool IsForGroupRow { get; set; }
    }

    public delegate void CustomRowCellEditEventHandler(object sender, CustomRowCellEditEventArgs e);
    public partial class CustomRowCellEditEventArgs : EventArgs
    {
        public CustomRowCellEditEventArgs(int rowHandle, GridColumn column, RepositoryItem item) { RowHandle = rowHandle; Column = column; RepositoryItem = item; }
        public int RowHandle { get; }
        public GridColumn Column { get; }
        public RepositoryItem RepositoryItem { get; set; }
    }

    public delegate void SelectionChangedEventHandler(object sender, DevExpress.Data.SelectionChangedEventArgs e);

    public delegate void ColumnEventHandler(object sender, ColumnEventArgs e);
    public partial class ColumnEventArgs : EventArgs
    {
        public ColumnEventArgs(GridColumn column) { Column = column; }
        public GridColumn Column { get; }
    }

    public delegate void RowCellAlignmentEventHandler(object sender, RowCellAlignmentEventArgs e);
    public partial class RowCellAlignmentEventArgs : EventArgs
    {
        public int RowHandle { get; set; }
        public GridColumn Column { get; set; }
        public HorzAlignment HorzAlignment { get; set; }
    }

    public delegate void CustomDrawEventHandler(object sender, CustomDrawEventArgs e);
    public partial class CustomDrawEventArgs : EventArgs
    {
        public CustomDrawEventArgs() { }
        public CustomDrawEventArgs(GraphicsCache cache, Rectangle bounds, AppearanceObject appearance) { Cache = cache; Bounds = bounds; Appearance = appearance ?? new AppearanceObject(); }
        public GraphicsCache Cache { get; set; }
        public Graphics Graphics => Cache?.Graphics;
        public Rectangle Bounds { get; set; }
        public AppearanceObject Appearance { get; set; } = new AppearanceObject();
        public bool Handled { get; set; }
        /// <summary>
        /// DefaultDraw does nothing in this stub, unlike DevExpress, where a custom-draw handler
        /// calls it to paint the element's standard look before or after its own drawing.
        /// </summary>
        public void DefaultDraw() { }
    }

    public delegate void RowCellCustomDrawEventHandler(object sender, RowCellCustomDrawEventArgs e);
    public partial class RowCellCustomDrawEventArgs : CustomDrawEventArgs
    {
        public int RowHandle { get; set; }
        public GridColumn Column { get; set; }
        public object CellValue { get; set; }
        public string DisplayText { get; set; }
    }

    public delegate void ShowingEditorEventHandler(object sender, CancelEventArgs e);

    /// <summary>Base of the grid views: owned by a GridControl.</summary>
    public partial class BaseView : Component, ISupportInitialize
    {
        public GridControl GridControl { get; private set; }
        internal void SetGridControl(GridControl grid) { GridControl = grid; }
        public string Name { get; set; } = "";
        public object Tag { get; set; }
        public string ViewCaption { get; set; }
        /// <summary>
        /// IsDetailView is always false and ParentView always null in this stub, which has no
        /// master-detail views. In DevExpress, a detail clone reports true and returns its master
        /// view.
        /// </summary>
        public bool IsDetailView => false;
        public BaseView ParentView => null;
        public BaseView SourceView { get; set; }
        public int SourceRowHandle { get; set; } = GridControl.InvalidRowHandle;
        public bool IsLoading { get; private set; }
        public bool IsDisposing { get; private set; }
        public bool IsFocusedView => GridControl != null && ReferenceEquals(GridControl.FocusedView, this);
        public DevExpress.LookAndFeel.UserLookAndFeel ElementsLookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel(null);
        public object DataSource => GridControl?.DataSource;
        public string DataMember => GridControl?.DataMember;
        public object PaintStyleName { get; set; }
        public virtual void BeginInit() { IsLoading = true; }
        public virtual void EndInit() { IsLoading = false; }
        /// <summary>
        /// The four update brackets are empty here. In DevExpress, BeginUpdate/EndUpdate hold back
        /// repainting, and BeginDataUpdate/EndDataUpdate hold back data-driven recalculation, until
        /// the matching End call.
        /// </summary>
        public virtual void BeginUpdate() { }
        public virtual void EndUpdate() { }
        public virtual void BeginDataUpdate() { }
        public virtual void EndDataUpdate() { }
        public virtual void LayoutChanged() { GridControl?.Invalidate(); }
        public virtual void RefreshData() { OnDataSourceChanged(false); GridControl?.Invalidate(); }
        public virtual void Invalidate() => GridControl?.Invalidate();
        public virtual void Focus() => GridControl?.Focus();
        public virtual object GetViewInfo() => null;
        public virtual void ShowPrintPreview() { }
        public virtual void Print() { }
        public virtual void ExportToXls(string filePath) => GridControl?.ExportToXls(filePath);
        public virtual void ExportToXlsx(string filePath) => GridControl?.ExportToXlsx(filePath);
        public virtual void ExportToCsv(string filePath) => GridControl?.ExportToCsv(filePath);
        public virtual void ExportToPdf(string filePath) => GridControl?.ExportToPdf(filePath);
        public virtual void ExportToHtml(string filePath) => GridControl?.ExportToHtml(filePath);
        public virtual void ExportToText(string filePath) => GridControl?.ExportToText(filePath);
        /// <summary>
        /// Saving and restoring a layout, to XML, a stream or the registry, does nothing in this
        /// stub. DevExpress writes or reads the view's columns, sorting, grouping and filter.
        /// </summary>
        public virtual void SaveLayoutToXml(string xmlFile) { }
        public virtual void RestoreLayoutFromXml(string xmlFile) { }
        public virtual void SaveLayoutToStream(System.IO.Stream stream) { }
        public virtual void RestoreLayoutFromStream(System.IO.Stream stream) { }
        public virtual void SaveLayoutToRegistry(string path) { }
        public virtual void RestoreLayoutFromRegistry(string path) { }
        internal virtual void OnDataSourceChanged() => OnDataSourceChanged(true);
        internal virtual void OnDataSourceChanged(bool resetColumns) { }
        public event EventHandler DataSourceChanged;
        public event EventHandler Layout;
        public event KeyEventHandler KeyDown;
        public event KeyEventHandler KeyUp;
        public event KeyPressEventHandler KeyPress;
        public event MouseEventHandler MouseDown;
        public event MouseEventHandler MouseUp;
        public event MouseEventHandler MouseMove;
        public event EventHandler Click;
        public event EventHandler DoubleClick;
        public event EventHandler GotFocus;
        public event EventHandler LostFocus;
        protected void RaiseDataSourceChanged() => DataSourceChanged?.Invoke(this, EventArgs.Empty);
        internal void RaiseKeyDown(KeyEventArgs e) => KeyDown?.Invoke(this, e);
        internal void RaiseMouseDown(MouseEventArgs e) => MouseDown?.Invoke(this, e);
        internal void RaiseMouseUp(MouseEventArgs e) => MouseUp?.Invoke(this, e);
        internal void RaiseClick(EventArgs e) => Click?.Invoke(this, e);
        internal void RaiseDoubleClick(EventArgs e) => DoubleClick?.Invoke(this, e);
    }

    /// <summary>A view of columns over the grid's data source; row handles are indexes into the data list.</summary>
    public partial class ColumnView : BaseView
    {
        int focusedRowHandle = GridControl.InvalidRowHandle;
        GridColumn focusedColumn;
        readonly SortedSet<int> selectedRows = new SortedSet<int>();
        readonly Dictionary<long, Dictionary<GridColumn, object>> unboundValues = new Dictionary<long, Dictionary<GridColumn, object>>();
        readonly Dictionary<GridColumn, KeyValuePair<string, ErrorType>> columnErrors = new Dictionary<GridColumn, KeyValuePair<string, ErrorType>>();
        object editingValue;
        bool syncing;

        public ColumnView()
        {
            Columns = new GridColumnCollection(this);
            SortInfo = new GridColumnSortInfoCollection();
            FormatConditions = new StyleFormatConditionCollection();
            FormatRules = new GridFormatRuleCollection();
        }

        public GridColumnCollection Columns { get; }
        public GridColumnSortInfoCollection SortInfo { get; }
        public StyleFormatConditionCollection FormatConditions { get; }
        public GridFormatRuleCollection FormatRules { get; }
        public ColumnViewOptionsFilter OptionsFilter { get; } = new ColumnViewOptionsFilter();
        public object ActiveFilterCriteria { get; set; }
        public string ActiveFilterString { get; set; } = "";
        public bool ActiveFilterEnabled { get; set; } = true;
        public object ActiveFilter { get; } = new object();
        public string FindFilterText { get; set; }
        public string FilterPanelText => ActiveFilterString;
        public BaseEdit ActiveEditor { get; private set; }
        public bool IsEditing => ActiveEditor != null;
        public object EditingValue
        {
            get => ActiveEditor != null ? ActiveEditor.EditValue : editingValue;
            set { editingValue = value; if (ActiveEditor != null) ActiveEditor.EditValue = value; }
        }
        public bool EditingValueModified { get; set; }

        public event CellValueChangedEventHandler CellValueChanged;
        public event CellValueChangedEventHandler CellValueChanging;
        public event ValidateRowEventHandler ValidateRow;
        public event RowAllowEventHandler BeforeLeaveRow;
        public event InvalidRowExceptionEventHandler InvalidRowException;
        public event InvalidValueExceptionEventHandler InvalidValueException;
        public event BaseContainerValidateEditorEventHandler ValidatingEditor;
        public event FocusedColumnChangedEventHandler FocusedColumnChanged;
        public event FocusedRowChangedEventHandler FocusedRowChanged;
        public event FocusedRowObjectChangedEventHandler FocusedRowObjectChanged;
        public event CustomColumnDataEventHandler CustomUnboundColumnData;
        public event CustomColumnDisplayTextEventHandler CustomColumnDisplayText;
        public event CancelEventHandler ShowingEditor;
        public event EventHandler ShownEditor;
        public event EventHandler HiddenEditor;
        public event SelectionChangedEventHandler SelectionChanged;
        public event InitNewRowEventHandler InitNewRow;
        public event EventHandler ColumnFilterChanged;
        public event EventHandler RowCountChanged;
        public event ColumnEventHandler ColumnChanged;
        public event EventHandler ColumnPositionChanged;
        public event RowObjectEventHandler RowUpdated;
        public event CustomRowCellEditEventHandler CustomRowCellEdit;
        public event CustomRowCellEditEventHandler CustomRowCellEditForEditing;
        public event EventHandler EndSorting;
        public event EventHandler StartSorting;

        // ---- data ----
        IList List => GridControl?.GetDataList();

        public int DataRowCount => List?.Count ?? 0;
        public int RowCount => DataRowCount;

        public bool IsValidRowHandle(int rowHandle) => rowHandle >= 0 && rowHandle < DataRowCount;
        public bool IsDataRow(int rowHandle) => IsValidRowHandle(rowHandle);
        public bool IsNewItemRow(int rowHandle) => rowHandle == GridControl.NewItemRowHandle;
        public bool IsFilterRow(int rowHandle) => rowHandle == GridControl.AutoFilterRowHandle;
        public bool IsGroupRow(int rowHandle) => rowHandle < 0 && rowHandle > GridControl.AutoFilterRowHandle && rowHandle != GridControl.InvalidRowHandle;
        public bool IsFirstRow => FocusedRowHandle == 0;
        public bool IsLastRow => FocusedRowHandle == DataRowCount - 1;
        /// <summary>
        /// A row handle here is simply the index into the data list, so these conversions return
        /// their argument unchanged when it is a valid handle. In DevExpress, handles follow the
        /// sorted, grouped and filtered order and can differ from list indexes.
        /// </summary>
        public int GetRowHandle(int listSourceIndex) => IsValidRowHandle(listSourceIndex) ? listSourceIndex : GridControl.InvalidRowHandle;
        public int GetDataSourceRowIndex(int rowHandle) => IsValidRowHandle(rowHandle) ? rowHandle : -1;
        public int GetVisibleIndex(int rowHandle) => IsValidRowHandle(rowHandle) ? rowHandle : -1;
        public int GetVisibleRowHandle(int visibleIndex) => GetRowHandle(visibleIndex);
        public int GetNextVisibleRow(int visibleIndex) => visibleIndex + 1 < DataRowCount ? visibleIndex + 1 : -1;
        public int GetPrevVisibleRow(int visibleIndex) => visibleIndex - 1;
        public int LocateByValue(string fieldName, object value)
        {
            for (int i = 0; i < DataRowCount; i++)
                if (RepositoryItemLookUpEditBase.KeysEqual(GetRowCellValue(i, fieldName), value)) return i;
            return GridControl.InvalidRowHandle;
        }
        public int LocateByValue(int startRowHandle, GridColumn column, object value)
        {
            for (int i = Math.Max(0, startRowHandle); i < DataRowCount; i++)
                if (RepositoryItemLookUpEditBase.KeysEqual(GetRowCellValue(i, column), value)) return i;
            return GridControl.InvalidRowHandle;
        }

        public object GetRow(int rowHandle)
        {
            var list = List;
            if (list == null || rowHandle < 0 || rowHandle >= list.Count) return null;
            var row = list[rowHandle];
            return row;
        }

        public DataRow GetDataRow(int rowHandle)
        {
            var row = GetRow(rowHandle);
            if (row is DataRowView drv) return drv.Row;
            return row as DataRow;
        }

        public object GetFocusedRow() => GetRow(FocusedRowHandle);
        public DataRow GetFocusedDataRow() => GetDataRow(FocusedRowHandle);
        public int GetFocusedDataSourceRowIndex() => GetDataSourceRowIndex(FocusedRowHandle);

        internal Type GetFieldType(GridColumn column)
        {
            if (column == null || string.IsNullOrEmpty(column.FieldName)) return typeof(object);
            if (column.IsUnbound) return UnboundTypeToType(column.UnboundType);
            var pd = GridControl?.GetItemProperties()?.Find(column.FieldName, true);
            return pd?.PropertyType ?? typeof(object);
        }

        static Type UnboundTypeToType(UnboundColumnType t)
        {
            switch (t)
            {
                case UnboundColumnType.Integer: return typeof(int);
                case UnboundColumnType.Decimal: return typeof(decimal);
                case UnboundColumnType.DateTime: return typeof(DateTime);
                case UnboundColumnType.String: return typeof(string);
                case UnboundColumnType.Boolean: return typeof(bool);
                default: return typeof(object);
            }
        }

        static object ReadField(object row, string fieldName)
        {
            if (row == null || string.IsNullOrEmpty(fieldName)) return null;
            if (row is DataRowView drv) return drv.Row.Table.Columns.Contains(fieldName) ? drv[fieldName] : null;
            if (row is DataRow dr) return dr.Table.Columns.Contains(fieldName) ? dr[fieldName] : null;
            object current = row;
            foreach (var part in fieldName.Split('.'))
            {
                if (current == null) return null;
                var pd = TypeDescriptor.GetProperties(current).Find(part, true);
                if (pd == null) return null;
                current = pd.GetValue(current);
            }
            return current;
        }

        static bool WriteField(object row, string fieldName, object value)
        {
            if (row == null || string.IsNullOrEmpty(fieldName)) return false;
            if (row is DataRowView drv)
            {
                if (!drv.Row.Table.Columns.Contains(fieldName)) return false;
                drv[fieldName] = value ?? DBNull.Value; return true;
            }
            if (row is DataRow dr)
            {
                if (!dr.Table.Columns.Contains(fieldName)) return false;
                dr[fieldName] = value ?? DBNull.Value; return true;
            }
            var parts = fieldName.Split('.');
            object target = row;
            for (int i = 0; i < parts.Length - 1 && target != null; i++)
                target = TypeDescriptor.GetProperties(target).Find(parts[i], true)?.GetValue(target);
            if (target == null) return false;
            var pd = TypeDescriptor.GetProperties(target).Find(parts[parts.Length - 1], true);
            if (pd == null || pd.IsReadOnly) return false;
            object converted = value;
            try
            {
                var t = Nullable.GetUnderlyingType(pd.PropertyType) ?? pd.PropertyType;
                if (value != null && !(value is DBNull) && !t.IsInstanceOfType(value) && value is IConvertible) converted = Convert.ChangeType(value, t, CultureInfo.CurrentCulture);
                if (value is DBNull) converted = null;
            }
            catch (Exception) { }
            pd.SetValue(target, converted);
            return true;
        }

        object RowKey(int rowHandle) => GetRow(rowHandle);

        public object GetRowCellValue(int rowHandle, string fieldName)
        {
            var col = Columns.ColumnByFieldName(fieldName);
            if (col != null) return GetRowCellValue(rowHandle, col);
            return ReadField(GetRow(rowHandle), fieldName);
        }

        public object GetRowCellValue(int rowHandle, GridColumn column)
        {
            if (column == null) return null;
            var row = GetRow(rowHandle);
            if (row == null) return null;
            // The value of an unbound column comes only from a value stored by SetRowCellValue and
            // from the CustomUnboundColumnData handler; UnboundExpression is not evaluated here.
            // DevExpress computes a column's UnboundExpression itself.
            if (column.IsUnbound)
            {
                var args = new CustomColumnDataEventArgs(column, rowHandle, null, true) { Row = row };
                if (unboundValues.TryGetValue(rowHandle, out var perRow) && perRow.TryGetValue(column, out var stored)) args.Value = stored;
                CustomUnboundColumnData?.Invoke(this, args);
                return args.Value;
            }
            return ReadField(row, column.FieldName);
        }

        public string GetRowCellDisplayText(int rowHandle, GridColumn column)
        {
            if (column == null) return "";
            var value = GetRowCellValue(rowHandle, column);
            string text;
            if (column.ColumnEdit != null) text = column.ColumnEdit.GetDisplayText(value);
            else if (!string.IsNullOrEmpty(column.DisplayFormat?.FormatString) && value is IFormattable f)
            {
                try { text = column.DisplayFormat.FormatString.Contains("{") ? string.Format(column.DisplayFormat.FormatString, value) : f.ToString(column.DisplayFormat.FormatString, CultureInfo.CurrentCulture); }
                catch (FormatException) { text = Convert.ToString(value, CultureInfo.CurrentCulture); }
            }
            else text = value == null || value is DBNull ? "" : Convert.ToString(value, CultureInfo.CurrentCulture);
            if (CustomColumnDisplayText != null)
            {
                var args = new CustomColumnDisplayTextEventArgs(column, value, text, rowHandle);
                CustomColumnDisplayText(this, args);
                text = args.DisplayText;
            }
            return text;
        }

        /// <summary>Whether a column's text comes from the view (a display format, a value-to-text editor or a handler) rather than the value itself.</summary>
        internal bool HasOwnDisplayText(GridColumn column)
        {
            if (column == null) return false;
            if (column.IsUnbound || CustomColumnDisplayText != null) return true;
            if (!string.IsNullOrEmpty(column.DisplayFormat?.FormatString)) return true;
            var item = column.ColumnEdit;
            if (item == null) return false;
            if (item.HasCustomDisplayText || !string.IsNullOrEmpty(item.DisplayFormat?.FormatString)) return true;
            if (item is RepositoryItemTextEdit t && t.Mask.UseMaskAsDisplayFormat && !string.IsNullOrEmpty(t.Mask.EditMask)) return true;
            if (item is RepositoryItemLookUpEditBase lk && lk.DataSource != null) return true;
            return item is RepositoryItemImageComboBox || item is RepositoryItemCheckedComboBoxEdit || item is RepositoryItemRadioGroup;
        }

        public string GetRowCellDisplayText(int rowHandle, string fieldName) => GetRowCellDisplayText(rowHandle, Columns.ColumnByFieldName(fieldName) ?? new GridColumn { FieldName = fieldName, View = this });

        public object GetFocusedRowCellValue(string fieldName) => GetRowCellValue(FocusedRowHandle, fieldName);
        public object GetFocusedRowCellValue(GridColumn column) => GetRowCellValue(FocusedRowHandle, column);
        public string GetFocusedRowCellDisplayText(string fieldName) => GetRowCellDisplayText(FocusedRowHandle, fieldName);
        public string GetFocusedRowCellDisplayText(GridColumn column) => GetRowCellDisplayText(FocusedRowHandle, column);
        public object GetFocusedValue() => GetRowCellValue(FocusedRowHandle, FocusedColumn);
        public string GetFocusedDisplayText() => GetRowCellDisplayText(FocusedRowHandle, FocusedColumn);
        public object GetListSourceRowCellValue(int listSourceRowIndex, string fieldName) => GetRowCellValue(listSourceRowIndex, fieldName);
        public object GetListSourceRowCellValue(int listSourceRowIndex, GridColumn column) => GetRowCellValue(listSourceRowIndex, column);

        public void SetRowCellValue(int rowHandle, string fieldName, object value)
        {
            var col = Columns.ColumnByFieldName(fieldName);
            if (col != null) { SetRowCellValue(rowHandle, col, value); return; }
            if (WriteField(GetRow(rowHandle), fieldName, value))
                RaiseCellValueChanged(rowHandle, new GridColumn { FieldName = fieldName, View = this }, value);
        }

        public void SetRowCellValue(int rowHandle, GridColumn column, object value)
        {
            if (column == null) return;
            var row = GetRow(rowHandle);
            if (row == null) return;
            CellValueChanging?.Invoke(this, new CellValueChangedEventArgs(rowHandle, column, value));
            if (column.IsUnbound)
            {
                if (!unboundValues.TryGetValue(rowHandle, out var perRow)) unboundValues[rowHandle] = perRow = new Dictionary<GridColumn, object>();
                perRow[column] = value;
                CustomUnboundColumnData?.Invoke(this, new CustomColumnDataEventArgs(column, rowHandle, value, false) { Row = row });
            }
            else
            {
                NoteEdit(rowHandle, column);
                if (!WriteField(row, column.FieldName, value)) return;
            }
            RaiseCellValueChanged(rowHandle, column, value);
            GridControl?.InvalidateRowSafe(rowHandle);
        }

        // ---- the row being edited: its values before the edit, until the row is validated or its edit cancelled ----
        int editedRow = GridControl.InvalidRowHandle, originalsRow = GridControl.InvalidRowHandle;
        readonly Dictionary<GridColumn, object> originalValues = new Dictionary<GridColumn, object>();
        readonly List<KeyValuePair<PropertyDescriptor, object>> rowSnapshot = new List<KeyValuePair<PropertyDescriptor, object>>();

        /// <summary>Before a cell of the row is edited: the row keeps the cell's value, and its other values, before the edit (a changed cell makes the row edited).</summary>
        internal void NoteEdit(int rowHandle, GridColumn column)
        {
            if (column == null || column.IsUnbound) return;
            if (originalsRow != rowHandle)
            {
                originalValues.Clear(); rowSnapshot.Clear(); originalsRow = rowHandle;
                var row = GetRow(rowHandle);
                if (row != null && !(row is DataRowView))
                    foreach (PropertyDescriptor pd in TypeDescriptor.GetProperties(row))
                        if (!pd.IsReadOnly) try { rowSnapshot.Add(new KeyValuePair<PropertyDescriptor, object>(pd, pd.GetValue(row))); } catch (Exception) { }
            }
            if (!originalValues.ContainsKey(column)) originalValues[column] = GetRowCellValue(rowHandle, column);
        }

        /// <summary>
        /// Ends the edit of a row: ValidateRow, and when it refuses the row, InvalidRowException, whose
        /// default shows the error and asks whether to correct it (Yes keeps the row, No cancels its edit).
        /// False keeps the row from being left and its changes from being posted.
        /// </summary>
        internal bool EndRowEdit(int rowHandle)
        {
            if (editedRow != rowHandle || !IsValidRowHandle(rowHandle)) return true;
            var args = new ValidateRowEventArgs(rowHandle, GetRow(rowHandle));
            ValidateRow?.Invoke(this, args);
            if (!args.Valid)
            {
                var ex = new InvalidRowExceptionEventArgs(args.ErrorText, new Exception(args.ErrorText), rowHandle, args.Row);
                if (string.IsNullOrEmpty(ex.ErrorText)) ex.ErrorText = "Invalid row value";
                InvalidRowException?.Invoke(this, ex);
                switch (ex.ExceptionMode)
                {
                    case ExceptionMode.ThrowException: throw ex.Exception;
                    case ExceptionMode.NoAction: return false;
                    case ExceptionMode.DisplayError:
                        var answer = MessageBox.Show(GridControl?.FindForm(), ex.ErrorText + "\r\n\r\nDo you want to correct the value?", string.IsNullOrEmpty(ex.WindowCaption) ? "Error" : ex.WindowCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Error);
                        if (answer != DialogResult.No) return false;
                        CancelRowEdit();
                        return true;
                }
            }
            editedRow = originalsRow = GridControl.InvalidRowHandle;
            originalValues.Clear(); rowSnapshot.Clear();
            if (args.Valid) RowUpdated?.Invoke(this, new RowObjectEventArgs(args.RowHandle, args.Row));
            return true;
        }

        /// <summary>New data: no row is being edited.</summary>
        internal void ForgetRowEdit() { editedRow = originalsRow = GridControl.InvalidRowHandle; originalValues.Clear(); rowSnapshot.Clear(); }

        /// <summary>The edited row gets its values before the edit back; its errors are cleared.</summary>
        void CancelRowEdit()
        {
            var row = editedRow;
            var obj = GetRow(row);
            if (originalsRow == row)
            {
                foreach (var original in originalValues) WriteField(obj, original.Key.FieldName, original.Value);
                // what the edited cells' setters changed besides them goes back too
                foreach (var before in rowSnapshot)
                    try { if (!Equals(before.Key.GetValue(obj), before.Value)) before.Key.SetValue(obj, before.Value); } catch (Exception) { }
            }
            editedRow = originalsRow = GridControl.InvalidRowHandle;
            originalValues.Clear(); rowSnapshot.Clear();
            ClearColumnErrors();
            GridControl?.InvalidateRowSafe(row);
        }

        public void SetFocusedRowCellValue(string fieldName, object value) => SetRowCellValue(FocusedRowHandle, fieldName, value);
        public void SetFocusedRowCellValue(GridColumn column, object value) => SetRowCellValue(FocusedRowHandle, column, value);
        public void SetFocusedValue(object value) { if (FocusedColumn != null) SetRowCellValue(FocusedRowHandle, FocusedColumn, value); }

        internal void RaiseCellValueChanged(int rowHandle, GridColumn column, object value)
        {
            if (!column.IsUnbound) editedRow = rowHandle;
            CellValueChanged?.Invoke(this, new CellValueChangedEventArgs(rowHandle, column, value));
        }
        internal void RaiseSelectionChanged() => SelectionChanged?.Invoke(this, new DevExpress.Data.SelectionChangedEventArgs(CollectionChangeAction.Refresh, GridControl.InvalidRowHandle));

        // ---- columns ----
        internal void OnColumnsChanged() { GridControl?.SyncGridColumns(); }

        public GridColumnReadOnlyCollection VisibleColumns => new GridColumnReadOnlyCollection(Columns.Where(c => c.Visible).OrderBy(c => c.VisibleIndex < 0 ? int.MaxValue : c.VisibleIndex).ThenBy(c => Columns.IndexOf(c)));
        public GridColumn GetVisibleColumn(int visibleIndex) => VisibleColumns[visibleIndex];
        public GridColumn GetNearestCanFocusedColumn(GridColumn column) => column ?? VisibleColumns[0];

        /// <summary>Creates a column for every field of the data source's items.</summary>
        public virtual void PopulateColumns()
        {
            Columns.Clear();
            var props = GridControl?.GetItemProperties();
            if (props == null) return;
            int i = 0;
            foreach (PropertyDescriptor pd in props)
            {
                if (!pd.IsBrowsable) continue;
                if (typeof(IList).IsAssignableFrom(pd.PropertyType) && pd.PropertyType != typeof(string) && pd.PropertyType != typeof(byte[])) continue;
                var col = new GridColumn { FieldName = pd.Name, Caption = pd.DisplayName, Name = "col" + pd.Name, ColumnType = pd.PropertyType, ColumnEdit = DefaultEditFor(pd.PropertyType) };
                Columns.Add(col);
                col.VisibleIndex = i++;
            }
        }
        /// <summary>The in-place editor a populated column gets for its field type.</summary>
        static RepositoryItem DefaultEditFor(Type type)
        {
            var t = Nullable.GetUnderlyingType(type) ?? type;
            if (t == typeof(bool)) return new RepositoryItemCheckEdit();
            if (t == typeof(DateTime)) return new RepositoryItemDateEdit();
            if (t == typeof(decimal) || t == typeof(double) || t == typeof(float) || t == typeof(int) || t == typeof(long) || t == typeof(short)) return new RepositoryItemSpinEdit();
            return new RepositoryItemTextEdit();
        }

        /// <summary>
        /// Both overloads ignore their argument and build the columns from the grid's current data
        /// source. DevExpress populates the columns from the data source or type that is passed in.
        /// </summary>
        public void PopulateColumns(object dataSource) => PopulateColumns();
        public void PopulateColumns(Type type) => PopulateColumns();

        internal override void OnDataSourceChanged(bool resetColumns)
        {
            unboundValues.Clear();
            ForgetRowEdit();
            // Columns are populated whenever the view has none, without consulting
            // OptionsBehavior.AutoPopulateColumns. DevExpress skips automatic population when that
            // option is false.
            if (Columns.Count == 0) PopulateColumns();
            else foreach (var c in Columns) if (c.ColumnType == typeof(object)) c.ColumnType = GetFieldType(c);
            selectedRows.RemoveWhere(h => !IsValidRowHandle(h));
            if (DataRowCount == 0) focusedRowHandle = GridControl.InvalidRowHandle;
            else if (!IsValidRowHandle(focusedRowHandle)) focusedRowHandle = 0;
            RaiseDataSourceChanged();
            RowCountChanged?.Invoke(this, EventArgs.Empty);
            GridControl?.SyncGridColumns();
        }

        // ---- focus ----
        public int FocusedRowHandle
        {
            get
            {
                if (focusedRowHandle == GridControl.InvalidRowHandle && DataRowCount > 0) focusedRowHandle = 0;
                if (focusedRowHandle >= 0 && !IsValidRowHandle(focusedRowHandle)) focusedRowHandle = DataRowCount > 0 ? DataRowCount - 1 : GridControl.InvalidRowHandle;
                return focusedRowHandle;
            }
            set
            {
                int prev = focusedRowHandle;
                if (prev == value) return;
                if (prev >= 0 && BeforeLeaveRow != null)
                {
                    var allow = new RowAllowEventArgs(prev, true);
                    BeforeLeaveRow(this, allow);
                    if (!allow.Allow) return;
                }
                CloseEditor();
                if (prev >= 0 && !EndRowEdit(prev)) return;
                focusedRowHandle = value;
                if (!syncing) { syncing = true; try { GridControl?.SetControlFocus(value, focusedColumn); } finally { syncing = false; } }
                FocusedRowChanged?.Invoke(this, new FocusedRowChangedEventArgs(prev, value));
                FocusedRowObjectChanged?.Invoke(this, new FocusedRowObjectChangedEventArgs(value, GetRow(value)));
            }
        }

        public GridColumn FocusedColumn
        {
            get => focusedColumn ?? VisibleColumns[0];
            set
            {
                var prev = focusedColumn;
                if (ReferenceEquals(prev, value)) return;
                CloseEditor();
                focusedColumn = value;
                // the focused row is not scrolled back into view for a column
                if (!syncing) { syncing = true; try { GridControl?.SetControlFocus(FocusedRowHandle, value, false); } finally { syncing = false; } }
                FocusedColumnChanged?.Invoke(this, new FocusedColumnChangedEventArgs(prev, value));
            }
        }

        internal void SyncFocusFromControl(int rowIndex, GridColumn col)
        {
            if (syncing) return;
            syncing = true;
            try
            {
                if (col != null) FocusedColumn = col;
                FocusedRowHandle = rowIndex;
            }
            finally { syncing = false; }
            // a FocusedColumnChanged handler that sent the focus back takes the grid's current cell with it
            if (col != null && !ReferenceEquals(focusedColumn, col) && GridControl != null && GridControl.IsHandleCreated)
                GridControl.BeginInvoke((Action)(() => GridControl?.SetControlFocus(FocusedRowHandle, focusedColumn)));
        }

        public void MoveFirst() => FocusedRowHandle = DataRowCount > 0 ? 0 : GridControl.InvalidRowHandle;
        public void MoveLast() => FocusedRowHandle = DataRowCount > 0 ? DataRowCount - 1 : GridControl.InvalidRowHandle;
        public void MoveNext() { if (FocusedRowHandle + 1 < DataRowCount) FocusedRowHandle = FocusedRowHandle + 1; }
        public void MovePrev() { if (FocusedRowHandle > 0) FocusedRowHandle = FocusedRowHandle - 1; }
        public void MoveBy(int delta) { int t = Math.Max(0, Math.Min(DataRowCount - 1, FocusedRowHandle + delta)); FocusedRowHandle = t; }
        /// <summary>
        /// A page here is a fixed 20 rows. For example, from row 5 of 12, MoveNextPage clamps to
        /// row 11. DevExpress moves by the number of rows actually shown in the view.
        /// </summary>
        public void MoveNextPage() => MoveBy(20);
        public void MovePrevPage() => MoveBy(-20);
        public void MoveTo(int rowHandle) => FocusedRowHandle = rowHandle;

        // ---- selection ----
        public virtual bool IsMultiSelect => false;

        public int[] GetSelectedRows()
        {
            var result = new SortedSet<int>(selectedRows.Where(IsValidRowHandle));
            var grid = GridControl;
            if (grid != null)
                try { foreach (DataGridViewRow r in grid.SelectedRows) if (IsValidRowHandle(r.Index)) result.Add(r.Index); } catch (Exception) { }
            if (result.Count == 0 && IsValidRowHandle(FocusedRowHandle)) result.Add(FocusedRowHandle);
            return result.ToArray();
        }

        public int SelectedRowsCount => GetSelectedRows().Length;
        public void SelectRow(int rowHandle) { if (IsValidRowHandle(rowHandle)) { selectedRows.Add(rowHandle); RaiseSelectionChanged(); } }
        public void UnselectRow(int rowHandle) { selectedRows.Remove(rowHandle); RaiseSelectionChanged(); }
        public void SelectRange(int startRowHandle, int endRowHandle) { for (int i = Math.Min(startRowHandle, endRowHandle); i <= Math.Max(startRowHandle, endRowHandle); i++) if (IsValidRowHandle(i)) selectedRows.Add(i); RaiseSelectionChanged(); }
        public void SelectAll() { for (int i = 0; i < DataRowCount; i++) selectedRows.Add(i); RaiseSelectionChanged(); }
        public void ClearSelection() { selectedRows.Clear(); try { GridControl?.ClearSelection(); } catch (Exception) { } RaiseSelectionChanged(); }
        public bool IsRowSelected(int rowHandle) => GetSelectedRows().Contains(rowHandle);
        public void InvertRowSelection(int rowHandle) { if (selectedRows.Contains(rowHandle)) UnselectRow(rowHandle); else SelectRow(rowHandle); }
        /// <summary>
        /// BeginSelection and EndSelection are empty here, so SelectRow, SelectRange and the others
        /// raise SelectionChanged on every call. In DevExpress, the bracket defers that event until
        /// EndSelection.
        /// </summary>
        public void BeginSelection() { }
        public void EndSelection() { }

        internal bool RaiseShowingEditor()
        {
            var c = new CancelEventArgs();
            ShowingEditor?.Invoke(this, c);
            return !c.Cancel;
        }

        internal BaseContainerValidateEditorEventArgs RaiseValidatingEditor(object value)
        {
            var args = new BaseContainerValidateEditorEventArgs(value);
            ValidatingEditor?.Invoke(this, args);
            return args;
        }

        // ---- editing ----
        public virtual void ShowEditor()
        {
            CloseEditor();
            if (!RaiseShowingEditor() || FocusedColumn == null || !IsValidRowHandle(FocusedRowHandle)) return;
            var item = FocusedColumn.ColumnEdit ?? new RepositoryItemTextEdit();
            // The editor created here is not placed on the grid, so nothing appears in the cell.
            // Only EditValue and EditingValue carry its state. DevExpress shows the in-place
            // editor over the focused cell.
            var editor = item.CreateEditor();
            editor.EditValue = GetRowCellValue(FocusedRowHandle, FocusedColumn);
            editor.IsModified = false;
            int row = FocusedRowHandle;
            editor.EditValueChanged += (s, e) => { EditingValueModified = true; GridControl?.InvalidateRowSafe(row); };
            ActiveEditor = editor;
            EditingValueModified = false;
            ShownEditor?.Invoke(this, EventArgs.Empty);
        }

        public virtual void ShowEditorByMouse() => ShowEditor();
        public virtual void ShowEditorByKey(KeyEventArgs e) => ShowEditor();

        /// <summary>Posts the value being edited in the focused cell, whichever editor holds it (the view's or the grid's own cell editor), then hides the editor.</summary>
        public virtual void CloseEditor()
        {
            if (ActiveEditor == null) { GridControl?.CloseCellEditor(); return; }
            if (EditingValueModified || ActiveEditor.IsModified) PostEditor();
            HideEditor();
        }

        bool posting;
        /// <summary>Writes the in-place editor's value to the cell; the value counts as posted before CellValueChanged is raised (a handler's CloseEditor / PostEditor posts nothing again).</summary>
        public virtual bool PostEditor()
        {
            if (ActiveEditor == null || posting) return true;
            var value = ActiveEditor.EditValue;
            var args = new BaseContainerValidateEditorEventArgs(value);
            ValidatingEditor?.Invoke(this, args);
            if (!args.Valid) return false;
            EditingValueModified = false;
            ActiveEditor.IsModified = false;
            posting = true;
            try { SetRowCellValue(FocusedRowHandle, FocusedColumn, args.Value); }
            finally { posting = false; }
            return true;
        }

        public virtual void HideEditor()
        {
            if (ActiveEditor == null) return;
            var e = ActiveEditor;
            ActiveEditor = null;
            e.Dispose();
            HiddenEditor?.Invoke(this, EventArgs.Empty);
        }

        public virtual void CancelUpdateCurrentRow() { HideEditor(); if (editedRow == FocusedRowHandle) CancelRowEdit(); }

        /// <summary>Posts the editor and ends the focused row's edit (see EndRowEdit); an unedited row is left as it is.</summary>
        public virtual bool UpdateCurrentRow()
        {
            CloseEditor();
            return EndRowEdit(FocusedRowHandle);
        }

        public virtual bool ValidateEditor() => PostEditor();

        public void AddNewRow()
        {
            var list = List;
            if (list == null) return;
            try
            {
                object row;
                if (list is IBindingList bl && bl.AllowNew) row = bl.AddNew();
                else if (list is DataView dv) row = dv.AddNew();
                else
                {
                    var itemType = ListBindingHelper.GetListItemType(list);
                    row = itemType == null || itemType == typeof(object) ? null : Activator.CreateInstance(itemType);
                    if (row == null) return;
                    list.Add(row);
                }
                int handle = list.IndexOf(row);
                if (handle < 0) handle = list.Count - 1;
                FocusedRowHandle = handle;
                InitNewRow?.Invoke(this, new InitNewRowEventArgs(handle));
            }
            catch (Exception) { }
        }

        public void DeleteRow(int rowHandle)
        {
            var list = List;
            if (list == null || !IsValidRowHandle(rowHandle)) return;
            try { list.RemoveAt(rowHandle); } catch (Exception) { }
            RowCountChanged?.Invoke(this, EventArgs.Empty);
        }

        public void DeleteSelectedRows() { foreach (var h in GetSelectedRows().OrderByDescending(h => h)) DeleteRow(h); selectedRows.Clear(); }

        // ---- errors ----
        public void SetColumnError(GridColumn column, string errorText) => SetColumnError(column, errorText, ErrorType.Default);
        public void SetColumnError(GridColumn column, string errorText, ErrorType errorType)
        {
            var key = column ?? NullColumn;
            if (string.IsNullOrEmpty(errorText)) columnErrors.Remove(key);
            else columnErrors[key] = new KeyValuePair<string, ErrorType>(errorText, errorType);
            GridControl?.ShowError(FocusedRowHandle, column, errorText);
        }
        static readonly GridColumn NullColumn = new GridColumn();
        public string GetColumnError(GridColumn column) => columnErrors.TryGetValue(column ?? NullColumn, out var v) ? v.Key : "";
        public ErrorType GetColumnErrorType(GridColumn column) => columnErrors.TryGetValue(column ?? NullColumn, out var v) ? v.Value : ErrorType.None;
        public bool HasColumnErrors => columnErrors.Count > 0;
        public void ClearColumnErrors() { foreach (var c in columnErrors.Keys.ToList()) SetColumnError(c == NullColumn ? null : c, null); }

        // ---- filter / sort ----
        public void ClearColumnsFilter() { ActiveFilterCriteria = null; ActiveFilterString = ""; foreach (var c in Columns) c.FilterInfo = null; ColumnFilterChanged?.Invoke(this, EventArgs.Empty); }
        public void ClearSorting() { SortInfo.Clear(); foreach (var c in Columns) c.SortOrder = ColumnSortOrder.None; }
        public void ClearFindFilter() => FindFilterText = "";
        /// <summary>
        /// ApplyFindFilter only records the text in FindFilterText here; DevExpress filters the
        /// rows to those matching it.
        /// </summary>
        public void ApplyFindFilter(string text) => FindFilterText = text;
        public virtual void ShowFindPanel() { }
        public virtual void HideFindPanel() { }
        /// <summary>
        /// ShowFilterEditor does nothing in this stub, unlike DevExpress, which opens the filter
        /// editor dialog for the view.
        /// </summary>
        public void ShowFilterEditor(GridColumn column) { }

        public object GetColumnSummaryValue(GridColumn column)
        {
            if (column == null) return null;
            var type = column.SummaryItem.SummaryType;
            var values = Enumerable.Range(0, DataRowCount).Select(i => GetRowCellValue(i, column)).Where(v => v != null && !(v is DBNull)).ToList();
            switch (type)
            {
                case SummaryItemType.Count: return values.Count;
                case SummaryItemType.Sum: return values.Sum(v => SafeDecimal(v));
                case SummaryItemType.Average: return values.Count == 0 ? 0m : values.Average(v => SafeDecimal(v));
                // Min and Max convert each value to decimal, so a value that does not convert
                // counts as 0. For example, a DateTime column's Min is 0m. DevExpress compares the
                // values themselves and returns the earliest date. The Custom summary type returns
                // null here, where DevExpress raises CustomSummaryCalculate.
                case SummaryItemType.Min: return values.Count == 0 ? null : values.Min(v => SafeDecimal(v));
                case SummaryItemType.Max: return values.Count == 0 ? null : (object)values.Max(v => SafeDecimal(v));
                default: return null;
            }
        }

        static decimal SafeDecimal(object v) { try { return Convert.ToDecimal(v, CultureInfo.CurrentCulture); } catch (Exception) { return 0m; } }

        public void RefreshRow(int rowHandle) => GridControl?.InvalidateRowSafe(rowHandle);
        public void RefreshRowCell(int rowHandle, GridColumn column) => GridControl?.InvalidateRowSafe(rowHandle);
        public void InvalidateRow(int rowHandle) => GridControl?.InvalidateRowSafe(rowHandle);
        public void InvalidateRowCell(int rowHandle, GridColumn column) => GridControl?.InvalidateRowSafe(rowHandle);
        /// <summary>
        /// SynchronizeClones, ShowCustomization and HideCustomization are empty in this stub.
        /// DevExpress copies settings to the view's detail clones and shows or hides the column
        /// customization form.
        /// </summary>
        public void SynchronizeClones() { }
        public void ShowCustomization() { }
        public void HideCustomization() { }
    }

    public delegate void RowObjectEventHandler(object sender, RowObjectEventArgs e);

    public delegate void InitNewRowEventHandler(object sender, InitNewRowEventArgs e);
    public partial class InitNewRowEventArgs : EventArgs
    {
        public InitNewRowEventArgs(int rowHandle) { RowHandle = rowHandle; }
        public int RowHandle { get; }
    }

    public partial class ColumnViewOptionsBehavior
    {
        bool editable = true, readOnly;
        public bool Editable { get => editable; set { editable = value; IsEditableSet = true; } }
        public bool ReadOnly { get => readOnly; set { readOnly = value; IsEditableSet = true; } }
        internal bool IsEditableSet { get; private set; }
        public bool AllowIncrementalSearch { get; set; }
        public EditorShowMode EditorShowMode { get; set; }
        public bool AutoPopulateColumns { get; set; } = true;
        public bool AutoSelectAllInEditor { get; set; } = true;
        public bool ImmediateUpdateRowPosition { get; set; } = true;
        public bool FocusLeaveOnTab { get; set; }
        public DefaultBoolean AllowAddRows { get; set; }
        public DefaultBoolean AllowDeleteRows { get; set; }
    }

    public partial class ColumnViewOptionsFilter
    {
        public bool AllowFilterEditor { get; set; } = true;
        public bool AllowMRUFilterList { get; set; } = true;
        public bool AllowColumnMRUFilterList { get; set; } = true;
        public int MaxCheckedListItemCount { get; set; }
        public DefaultBoolean ShowAllTableValuesInFilterPopup { get; set; }
        public DefaultBoolean ShowAllTableValuesInCheckedFilterPopup { get; set; }
        public DefaultBoolean AllowFilterIncrementalSearch { get; set; }
        public bool FilterEditorUseMenuForOperandsAndOperators { get; set; }
    }
}

namespace DevExpress.XtraGrid.Views.Grid
{
    public enum GridMenuType { User, Summary, Column, Group, Row, AutoFilter }
    public enum NewItemRowPosition { None, Top, Bottom }
    public enum ShowFilterPanelMode { Default, ShowAlways, Never }
    public enum DrawFocusRectStyle { None, CellFocus, RowFocus, RowFullFocus }
    public enum GroupFooterShowMode { Hidden, VisibleIfExpanded, VisibleAlways }
    public enum GridMultiSelectMode { RowSelect, CellSelect, CheckBoxRowSelect }
    public enum GridEditingMode { Default, Inplace, EditForm, EditFormInplace, EditFormInplaceHideCurrentRow }

    public partial class GridOptionsView
    {
        public DefaultBoolean ShowHorizontalLines { get; set; }
        public DefaultBoolean ShowVerticalLines { get; set; }
        public WaitAnimationOptions WaitAnimationOptions { get; set; }
        public bool EnableAppearanceEvenRow { get; set; }
        public bool EnableAppearanceOddRow { get; set; }
        bool columnAutoWidth = true;
        public bool ColumnAutoWidth { get => columnAutoWidth; set { columnAutoWidth = value; IsColumnAutoWidthSet = true; } }
        internal bool IsColumnAutoWidthSet { get; private set; }
        public bool ShowGroupPanel { get; set; } = true;
        public bool ShowFooter { get; set; }
        public bool ShowAutoFilterRow { get; set; }
        public bool ShowIndicator { get; set; } = true;
        public bool ShowColumnHeaders { get; set; } = true;
        public bool ShowGroupedColumns { get; set; }
        public bool ShowDetailButtons { get; set; } = true;
        public bool ShowChildrenInGroupPanel { get; set; }
        public bool ShowPreview { get; set; }
        public bool ShowViewCaption { get; set; }
        public ShowButtonModeEnum ShowButtonMode { get; set; }
        public bool RowAutoHeight { get; set; }
        public bool AllowCellMerge { get; set; }
        public bool AllowHtmlDrawHeaders { get; set; }
        public bool AllowHtmlDrawGroups { get; set; } = true;
        public NewItemRowPosition NewItemRowPosition { get; set; }
        public ShowFilterPanelMode ShowFilterPanelMode { get; set; }
        public GroupFooterShowMode GroupFooterShowMode { get; set; }
        public DefaultBoolean ShowErrorPanel { get; set; }
        public DefaultBoolean ColumnHeaderAutoHeight { get; set; }
        public int BestFitMaxRowCount { get; set; } = -1;
        public GridGroupDrawMode GroupDrawMode { get; set; }
    }

    public enum GridGroupDrawMode { Default, Standard, Office, Office2003 }

    public partial class GridOptionsBehavior : DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior
    {
        public bool AutoExpandAllGroups { get; set; }
        public DefaultBoolean AllowFixedGroups { get; set; }
        public bool AllowPartialRedrawOnScrolling { get; set; } = true;
        public bool SmartVertScrollBar { get; set; } = true;
        public bool KeepFocusedRowOnUpdate { get; set; } = true;
        public bool CopyToClipboardWithColumnHeaders { get; set; } = true;
        public DefaultBoolean AllowPixelScrolling { get; set; }
        public bool KeepGroupExpandedOnSorting { get; set; } = true;
        public bool AllowValidationErrors { get; set; }
        public GridEditingMode EditingMode { get; set; }
        public bool SummariesIgnoreNullValues { get; set; }
        public bool AutoUpdateTotalSummary { get; set; } = true;
    }

    public partial class GridOptionsNavigation
    {
        public bool AutoFocusNewRow { get; set; }
        public bool AutoMoveRowFocus { get; set; } = true;
        public bool EnterMoveNextColumn { get; set; }
        public bool UseTabKey { get; set; } = true;
        public bool UseOfficePageNavigation { get; set; } = true;
    }

    public partial class GridOptionsSelection
    {
        bool multiSelect;
        public bool MultiSelect { get => multiSelect; set { multiSelect = value; IsMultiSelectSet = true; } }
        internal bool IsMultiSelectSet { get; private set; }
        public GridMultiSelectMode MultiSelectMode { get; set; }
        public bool EnableAppearanceFocusedCell { get; set; } = true;
        public bool EnableAppearanceFocusedRow { get; set; } = true;
        public bool EnableAppearanceHideSelection { get; set; } = true;
        public bool InvertSelection { get; set; }
        public bool UseIndicatorForSelection { get; set; } = true;
        public DefaultBoolean ShowCheckBoxSelectorInColumnHeader { get; set; }
        public int CheckBoxSelectorColumnWidth { get; set; }
        public bool ResetSelectionClickOutsideCheckboxSelector { get; set; }
    }

    public partial class GridOptionsFind
    {
        public FindMode FindMode { get; set; }
        public bool AlwaysVisible { get; set; }
        public bool AllowFindPanel { get; set; } = true;
        public bool ShowCloseButton { get; set; } = true;
        public bool ShowClearButton { get; set; } = true;
        public bool ShowFindButton { get; set; } = true;
        public bool ClearFindOnClose { get; set; } = true;
        public bool HighlightFindResults { get; set; } = true;
        public string FindNullPrompt { get; set; }
        public int FindDelay { get; set; } = 1000;
        public string FindFilterColumns { get; set; } = "*";
        public DefaultBoolean SearchInPreview { get; set; }
        public DefaultBoolean ShowSearchNavButtons { get; set; }
    }

    public partial class GridOptionsHint
    {
        public bool ShowFooterHints { get; set; }
        public bool ShowCellHints { get; set; } = true;
        public bool ShowColumnHeaderHints { get; set; } = true;
    }

    public partial class GridOptionsMenu
    {
        public bool EnableColumnMenu { get; set; } = true;
        public bool EnableFooterMenu { get; set; } = true;
        public bool EnableGroupPanelMenu { get; set; } = true;
        public bool ShowAutoFilterRowItem { get; set; } = true;
        public bool ShowGroupSortSummaryItems { get; set; } = true;
        public DefaultBoolean ShowAddNewSummaryItem { get; set; }
        public bool ShowDateTimeGroupIntervalItems { get; set; } = true;
        public bool ShowSplitItem { get; set; } = true;
        public bool ShowConditionalFormattingItem { get; set; }
    }

    public partial class GridOptionsCustomization
    {
        public bool AllowFilter { get; set; } = true;
        public bool AllowSort { get; set; } = true;
        public bool AllowGroup { get; set; } = true;
        public bool AllowColumnMoving { get; set; } = true;
        public bool AllowColumnResizing { get; set; } = true;
        public bool AllowRowSizing { get; set; }
        public bool AllowQuickHideColumns { get; set; } = true;
        public bool AllowChangeColumnParent { get; set; }
        public bool AllowBandMoving { get; set; } = true;
        public bool AllowBandResizing { get; set; } = true;
        public bool ShowBandsInCustomizationForm { get; set; } = true;
    }

    public partial class GridOptionsDetail
    {
        public bool EnableMasterViewMode { get; set; } = true;
        public bool ShowDetailTabs { get; set; } = true;
        public bool AllowExpandEmptyDetails { get; set; }
        public bool SmartDetailExpand { get; set; } = true;
    }

    public partial class GridOptionsPrint
    {
        public bool AutoWidth { get; set; } = true;
        public bool PrintHeader { get; set; } = true;
        public bool PrintFooter { get; set; } = true;
        public bool PrintGroupFooter { get; set; } = true;
        public bool PrintDetails { get; set; }
        public bool ExpandAllDetails { get; set; }
        public bool UsePrintStyles { get; set; } = true;
        public bool EnableAppearanceEvenRow { get; set; }
    }

    public partial class GridViewAppearances
    {
        public AppearanceObject FocusedCell { get; } = new AppearanceObject();
        public AppearanceObject FocusedRow { get; } = new AppearanceObject();
        public AppearanceObject SelectedRow { get; } = new AppearanceObject();
        public AppearanceObject HideSelectionRow { get; } = new AppearanceObject();
        public AppearanceObject Row { get; } = new AppearanceObject();
        public AppearanceObject EvenRow { get; } = new AppearanceObject();
        public AppearanceObject OddRow { get; } = new AppearanceObject();
        public AppearanceObject HeaderPanel { get; } = new AppearanceObject();
        public AppearanceObject FooterPanel { get; } = new AppearanceObject();
        public AppearanceObject GroupPanel { get; } = new AppearanceObject();
        public AppearanceObject GroupRow { get; } = new AppearanceObject();
        public AppearanceObject GroupFooter { get; } = new AppearanceObject();
        public AppearanceObject Empty { get; } = new AppearanceObject();
        public AppearanceObject Preview { get; } = new AppearanceObject();
        public AppearanceObject ViewCaption { get; } = new AppearanceObject();
        public AppearanceObject TopNewRow { get; } = new AppearanceObject();
        public AppearanceObject FilterPanel { get; } = new AppearanceObject();
        public AppearanceObject VertLine { get; } = new AppearanceObject();
        public AppearanceObject HorzLine { get; } = new AppearanceObject();
        public AppearanceObject BandPanel { get; } = new AppearanceObject();
        public AppearanceObject RowSeparator { get; } = new AppearanceObject();
        public AppearanceObject DetailTip { get; } = new AppearanceObject();
    }

    public delegate void GridMenuItemClickEventHandler(object sender, GridMenuItemClickEventArgs e);
    public partial class GridMenuItemClickEventArgs : EventArgs
    {
        public GridMenuItemClickEventArgs() { }
        public GridMenuItemClickEventArgs(GridColumn column, GridMenuType menuType, SummaryItemType summaryType, string summaryFormat, object dxMenuItem) { Column = column; MenuType = menuType; SummaryType = summaryType; SummaryFormat = summaryFormat; DXMenuItem = dxMenuItem as DevExpress.Utils.Menu.DXMenuItem; }
        public GridColumn Column { get; set; }
        public GridMenuType MenuType { get; set; }
        public SummaryItemType SummaryType { get; set; }
        public string SummaryFormat { get; set; }
        public DevExpress.Utils.Menu.DXMenuItem DXMenuItem { get; set; }
        public bool Handled { get; set; }
    }

    public delegate void PopupMenuShowingEventHandler(object sender, PopupMenuShowingEventArgs e);
    public partial class PopupMenuShowingEventArgs : EventArgs
    {
        public PopupMenuShowingEventArgs() { }
        public PopupMenuShowingEventArgs(GridMenuType menuType, DevExpress.XtraGrid.Menu.GridViewMenu menu, GridHitInfo hitInfo) { MenuType = menuType; Menu = menu; HitInfo = hitInfo; }
        public GridMenuType MenuType { get; set; }
        public DevExpress.XtraGrid.Menu.GridViewMenu Menu { get; set; }
        public GridHitInfo HitInfo { get; set; }
        public Point Point { get; set; }
        public bool Allow { get; set; } = true;
    }

    public delegate void ColumnHeaderCustomDrawEventHandler(object sender, ColumnHeaderCustomDrawEventArgs e);
    public partial class ColumnHeaderCustomDrawEventArgs : DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs
    {
        public ColumnHeaderCustomDrawEventArgs() { }
        public ColumnHeaderCustomDrawEventArgs(GraphicsCache cache, GridColumn column, AppearanceObject appearance) : base(cache, Rectangle.Empty, appearance) { Column = column; }
        public GridColumn Column { get; set; }
        public ObjectPainter Painter { get; set; } = new ObjectPainter();
        public ObjectInfoArgs Info { get; set; } = new ObjectInfoArgs();
    }

    public delegate void FooterCellCustomDrawEventHandler(object sender, FooterCellCustomDrawEventArgs e);
    public partial class FooterCellCustomDrawEventArgs : DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs
    {
        public FooterCellCustomDrawEventArgs() { }
        public FooterCellCustomDrawEventArgs(GraphicsCache cache, int rowHandle, GridColumn column, AppearanceObject appearance) : base(cache, Rectangle.Empty, appearance) { RowHandle = rowHandle; Column = column; }
        public int RowHandle { get; set; }
        public GridColumn Column { get; set; }
        public ObjectPainter Painter { get; set; } = new ObjectPainter();
        public FooterCellInfoArgs Info { get; set; } = new FooterCellInfoArgs();
    }

    public delegate void RowCellStyleEventHandler(object sender, RowCellStyleEventArgs e);
    public partial class RowCellStyleEventArgs : EventArgs
    {
        public RowCellStyleEventArgs(int rowHandle, GridColumn column, AppearanceObject appearance) { RowHandle = rowHandle; Column = column; Appearance = appearance; }
        public int RowHandle { get; }
        public GridColumn Column { get; }
        public AppearanceObject Appearance { get; }
        public object CellValue { get; set; }
    }

    public delegate void RowStyleEventHandler(object sender, RowStyleEventArgs e);
    public partial class RowStyleEventArgs : EventArgs
    {
        public RowStyleEventArgs(int rowHandle, AppearanceObject appearance) { RowHandle = rowHandle; Appearance = appearance; }
        public int RowHandle { get; }
        public AppearanceObject Appearance { get; }
        public bool HighPriority { get; set; }
    }

    public delegate void RowClickEventHandler(object sender, RowClickEventArgs e);
    public partial class RowClickEventArgs : MouseEventArgs
    {
        public RowClickEventArgs(MouseEventArgs e, int rowHandle) : base(e.Button, e.Clicks, e.X, e.Y, e.Delta) { RowHandle = rowHandle; }
        public int RowHandle { get; }
        public bool Handled { get; set; }
    }

    public delegate void RowCellClickEventHandler(object sender, RowCellClickEventArgs e);
    public partial class RowCellClickEventArgs : MouseEventArgs
    {
        public RowCellClickEventArgs(MouseEventArgs e, int rowHandle, GridColumn column, object cellValue) : base(e.Button, e.Clicks, e.X, e.Y, e.Delta) { RowHandle = rowHandle; Column = column; CellValue = cellValue; }
        public int RowHandle { get; }
        public GridColumn Column { get; }
        public object CellValue { get; }
        public bool Handled { get; set; }
    }

    public delegate void RowIndicatorCustomDrawEventHandler(object sender, RowIndicatorCustomDrawEventArgs e);
    public partial class RowIndicatorCustomDrawEventArgs : DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs
    {
        public int RowHandle { get; set; }
        public IndicatorObjectInfoArgs Info { get; set; } = new IndicatorObjectInfoArgs();
    }

    public partial class IndicatorObjectInfoArgs : ObjectInfoArgs
    {
        public string DisplayText { get; set; }
        public bool IsRowIndicator { get; set; }
        public int ImageIndex { get; set; }
    }

    public delegate void FooterCustomDrawEventHandler(object sender, FooterCustomDrawEventArgs e);
    public partial class FooterCustomDrawEventArgs : DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs
    {
        public ObjectPainter Painter { get; set; } = new ObjectPainter();
    }

    public delegate void CustomSummaryEventHandler(object sender, DevExpress.Data.CustomSummaryEventArgs e);

    public delegate void MasterRowGetChildListEventHandler(object sender, MasterRowGetChildListEventArgs e);
    public partial class MasterRowGetChildListEventArgs : EventArgs
    {
        public int RowHandle { get; set; }
        public int RelationIndex { get; set; }
        public IList ChildList { get; set; }
    }

    /// <summary>The table view of the grid.</summary>
    public partial class GridView : DevExpress.XtraGrid.Views.Base.ColumnView
    {
        public GridView() { }
        public GridView(GridControl grid) { grid?.ViewCollection.Add(this); }

        public GridOptionsView OptionsView { get; } = new GridOptionsView();
        public GridOptionsBehavior OptionsBehavior { get; } = new GridOptionsBehavior();
        public GridOptionsNavigation OptionsNavigation { get; } = new GridOptionsNavigation();
        public GridOptionsSelection OptionsSelection { get; } = new GridOptionsSelection();
        public GridOptionsFind OptionsFind { get; } = new GridOptionsFind();
        public GridOptionsHint OptionsHint { get; } = new GridOptionsHint();
        public GridOptionsMenu OptionsMenu { get; } = new GridOptionsMenu();
        public GridOptionsCustomization OptionsCustomization { get; } = new GridOptionsCustomization();
        public GridOptionsDetail OptionsDetail { get; } = new GridOptionsDetail();
        public GridOptionsPrint OptionsPrint { get; } = new GridOptionsPrint();
        public GridViewAppearances Appearance { get; } = new GridViewAppearances();
        public GridViewAppearances AppearancePrint { get; } = new GridViewAppearances();
        public GridGroupSummaryItemCollection GroupSummary { get; } = new GridGroupSummaryItemCollection();
        public ShowButtonModeEnum ShowButtonMode { get => OptionsView.ShowButtonMode; set => OptionsView.ShowButtonMode = value; }
        public string GroupFormat { get; set; } = "{0}: [#image]{1} {2}";
        public ScrollVisibility HorzScrollVisibility { get; set; }
        public ScrollVisibility VertScrollVisibility { get; set; }
        public int LeftCoord { get; set; }
        public int TopRowIndex { get; set; }
        public int RowHeight { get; set; } = -1;
        public int ColumnPanelRowHeight { get; set; } = -1;
        public int FooterPanelHeight { get; set; } = -1;
        public int GroupRowHeight { get; set; } = -1;
        public int IndicatorWidth { get; set; } = -1;
        public int FixedLineWidth { get; set; } = 2;
        public int HorzScrollStep { get; set; }
        public int GroupCount => Columns.Count(c => c.GroupIndex >= 0);
        public string NewItemRowText { get; set; }
        public string GroupPanelText { get; set; }
        public string PreviewFieldName { get; set; }
        public DrawFocusRectStyle FocusRectStyle { get; set; }
        public bool IsFindPanelVisible { get; private set; }
        public GridColumnReadOnlyCollection GroupedColumns => new GridColumnReadOnlyCollection(Columns.Where(c => c.GroupIndex >= 0).OrderBy(c => c.GroupIndex));
        public GridColumnReadOnlyCollection SortedColumns => new GridColumnReadOnlyCollection(Columns.Where(c => c.SortOrder != ColumnSortOrder.None));
        public override bool IsMultiSelect => OptionsSelection.MultiSelect;

        public event GridMenuItemClickEventHandler GridMenuItemClick;
        public event PopupMenuShowingEventHandler PopupMenuShowing;
        public event ColumnHeaderCustomDrawEventHandler CustomDrawColumnHeader;
        public event FooterCellCustomDrawEventHandler CustomDrawFooterCell;
        public event FooterCustomDrawEventHandler CustomDrawFooter;
        public event RowCellCustomDrawEventHandler CustomDrawCell;
        public event RowCellCustomDrawEventHandler CustomDrawGroupRow;
        public event RowIndicatorCustomDrawEventHandler CustomDrawRowIndicator;
        public event RowCellStyleEventHandler RowCellStyle;
        public event RowStyleEventHandler RowStyle;
        public event RowClickEventHandler RowClick;
        public event RowCellClickEventHandler RowCellClick;
        public event CustomSummaryEventHandler CustomSummaryCalculate;
        public event MasterRowGetChildListEventHandler MasterRowGetChildList;
        public event EventHandler TopRowChanged;

        public GridHitInfo CalcHitInfo(Point pt)
        {
            // Only data cells and column headers are recognised here, and View is left null.
            // DevExpress sets View and identifies every area, such as the row indicator, group
            // panel, footer and scroll bars.
            var hi = new GridHitInfo { HitPoint = pt };
            var grid = GridControl;
            if (grid == null) return hi;
            try
            {
                var dgv = grid.HitTest(pt.X, pt.Y);
                if (dgv.Type == DataGridViewHitTestType.Cell)
                {
                    hi.RowHandle = dgv.RowIndex;
                    hi.Column = grid.ViewColumnOf(grid.Columns[dgv.ColumnIndex]);
                    hi.HitTest = GridHitTest.RowCell;
                }
                else if (dgv.Type == DataGridViewHitTestType.ColumnHeader)
                {
                    hi.Column = grid.ViewColumnOf(grid.Columns[dgv.ColumnIndex]);
                    hi.HitTest = GridHitTest.Column;
                }
            }
            catch (Exception) { }
            return hi;
        }

        public GridHitInfo CalcHitInfo(int x, int y) => CalcHitInfo(new Point(x, y));

        public override object GetViewInfo() => new GridViewInfo(this);

        public void BestFitColumns() { foreach (var c in VisibleColumns) c.BestFit(); GridControl?.SyncGridColumns(); }
        public void BestFitColumns(bool fast) => BestFitColumns();
        public override void ShowFindPanel() { IsFindPanelVisible = true; }
        public override void HideFindPanel() { IsFindPanelVisible = false; }
        /// <summary>
        /// Grouping and master-detail calls do nothing here, or give fixed answers (no child rows,
        /// no parent, collapsed, level 0), because this stub never groups rows. DevExpress expands
        /// and collapses real group and master rows.
        /// </summary>
        public void ExpandAllGroups() { }
        public void CollapseAllGroups() { }
        public void ExpandGroupRow(int rowHandle) { }
        public void CollapseGroupRow(int rowHandle) { }
        public void ExpandMasterRow(int rowHandle) { }
        public void CollapseMasterRow(int rowHandle) { }
        public bool GetRowExpanded(int rowHandle) => false;
        public void SetRowExpanded(int rowHandle, bool expanded) { }
        public int GetChildRowCount(int rowHandle) => 0;
        public int GetChildRowHandle(int rowHandle, int childIndex) => GridControl.InvalidRowHandle;
        public int GetParentRowHandle(int rowHandle) => GridControl.InvalidRowHandle;
        public object GetGroupRowValue(int rowHandle) => null;
        public object GetGroupRowValue(int rowHandle, GridColumn column) => null;
        public string GetGroupRowDisplayText(int rowHandle) => "";
        /// <summary>
        /// IsRowVisible is true for any valid data row, whether or not it is scrolled into view.
        /// DevExpress reports whether the row is actually shown on screen.
        /// </summary>
        public bool IsRowVisible(int rowHandle) => IsValidRowHandle(rowHandle);
        /// <summary>
        /// MakeRowVisible and MakeColumnVisible do nothing here, unlike DevExpress, which scrolls
        /// the row or column into view.
        /// </summary>
        public void MakeRowVisible(int rowHandle) { }
        public void MakeRowVisible(int rowHandle, bool invalidate) { }
        public void MakeColumnVisible(GridColumn column) { }
        /// <summary>
        /// SelectCell and UnselectCell select or unselect the whole row here and ignore the column.
        /// DevExpress selects single cells in CellSelect mode.
        /// </summary>
        public void SelectCell(int rowHandle, GridColumn column) => SelectRow(rowHandle);
        public void UnselectCell(int rowHandle, GridColumn column) => UnselectRow(rowHandle);
        /// <summary>
        /// CopyToClipboard is empty in this stub; DevExpress copies the selected rows to the
        /// clipboard.
        /// </summary>
        public void CopyToClipboard() { }
        /// <summary>
        /// The customization form, the filter popup, summary updates and the auto-filter reset are
        /// all empty calls in this stub. DevExpress shows the form and popup, recalculates the
        /// summaries and clears the auto filter row.
        /// </summary>
        public void ShowCustomizationForm() { }
        public void ShowFilterPopup(GridColumn column) { }
        public void UpdateSummary() { }
        public void UpdateTotalSummary() { }
        public void UpdateGroupSummary() { }
        public void ResetAutoFilterConditions() { }
        public int GetRowLevel(int rowHandle) => 0;
        /// <summary>
        /// Row height is fixed at 20 pixels here, in this method and in GridViewInfo.CalcRowHeight.
        /// DevExpress computes it from fonts, editors and RowAutoHeight.
        /// </summary>
        public int CalcRowHeight(int rowHandle) => 20;

        internal void RaiseGridMenuItemClick(GridMenuItemClickEventArgs e) => GridMenuItemClick?.Invoke(this, e);
        internal void RaisePopupMenuShowing(PopupMenuShowingEventArgs e) => PopupMenuShowing?.Invoke(this, e);
    }
}

namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
{
    public enum GridHitTest { None, Row, RowCell, Column, ColumnEdge, ColumnButton, ColumnFilterButton, Footer, RowFooter, RowIndicator, RowGroupButton, GroupPanel, GroupPanelColumn, ColumnPanel, EmptyRow, HScrollBar, VScrollBar, FilterPanel, RowDetail, RowPreview, MasterTabPageHeader, CustomizationForm }

    public partial class GridHitInfo
    {
        public GridHitInfo() { }
        public int RowHandle { get; set; } = GridControl.InvalidRowHandle;
        public GridColumn Column { get; set; }
        public GridHitTest HitTest { get; set; }
        public Point HitPoint { get; set; }
        public GridView View { get; set; }
        public bool InRow => HitTest == GridHitTest.Row || HitTest == GridHitTest.RowCell || HitTest == GridHitTest.RowIndicator;
        public bool InRowCell => HitTest == GridHitTest.RowCell;
        public bool InColumn => HitTest == GridHitTest.Column;
        public bool InColumnPanel => HitTest == GridHitTest.Column || HitTest == GridHitTest.ColumnPanel;
        public bool InGroupPanel => HitTest == GridHitTest.GroupPanel;
        public bool InFooter => HitTest == GridHitTest.Footer;
        public bool InFilterPanel => HitTest == GridHitTest.FilterPanel;
        /// <summary>
        /// InGroupRow is always false, because this stub's hit test never produces a group-row
        /// result.
        /// </summary>
        public bool InGroupRow => false;
        public bool IsValid => HitTest != GridHitTest.None;
    }

    public partial class GridCellInfo
    {
        public GridCellInfo() { }
        public GridCellInfo(GridColumn column, int rowHandle) { Column = column; RowHandle = rowHandle; }
        public GridColumn Column { get; set; }
        public int RowHandle { get; set; }
        public Rectangle Bounds { get; set; }
        public object CellValue { get; set; }
        public DevExpress.XtraEditors.ViewInfo.BaseEditViewInfo ViewInfo { get; set; }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
    }

    public partial class GridViewInfo
    {
        public GridViewInfo(GridView view) { View = view; }
        public GridView View { get; }
        public Rectangle Bounds { get; set; }
        public GridCellInfo GetGridCellInfo(GridHitInfo hitInfo) => hitInfo == null ? null : GetGridCellInfo(hitInfo.RowHandle, hitInfo.Column);
        public GridCellInfo GetGridCellInfo(int rowHandle, GridColumn column)
        {
            if (column == null || View == null || !View.IsValidRowHandle(rowHandle)) return null;
            var info = new GridCellInfo(column, rowHandle) { CellValue = View.GetRowCellValue(rowHandle, column) };
            if (column.ColumnEdit is RepositoryItemCheckEdit) info.ViewInfo = new DevExpress.XtraEditors.ViewInfo.CheckEditViewInfo(column.ColumnEdit);
            else info.ViewInfo = new DevExpress.XtraEditors.ViewInfo.TextEditViewInfo(column.ColumnEdit);
            try
            {
                var grid = View.GridControl;
                var shown = grid.FindShownColumn(column);
                if (shown != null) info.Bounds = grid.GetCellDisplayRectangle(shown.Index, rowHandle, false);
            }
            catch (Exception) { }
            info.ViewInfo.Bounds = new Rectangle(Point.Empty, info.Bounds.Size);
            if (info.ViewInfo is DevExpress.XtraEditors.ViewInfo.CheckEditViewInfo cv)
                cv.CheckInfo.GlyphRect = new Rectangle(Math.Max(0, info.Bounds.Width / 2 - 7), Math.Max(0, info.Bounds.Height / 2 - 7), 14, 14);
            return info;
        }
        public int CalcRowHeight(int rowHandle) => 20;
    }
}

namespace DevExpress.XtraGrid.Menu
{
    public partial class GridViewMenu : DevExpress.Utils.Menu.DXPopupMenu
    {
        public GridViewMenu() { }
        public GridViewMenu(GridView view) { View = view; }
        public GridView View { get; }
        /// <summary>
        /// Init and Show do nothing here, so no menu appears. DevExpress fills the menu and shows
        /// it at the given point.
        /// </summary>
        public void Init(object info) { }
        public void Show(Point pt) { }
    }

    public partial class GridViewColumnMenu : GridViewMenu
    {
        public GridViewColumnMenu(GridView view) : base(view) { }
        public GridColumn Column { get; set; }
    }
}

namespace DevExpress.XtraGrid.Views.BandedGrid
{
    public partial class GridBand
    {
        public GridBand() { }
        public string Name { get; set; }
        public string Caption { get; set; }
        public bool Visible { get; set; } = true;
        public int VisibleIndex { get; set; }
        public int Width { get; set; } = 75;
        public object Tag { get; set; }
        public FixedStyle Fixed { get; set; }
        public GridBandCollection Children { get; } = new GridBandCollection();
        public BandedGridColumnCollection Columns { get; } = new BandedGridColumnCollection();
        public AppearanceObject AppearanceHeader { get; } = new AppearanceObject();
        public GridBandOptions OptionsBand { get; } = new GridBandOptions();
        public GridBand ParentBand { get; set; }
    }

    public partial class GridBandOptions
    {
        public bool AllowMove { get; set; } = true;
        public bool AllowSize { get; set; } = true;
        public bool AllowHotTrack { get; set; } = true;
        public bool ShowCaption { get; set; } = true;
        public bool AllowPress { get; set; } = true;
        public bool FixedWidth { get; set; }
    }

    public partial class GridBandCollection : List<GridBand>
    {
        public GridBand AddBand(string caption) { var b = new GridBand { Caption = caption }; Add(b); return b; }
        public void AddRange(GridBand[] bands) => base.AddRange(bands);
        public GridBand this[string name] => this.FirstOrDefault(b => b.Name == name || b.Caption == name);
    }

    public partial class BandedGridColumn : GridColumn
    {
        public GridBand OwnerBand { get; set; }
        public int RowIndex { get; set; }
        public int ColIndex { get; set; }
        public bool AutoFillDown { get; set; }
        public int RowCount { get; set; } = 1;
    }

    public partial class BandedGridColumnCollection : List<BandedGridColumn>
    {
        public new void Add(BandedGridColumn column) => base.Add(column);
    }

    public partial class BandedGridView : GridView
    {
        public BandedGridView() { }
        public BandedGridView(GridControl grid) : base(grid) { }
        /// <summary>
        /// Bands are only kept in this list. The grid's column layout in SyncGridColumns does not
        /// read them, so a banded view shows plain columns, where DevExpress draws band headers
        /// above its columns.
        /// </summary>
        public GridBandCollection Bands { get; } = new GridBandCollection();
        public BandedGridOptionsView OptionsBandedView { get; } = new BandedGridOptionsView();
        public int BandPanelRowHeight { get; set; } = -1;
    }

    public partial class BandedGridOptionsView
    {
        public bool ShowBands { get; set; } = true;
        public bool AllowBandColumnsMultiRow { get; set; }
    }

    public partial class AdvBandedGridView : BandedGridView
    {
        public AdvBandedGridView() { }
        public AdvBandedGridView(GridControl grid) : base(grid) { }
    }
}
