// Stand-in for the DevExpress pivot grid as reports use it (DevExpress.XtraPivotGrid enums and
// event arguments, the report's XRPivotGrid control and its fields), written from this project's
// calls. A pivot grid in a report totals its data-area fields per row-area and column-area values.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using DevExpress.Utils;
using DevExpress.XtraPivotGrid;
using DevExpress.XtraReports.UI.PivotGrid;

namespace DevExpress.XtraPivotGrid
{
    public enum PivotArea { RowArea, ColumnArea, FilterArea, DataArea }

    public enum PivotGridValueType { Value, Total, GrandTotal, CustomTotal }

    public enum PivotSortMode { Default, Value, DisplayText, Custom, Key, ID, None, DimensionAttribute }

    public enum PivotSortOrder { Ascending, Descending }

    public enum PivotSummaryType { Count, Sum, Min, Max, Average, StdDev, StdDevp, Var, Varp, Custom }

    public enum PivotGroupInterval { Default, Date, DateDay, DateDayOfWeek, DateDayOfYear, DateWeekOfMonth, DateWeekOfYear, DateMonth, DateQuarter, DateYear, YearAge, MonthAge, WeekAge, DayAge, Alphabetical, Numeric, Custom }

    public enum PivotTotalsLocation { Near, Far, Tree }

    /// <summary>A total of a field computed with its own summary type.</summary>
    public partial class PivotGridCustomTotalBase
    {
        public PivotGridCustomTotalBase() { }
        public PivotGridCustomTotalBase(PivotSummaryType summaryType) { SummaryType = summaryType; }
        public PivotSummaryType SummaryType { get; set; } = PivotSummaryType.Sum;
        public FormatInfo Format { get; } = new FormatInfo();
        public FormatInfo CellFormat { get; } = new FormatInfo();
        public object Tag { get; set; }
    }

    public partial class PivotGridCustomTotalCollectionBase : Collection<PivotGridCustomTotalBase>
    {
        public void AddRange(PivotGridCustomTotalBase[] totals)
        {
            if (totals == null) return;
            foreach (var t in totals) Add(t);
        }
    }

    /// <summary>Arguments of FieldValueDisplayText: the value shown in a row or column header, which the handler may replace.</summary>
    public partial class PivotFieldDisplayTextEventArgs : EventArgs
    {
        public PivotFieldDisplayTextEventArgs(object field, object value, PivotGridValueType valueType, string displayText)
        {
            Field = field; Value = value; ValueType = valueType; DisplayText = displayText;
        }
        public object Field { get; }
        public object Value { get; }
        public PivotGridValueType ValueType { get; }
        public string DisplayText { get; set; }
        public bool IsColumn { get; set; }
        public int MinIndex { get; set; }
        public int MaxIndex { get; set; }
    }

    public delegate void PivotFieldDisplayTextEventHandler(object sender, PivotFieldDisplayTextEventArgs e);

    /// <summary>Arguments of CustomCellDisplayText: the text of a data cell.</summary>
    public partial class PivotCellDisplayTextEventArgs : EventArgs
    {
        public PivotCellDisplayTextEventArgs(object dataField, object value, string displayText) { DataField = dataField; Value = value; DisplayText = displayText; }
        public object DataField { get; }
        public object Value { get; }
        public string DisplayText { get; set; }
        public PivotGridValueType RowValueType { get; set; }
        public PivotGridValueType ColumnValueType { get; set; }
    }

    public delegate void PivotCellDisplayTextEventHandler(object sender, PivotCellDisplayTextEventArgs e);

    /// <summary>Look of one part of a printed pivot grid.</summary>
    public partial class PrintAppearanceObject
    {
        Font font;
        public Color BackColor { get; set; } = Color.Empty;
        public Color BackColor2 { get; set; } = Color.Empty;
        public Color ForeColor { get; set; } = Color.Empty;
        public Color BorderColor { get; set; } = Color.Empty;
        public Font Font { get { return font ?? AppearanceObject.DefaultFont; } set { font = value; } }
        public HorzAlignment TextHorizontalAlignment { get; set; } = HorzAlignment.Default;
        public VertAlignment TextVerticalAlignment { get; set; } = VertAlignment.Default;
        public bool WordWrap { get; set; }
        public Trimming Trimming { get; set; }
        public HorzAlignment TextAlignment { get { return TextHorizontalAlignment; } set { TextHorizontalAlignment = value; } }
        public AppearanceOptions Options { get; } = new AppearanceOptions();
    }

    public partial class PivotGridAppearancesPrint
    {
        public PrintAppearanceObject Cell { get; } = new PrintAppearanceObject();
        public PrintAppearanceObject CustomTotalCell { get; } = new PrintAppearanceObject();
        public PrintAppearanceObject FieldHeader { get; } = new PrintAppearanceObject();
        public PrintAppearanceObject FieldValue { get; } = new PrintAppearanceObject();
        public PrintAppearanceObject FieldValueGrandTotal { get; } = new PrintAppearanceObject();
        public PrintAppearanceObject FieldValueTotal { get; } = new PrintAppearanceObject();
        public PrintAppearanceObject FilterSeparator { get; } = new PrintAppearanceObject();
        public PrintAppearanceObject GrandTotalCell { get; } = new PrintAppearanceObject();
        public PrintAppearanceObject HeaderGroupLine { get; } = new PrintAppearanceObject();
        public PrintAppearanceObject Lines { get; } = new PrintAppearanceObject();
        public PrintAppearanceObject TotalCell { get; } = new PrintAppearanceObject();
    }

    public partial class PivotGridOptionsPrint
    {
        public int FilterSeparatorBarPadding { get; set; } = -1;
        public DefaultBoolean PrintColumnHeaders { get; set; } = DefaultBoolean.Default;
        public DefaultBoolean PrintDataHeaders { get; set; } = DefaultBoolean.Default;
        public DefaultBoolean PrintFilterHeaders { get; set; } = DefaultBoolean.Default;
        public DefaultBoolean PrintRowHeaders { get; set; } = DefaultBoolean.Default;
        public bool PrintHeadersOnEveryPage { get; set; }
        public bool PrintUnusedFilterFields { get; set; } = true;
        public bool PrintHorzLines { get; set; } = true;
        public bool PrintVertLines { get; set; } = true;
        public bool MergeColumnFieldValues { get; set; } = true;
        public bool MergeRowFieldValues { get; set; } = true;
        public bool UsePrintAppearance { get; set; }
    }

    public partial class PivotGridOptionsView
    {
        public bool ShowFilterHeaders { get; set; } = true;
        public bool ShowColumnHeaders { get; set; } = true;
        public bool ShowDataHeaders { get; set; } = true;
        public bool ShowRowHeaders { get; set; } = true;
        public bool ShowColumnTotals { get; set; } = true;
        public bool ShowRowTotals { get; set; } = true;
        public bool ShowColumnGrandTotals { get; set; } = true;
        public bool ShowRowGrandTotals { get; set; } = true;
        public bool ShowGrandTotalsForSingleValues { get; set; }
        public bool ShowTotalsForSingleValues { get; set; }
        public bool ShowCustomTotalsForSingleValues { get; set; }
        public PivotTotalsLocation RowTotalsLocation { get; set; } = PivotTotalsLocation.Far;
        public PivotTotalsLocation ColumnTotalsLocation { get; set; } = PivotTotalsLocation.Far;
    }

    public partial class PivotGridOptionsDataField
    {
        public int RowValueLineCount { get; set; } = 1;
        public int ColumnValueLineCount { get; set; } = 1;
        public PivotArea Area { get; set; } = PivotArea.ColumnArea;
        public int AreaIndex { get; set; } = -1;
        public string Caption { get; set; }
    }

    public partial class PivotGridFieldOptions
    {
        public bool ShowGrandTotal { get; set; } = true;
        public bool ShowTotals { get; set; } = true;
        public bool ShowValues { get; set; } = true;
        public bool ShowCustomTotals { get; set; } = true;
        public bool AllowSort { get; set; } = true;
        public bool AllowFilter { get; set; } = true;
    }

    public partial class PivotGridFieldAppearances
    {
        public PrintAppearanceObject Cell { get; } = new PrintAppearanceObject();
        public PrintAppearanceObject CustomTotalCell { get; } = new PrintAppearanceObject();
        public PrintAppearanceObject FieldHeader { get; } = new PrintAppearanceObject();
        public PrintAppearanceObject FieldValue { get; } = new PrintAppearanceObject();
        public PrintAppearanceObject FieldValueGrandTotal { get; } = new PrintAppearanceObject();
        public PrintAppearanceObject FieldValueTotal { get; } = new PrintAppearanceObject();
        public PrintAppearanceObject GrandTotalCell { get; } = new PrintAppearanceObject();
        public PrintAppearanceObject TotalCell { get; } = new PrintAppearanceObject();
    }
}

namespace DevExpress.XtraReports.UI.PivotGrid
{
    /// <summary>A field of a report pivot grid: a data column placed in the row, column, data or filter area.</summary>
    [DesignTimeVisible(false), ToolboxItem(false)]
    public partial class XRPivotGridField : Component
    {
        public XRPivotGridField() { }
        public XRPivotGridField(string fieldName, PivotArea area) { FieldName = fieldName; Area = area; }

        public string Name { get; set; }
        public string FieldName { get; set; }
        public string UnboundFieldName { get; set; }
        public string UnboundExpression { get; set; }
        public string Caption { get; set; }
        public PivotArea Area { get; set; } = PivotArea.FilterArea;
        public int AreaIndex { get; set; } = -1;
        public bool Visible { get; set; } = true;
        public int Width { get; set; } = 100;
        public int RowValueLineCount { get; set; } = 1;
        public int ColumnValueLineCount { get; set; } = 1;
        public bool RunningTotal { get; set; }
        public string EmptyCellText { get; set; } = "";
        public string EmptyValueText { get; set; } = "";
        public string GrandTotalText { get; set; } = "";
        public PivotSortMode SortMode { get; set; } = PivotSortMode.Default;
        public PivotSortOrder SortOrder { get; set; } = PivotSortOrder.Ascending;
        public PivotSummaryType SummaryType { get; set; } = PivotSummaryType.Sum;
        public PivotGroupInterval GroupInterval { get; set; } = PivotGroupInterval.Default;
        public int Index { get; internal set; }
        public object Tag { get; set; }

        public FormatInfo CellFormat { get; } = new FormatInfo();
        public FormatInfo ValueFormat { get; } = new FormatInfo();
        public FormatInfo TotalCellFormat { get; } = new FormatInfo();
        public FormatInfo TotalValueFormat { get; } = new FormatInfo();
        public FormatInfo GrandTotalCellFormat { get; } = new FormatInfo();

        public PivotGridFieldOptions Options { get; } = new PivotGridFieldOptions();
        public PivotGridFieldAppearances Appearance { get; } = new PivotGridFieldAppearances();
        public PivotGridCustomTotalCollectionBase CustomTotals { get; } = new PivotGridCustomTotalCollectionBase();

        public override string ToString() => Caption ?? FieldName ?? Name ?? base.ToString();
    }

    public partial class XRPivotGridCustomTotal : PivotGridCustomTotalBase
    {
        public XRPivotGridCustomTotal() { }
        public XRPivotGridCustomTotal(PivotSummaryType summaryType) : base(summaryType) { }
    }

    public partial class XRPivotGridFieldCollection : Collection<XRPivotGridField>
    {
        public XRPivotGridField this[string fieldName]
        {
            get
            {
                foreach (var f in this) if (f.FieldName == fieldName) return f;
                foreach (var f in this) if (f.Name == fieldName) return f;
                return null;
            }
        }

        public void AddRange(XRPivotGridField[] fields)
        {
            if (fields == null) return;
            foreach (var f in fields) Add(f);
        }

        public XRPivotGridField Add(string fieldName, PivotArea area)
        {
            var f = new XRPivotGridField(fieldName, area);
            Add(f);
            return f;
        }

        protected override void InsertItem(int index, XRPivotGridField item)
        {
            if (item == null || Contains(item)) return;
            item.Index = Count;
            base.InsertItem(index, item);
        }
    }
}

namespace DevExpress.XtraReports.UI
{
    /// <summary>
    /// A pivot grid in a report. When printed it reads DataSource/DataMember and totals the
    /// data-area fields for each combination of row-area and column-area values.
    /// </summary>
    public partial class XRPivotGrid : XRControl
    {
        public object DataSource { get; set; }
        public string DataMember { get; set; }
        public object DataAdapter { get; set; }
        public string Prefilter { get; set; }
        public XRPivotGridFieldCollection Fields { get; } = new XRPivotGridFieldCollection();
        public PivotGridAppearancesPrint Appearance { get; } = new PivotGridAppearancesPrint();
        public PivotGridAppearancesPrint StylesPrint { get; } = new PivotGridAppearancesPrint();
        public PivotGridOptionsPrint OptionsPrint { get; } = new PivotGridOptionsPrint();
        public PivotGridOptionsView OptionsView { get; } = new PivotGridOptionsView();
        public PivotGridOptionsDataField OptionsDataField { get; } = new PivotGridOptionsDataField();

        public event PivotFieldDisplayTextEventHandler FieldValueDisplayText;
        public event PivotCellDisplayTextEventHandler CustomCellDisplayText;

        protected internal virtual void OnFieldValueDisplayText(PivotFieldDisplayTextEventArgs e) => FieldValueDisplayText?.Invoke(this, e);
        protected internal virtual void OnCustomCellDisplayText(PivotCellDisplayTextEventArgs e) => CustomCellDisplayText?.Invoke(this, e);

        public void BestFit() { }
        public void BestFit(XRPivotGridField field) { }
        public void RefreshData() { }
    }
}
