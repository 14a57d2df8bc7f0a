// Stand-in for the DevExpress reporting library (DevExpress.XtraReports: reports, bands,
// controls, bindings, summaries, parameters and the report print tool), written from this
// project's calls. Showing a report runs the report's own events and lists the resulting texts
// in a plain Windows Forms window; nothing is laid out on paper and no printer is driven.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using DevExpress.Utils;
using DevExpress.XtraPrinting;
using DevExpress.XtraReports.Parameters;

namespace DevExpress.XtraReports
{
    public enum ScriptLanguage { CSharp, VisualBasic, JScript }

    /// <summary>What a report exposes to print tools.</summary>
    public partial interface IReport
    {
        PrintingSystemBase PrintingSystem { get; }
        void CreateDocument();
    }
}

namespace DevExpress.XtraReports.Parameters
{
    /// <summary>A report parameter. ValueInfo is the designer's text form of the value, converted to Type on read.</summary>
    [DesignTimeVisible(false), ToolboxItem(false)]
    public partial class Parameter : Component
    {
        object value;
        bool valueSet;
        string valueInfo;

        public Parameter() { }

        public string Name { get; set; }
        public string Description { get; set; }
        public Type Type { get; set; } = typeof(string);
        public bool Visible { get; set; } = true;
        public bool Enabled { get; set; } = true;
        public bool MultiValue { get; set; }
        public bool AllowNull { get; set; }
        public object Tag { get; set; }
        public LookUpSettings LookUpSettings { get; set; }
        public string ExpressionBindings { get; set; }

        public string ValueInfo
        {
            get { return valueInfo; }
            set { valueInfo = value; valueSet = false; }
        }

        public object Value
        {
            get { return valueSet ? value : ConvertText(valueInfo, Type); }
            set { this.value = value; valueSet = true; }
        }

        /// <summary>Converts the text form of a value to the given type; an empty text gives the type's default.</summary>
        public static object ConvertText(string text, Type type)
        {
            type = type ?? typeof(string);
            if (type == typeof(string)) return text ?? "";
            if (string.IsNullOrEmpty(text)) return type.IsValueType ? Activator.CreateInstance(type) : null;
            try
            {
                if (type == typeof(DateTime))
                {
                    DateTime d;
                    if (DateTime.TryParse(text, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, out d)) return d;
                    if (DateTime.TryParse(text, out d)) return d;
                    return DateTime.Today;
                }
                if (type == typeof(Guid)) return new Guid(text);
                if (type.IsEnum) return Enum.Parse(type, text, true);
                return Convert.ChangeType(text, type, System.Globalization.CultureInfo.InvariantCulture);
            }
            catch (Exception)
            {
                return type.IsValueType ? Activator.CreateInstance(type) : null;
            }
        }

        public override string ToString() => Name ?? base.ToString();
    }

    /// <summary>The report's parameters, reachable by position or by name.</summary>
    public partial class ParameterCollection : Collection<Parameter>
    {
        public Parameter this[string name]
        {
            get
            {
                foreach (var p in this) if (string.Equals(p.Name, name, StringComparison.Ordinal)) return p;
                foreach (var p in this) if (string.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase)) return p;
                return null;
            }
        }

        public void AddRange(Parameter[] parameters)
        {
            if (parameters == null) return;
            foreach (var p in parameters) Add(p);
        }

        public Parameter GetByName(string name) => this[name];
    }

    public abstract partial class LookUpSettings
    {
        public string FilterString { get; set; }
    }

    /// <summary>Lookup values read from a data source (a DataSet member filled by a table adapter).</summary>
    public partial class DynamicListLookUpSettings : LookUpSettings
    {
        public object DataSource { get; set; }
        public string DataMember { get; set; }
        public object DataAdapter { get; set; }
        public string DisplayMember { get; set; }
        public string ValueMember { get; set; }
        public string SortMember { get; set; }
        public DevExpress.XtraReports.UI.XRColumnSortOrder SortOrder { get; set; }
    }

    public partial class StaticListLookUpSettings : LookUpSettings
    {
        public LookUpValueCollection LookUpValues { get; } = new LookUpValueCollection();
    }

    public partial class LookUpValue
    {
        public LookUpValue() { }
        public LookUpValue(object value, string description) { Value = value; Description = description; }
        public object Value { get; set; }
        public string Description { get; set; }
        public override string ToString() => Description ?? Convert.ToString(Value);
    }

    public partial class LookUpValueCollection : Collection<LookUpValue>
    {
        public void AddRange(LookUpValue[] values)
        {
            if (values == null) return;
            foreach (var v in values) Add(v);
        }
    }

    /// <summary>A parameter and the editor that asks for it. The editor is whatever the report's code puts there.</summary>
    public partial class ParameterInfo
    {
        public ParameterInfo(Parameter parameter, object editor) { Parameter = parameter; Editor = editor; }
        public Parameter Parameter { get; }
        public object Editor { get; set; }
    }

    public partial class ParametersRequestEventArgs : EventArgs
    {
        public ParametersRequestEventArgs(ParameterInfo[] parametersInformation) { ParametersInformation = parametersInformation ?? new ParameterInfo[0]; }
        public ParameterInfo[] ParametersInformation { get; }
    }

    public delegate void ParametersRequestEventHandler(object sender, ParametersRequestEventArgs e);
}

namespace DevExpress.XtraReports.UI
{
    public enum SummaryRunning { None, Group, Report, Page }

    public enum SummaryFunc
    {
        Sum, Avg, Count, Min, Max, RunningSum, Percentage, Median, Var, VarP, StdDev, StdDevP,
        DCount, DSum, DAvg, RecordNumber, Custom
    }

    public enum XRColumnSortOrder { None, Ascending, Descending }

    public enum GroupUnion { None, WholePage, WithFirstDetail }

    public enum GroupFooterUnion { None, WithLastDetail }

    public enum PageBreak { None, BeforeBand, AfterBand, BeforeBandExceptFirstEntry, AfterBandExceptLastEntry }

    public enum LineDirection { Horizontal, Vertical, Slant, BackSlant }

    public enum FieldType { None, String, DateTime, TimeSpan, Byte, Int16, Int32, Float, Double, Decimal, Boolean, Guid, Object }

    public enum BandKind
    {
        None, TopMargin, ReportHeader, PageHeader, GroupHeader, Detail, DetailReport, GroupFooter,
        ReportFooter, PageFooter, BottomMargin, SubBand
    }

    public enum ReportUnit { HundredthsOfAnInch, TenthsOfAMillimeter, Pixels }

    public enum ImageSizeMode { Normal, StretchImage, AutoSize, CenterImage, ZoomImage, Squeeze, Cover, Tile }

    public enum SortingSummaryFunction { Sum, Avg, Count, Min, Max, Median, DCount, DSum, DAvg, Custom }

    /// <summary>Which properties of a control take their value from its style.</summary>
    public partial class StylePriority
    {
        public bool UseBackColor { get; set; } = true;
        public bool UseBorderColor { get; set; } = true;
        public bool UseBorderDashStyle { get; set; } = true;
        public bool UseBorderWidth { get; set; } = true;
        public bool UseBorders { get; set; } = true;
        public bool UseFont { get; set; } = true;
        public bool UseForeColor { get; set; } = true;
        public bool UsePadding { get; set; } = true;
        public bool UseTextAlignment { get; set; } = true;
    }

    /// <summary>Names of script procedures in ScriptsSource. The stand-in does not compile or run scripts.</summary>
    public partial class XRControlScripts
    {
        public string OnBeforePrint { get; set; }
        public string OnAfterPrint { get; set; }
        public string OnTextChanged { get; set; }
        public string OnPrintOnPage { get; set; }
        public string OnEvaluateBinding { get; set; }
        public string OnSummaryCalculated { get; set; }
        public string OnSummaryGetResult { get; set; }
        public string OnSummaryReset { get; set; }
        public string OnSummaryRowChanged { get; set; }
        public string OnPreviewClick { get; set; }
        public string OnPreviewDoubleClick { get; set; }
        public string OnHtmlItemCreated { get; set; }
        public string OnDraw { get; set; }
        public string OnLocationChanged { get; set; }
        public string OnSizeChanged { get; set; }
        public string OnParametersRequestBeforeShow { get; set; }
        public string OnParametersRequestSubmit { get; set; }
        public string OnParametersRequestValueChanged { get; set; }
        public string OnDataSourceDemanded { get; set; }
        public string OnDataSourceRowChanged { get; set; }
        public string OnFillEmptySpace { get; set; }
        public string OnPageBreak { get; set; }
        public string OnBeforeExportDocument { get; set; }
        public string OnSortingSummaryCalculated { get; set; }
        public string OnSortingSummaryGetResult { get; set; }
        public string OnSortingSummaryReset { get; set; }
        public string OnSortingSummaryRowChanged { get; set; }
        public string OnGroupSortingSummaryCalculated { get; set; }
    }

    /// <summary>Binds a property of a control to a data column ("Table.Column") or to a parameter.</summary>
    public partial class XRBinding
    {
        public XRBinding() { }
        public XRBinding(string propertyName, object dataSource, string dataMember) : this(propertyName, dataSource, dataMember, "") { }
        public XRBinding(string propertyName, object dataSource, string dataMember, string formatString)
        {
            PropertyName = propertyName; DataSource = dataSource; DataMember = dataMember; FormatString = formatString;
        }
        public XRBinding(Parameter parameter, string propertyName, string formatString)
        {
            Parameter = parameter; PropertyName = propertyName; FormatString = formatString; DataMember = "";
        }

        public string PropertyName { get; set; }
        public object DataSource { get; set; }
        public string DataMember { get; set; }
        public string FormatString { get; set; }
        public Parameter Parameter { get; set; }
        public XRControl Control { get; internal set; }
    }

    public partial class XRBindingCollection : Collection<XRBinding>
    {
        readonly XRControl owner;
        public XRBindingCollection() { }
        public XRBindingCollection(XRControl owner) { this.owner = owner; }

        public XRBinding this[string propertyName]
        {
            get { foreach (var b in this) if (string.Equals(b.PropertyName, propertyName, StringComparison.OrdinalIgnoreCase)) return b; return null; }
        }

        public XRBinding Add(string propertyName, object dataSource, string dataMember) => Add(propertyName, dataSource, dataMember, "");

        public XRBinding Add(string propertyName, object dataSource, string dataMember, string formatString)
        {
            var b = new XRBinding(propertyName, dataSource, dataMember, formatString);
            Add(b);
            return b;
        }

        public void AddRange(XRBinding[] bindings)
        {
            if (bindings == null) return;
            foreach (var b in bindings) Add(b);
        }

        protected override void InsertItem(int index, XRBinding item)
        {
            // One binding per property: a new one replaces the old.
            var old = this[item.PropertyName];
            if (old != null) { var i = IndexOf(old); base.RemoveItem(i); if (i < index) index--; }
            item.Control = owner;
            base.InsertItem(Math.Min(index, Count), item);
        }
    }

    /// <summary>How a label totals its bound column: over the group, the report or the page.</summary>
    public partial class XRSummary
    {
        public XRSummary() { }
        public XRSummary(SummaryRunning running) { Running = running; }
        public XRSummary(SummaryRunning running, SummaryFunc func, string formatString) { Running = running; Func = func; FormatString = formatString; }

        public SummaryRunning Running { get; set; } = SummaryRunning.None;
        public SummaryFunc Func { get; set; } = SummaryFunc.Sum;
        public string FormatString { get; set; } = "";
        public bool IgnoreNullValues { get; set; }
        public bool TreatStringsAsNumerics { get; set; } = true;
    }

    public partial class XRGroupSortingSummary
    {
        public bool Enabled { get; set; }
        public string FieldName { get; set; }
        public SortingSummaryFunction Function { get; set; }
        public XRColumnSortOrder SortOrder { get; set; } = XRColumnSortOrder.Ascending;
        public bool IgnoreNullValues { get; set; }
    }

    public partial class GroupField
    {
        public GroupField() { }
        public GroupField(string fieldName) : this(fieldName, XRColumnSortOrder.Ascending) { }
        public GroupField(string fieldName, XRColumnSortOrder sortOrder) { FieldName = fieldName; SortOrder = sortOrder; }
        public string FieldName { get; set; }
        public XRColumnSortOrder SortOrder { get; set; } = XRColumnSortOrder.Ascending;
    }

    public partial class GroupFieldCollection : Collection<GroupField>
    {
        public void AddRange(GroupField[] fields)
        {
            if (fields == null) return;
            foreach (var f in fields) Add(f);
        }
    }

    /// <summary>A field computed from an expression over the other fields of the data source.</summary>
    [DesignTimeVisible(false), ToolboxItem(false)]
    public partial class CalculatedField : Component
    {
        public CalculatedField() { }
        public CalculatedField(object dataSource, string dataMember) { DataSource = dataSource; DataMember = dataMember; }
        public string Name { get; set; }
        public string DisplayName { get; set; }
        public string Expression { get; set; } = "";
        public FieldType FieldType { get; set; } = FieldType.None;
        public object DataSource { get; set; }
        public string DataMember { get; set; }
        public XRControlScripts Scripts { get; } = new XRControlScripts();
        public event EventHandler<GetValueEventArgs> GetValue;

        internal bool RaiseGetValue(object row, XtraReport report, ref object value)
        {
            var h = GetValue;
            if (h == null) return false;
            var e = new GetValueEventArgs(report, row) { Value = value };
            h(this, e);
            value = e.Value;
            return true;
        }
    }

    public partial class GetValueEventArgs : EventArgs
    {
        public GetValueEventArgs(XtraReport report, object row) { Report = report; Row = row; }
        public XtraReport Report { get; }
        public object Row { get; }
        public object Value { get; set; }
        public object GetColumnValue(string columnName) => Native.ReportEngine.GetFieldValue(Report, Row, columnName);
    }

    public partial class CalculatedFieldCollection : Collection<CalculatedField>
    {
        public CalculatedField this[string name] { get { foreach (var f in this) if (f.Name == name) return f; return null; } }
        public void AddRange(CalculatedField[] fields)
        {
            if (fields == null) return;
            foreach (var f in fields) Add(f);
        }
    }

    public partial class Formatting
    {
        public DefaultBoolean Visible { get; set; } = DefaultBoolean.Default;
        public Color BackColor { get; set; } = Color.Empty;
        public Color ForeColor { get; set; } = Color.Empty;
        public Color BorderColor { get; set; } = Color.Empty;
        public Font Font { get; set; }
        public BorderSide Borders { get; set; }
        public TextAlignment TextAlignment { get; set; }
    }

    [DesignTimeVisible(false), ToolboxItem(false)]
    public partial class FormattingRule : Component
    {
        public string Name { get; set; }
        public string Condition { get; set; } = "";
        public object DataSource { get; set; }
        public string DataMember { get; set; }
        public Formatting Formatting { get; } = new Formatting();
    }

    public partial class FormattingRuleSheet : Collection<FormattingRule>
    {
        public void AddRange(FormattingRule[] rules)
        {
            if (rules == null) return;
            foreach (var r in rules) Add(r);
        }
    }

    public partial class FormattingRuleCollection : Collection<FormattingRule>
    {
        public void AddRange(FormattingRule[] rules)
        {
            if (rules == null) return;
            foreach (var r in rules) Add(r);
        }
    }

    [DesignTimeVisible(false), ToolboxItem(false)]
    public partial class XRControlStyle : Component
    {
        public XRControlStyle() { }
        public XRControlStyle(string name) { Name = name; }
        public string Name { get; set; }
        public Color BackColor { get; set; } = Color.Empty;
        public Color BorderColor { get; set; } = Color.Empty;
        public float BorderWidth { get; set; } = 1f;
        public BorderSide Borders { get; set; }
        public BorderDashStyle BorderDashStyle { get; set; }
        public Font Font { get; set; }
        public Color ForeColor { get; set; } = Color.Empty;
        public PaddingInfo Padding { get; set; }
        public TextAlignment TextAlignment { get; set; } = TextAlignment.TopLeft;
    }

    public partial class XRControlStyleSheet : Collection<XRControlStyle>
    {
        public XRControlStyle this[string name] { get { foreach (var s in this) if (s.Name == name) return s; return null; } }
        public void AddRange(XRControlStyle[] styles)
        {
            if (styles == null) return;
            foreach (var s in styles) Add(s);
        }
    }

    public partial class PrintOnPageEventArgs : EventArgs
    {
        public PrintOnPageEventArgs(int pageIndex, int pageCount) { PageIndex = pageIndex; PageCount = pageCount; }
        public int PageIndex { get; }
        public int PageCount { get; }
        public bool Cancel { get; set; }
    }

    public delegate void PrintOnPageEventHandler(object sender, PrintOnPageEventArgs e);

    /// <summary>The child controls of a band or container; adding sets the parent.</summary>
    public partial class XRControlCollection : Collection<XRControl>
    {
        readonly XRControl owner;
        public XRControlCollection() { }
        public XRControlCollection(XRControl owner) { this.owner = owner; }

        public XRControl this[string name]
        {
            get { foreach (var c in this) if (c.Name == name) return c; return null; }
        }

        public void AddRange(XRControl[] controls)
        {
            if (controls == null) return;
            foreach (var c in controls) Add(c);
        }

        protected override void InsertItem(int index, XRControl item)
        {
            if (item == null) return;
            if (Contains(item)) return;
            item.Parent = owner;
            base.InsertItem(index, item);
        }

        protected override void RemoveItem(int index)
        {
            this[index].Parent = null;
            base.RemoveItem(index);
        }

        internal void MoveTo(XRControl item, bool front)
        {
            int i = IndexOf(item);
            if (i < 0) return;
            base.RemoveItem(i);
            if (front) base.InsertItem(Count, item); else base.InsertItem(0, item);
        }
    }

    /// <summary>Base of every report element. Properties are plain values the designer code sets.</summary>
    [DesignTimeVisible(false), ToolboxItem(false)]
    public partial class XRControl : Component, ISupportInitialize
    {
        string text = "";
        PointFloat location;
        SizeF size = new SizeF(100f, 23f);

        public XRControl()
        {
            Controls = new XRControlCollection(this);
            DataBindings = new XRBindingCollection(this);
        }

        public string Name { get; set; }

        public virtual string Text
        {
            get { return text; }
            set
            {
                var v = value ?? "";
                if (v == text) return;
                text = v;
                OnTextChanged(EventArgs.Empty);
            }
        }

        public bool Visible { get; set; } = true;
        public object Tag { get; set; }
        public string Bookmark { get; set; }
        public string NavigateUrl { get; set; }
        public string Target { get; set; }
        public float Dpi { get; set; } = 100f;

        public PointFloat LocationFloat { get { return location; } set { location = value; } }
        public PointF LocationF { get { return location; } set { location = value; } }
        public Point Location { get { return Point.Round(location); } set { location = new PointFloat(value.X, value.Y); } }
        public virtual SizeF SizeF { get { return size; } set { size = value; } }
        public Size Size { get { return Size.Round(SizeF); } set { SizeF = value; } }
        public float LeftF { get { return location.X; } set { location.X = value; } }
        public float TopF { get { return location.Y; } set { location.Y = value; } }
        public virtual float WidthF { get { return SizeF.Width; } set { SizeF = new SizeF(value, SizeF.Height); } }
        public virtual float HeightF { get { return SizeF.Height; } set { SizeF = new SizeF(SizeF.Width, value); } }
        public int Left { get { return (int)Math.Round(LeftF); } set { LeftF = value; } }
        public int Top { get { return (int)Math.Round(TopF); } set { TopF = value; } }
        public int Width { get { return (int)Math.Round(WidthF); } set { WidthF = value; } }
        public int Height { get { return (int)Math.Round(HeightF); } set { HeightF = value; } }
        public float RightF => LeftF + WidthF;
        public float BottomF => TopF + HeightF;
        public RectangleF BoundsF { get { return new RectangleF(LocationF, SizeF); } set { LocationF = value.Location; SizeF = value.Size; } }
        public Rectangle Bounds { get { return Rectangle.Round(BoundsF); } set { BoundsF = value; } }

        public Color BackColor { get; set; } = Color.Empty;
        public Color ForeColor { get; set; } = Color.Empty;
        public Color BorderColor { get; set; } = Color.Empty;
        public float BorderWidth { get; set; } = 1f;
        public BorderSide Borders { get; set; }
        public BorderDashStyle BorderDashStyle { get; set; }
        public Font Font { get; set; }
        public PaddingInfo Padding { get; set; }
        public TextAlignment TextAlignment { get; set; } = TextAlignment.TopLeft;
        public string StyleName { get; set; }
        public string EvenStyleName { get; set; }
        public string OddStyleName { get; set; }
        public StylePriority StylePriority { get; } = new StylePriority();
        public bool CanGrow { get; set; } = true;
        public bool CanShrink { get; set; }
        public bool Multiline { get; set; }
        public bool WordWrap { get; set; } = true;
        public bool AutoWidth { get; set; }
        public float Angle { get; set; }
        public bool KeepTogether { get; set; }
        public bool CanPublish { get; set; } = true;
        public string NullValueText { get; set; }
        public System.Windows.Forms.RightToLeft RightToLeft { get; set; } = System.Windows.Forms.RightToLeft.Inherit;
        public string XlsxFormatString { get; set; }
        public FormattingRuleCollection FormattingRules { get; } = new FormattingRuleCollection();

        public XRBindingCollection DataBindings { get; }
        public XRControlCollection Controls { get; }
        public XRControlScripts Scripts { get; } = new XRControlScripts();

        /// <summary>The band or container the control was added to.</summary>
        public XRControl Parent { get; internal set; }

        /// <summary>The nearest band above the control.</summary>
        public Band Band
        {
            get { for (var c = Parent; c != null; c = c.Parent) if (c is Band b) return b; return this as Band; }
        }

        /// <summary>The report that holds the control (the report the control's band was added to).</summary>
        public XtraReport Report
        {
            get
            {
                for (XRControl c = this; c != null; c = c.Parent)
                    if (c is Band b && b.OwnerReport != null) return b.OwnerReport;
                return null;
            }
        }

        public XtraReport RootReport
        {
            get { var r = Report; while (r != null && r.ParentReport != null) r = r.ParentReport; return r; }
        }

        /// <summary>Child controls that the engine walks, including table rows and cells.</summary>
        internal virtual IEnumerable<XRControl> PrintChildren => Controls;

        public event PrintEventHandler BeforePrint;
        public event EventHandler AfterPrint;
        public event EventHandler TextChanged;
        public event PrintOnPageEventHandler PrintOnPage;
        public event EventHandler LocationChanged;
        public event EventHandler SizeChanged;

        protected internal virtual void OnBeforePrint(PrintEventArgs e) => BeforePrint?.Invoke(this, e);
        protected internal virtual void OnAfterPrint(EventArgs e) => AfterPrint?.Invoke(this, e);
        protected virtual void OnTextChanged(EventArgs e) => TextChanged?.Invoke(this, e);
        protected internal virtual void OnPrintOnPage(PrintOnPageEventArgs e) => PrintOnPage?.Invoke(this, e);

        public void BringToFront() => (Parent?.Controls)?.MoveTo(this, true);
        public void SendToBack() => (Parent?.Controls)?.MoveTo(this, false);

        public virtual void BeginInit() { }
        public virtual void EndInit() { }

        public XRControl FindControl(string name, bool ignoreCase)
        {
            foreach (var c in PrintChildren)
            {
                if (string.Equals(c.Name, name, ignoreCase ? StringComparison.OrdinalIgnoreCase : StringComparison.Ordinal)) return c;
                var inner = c.FindControl(name, ignoreCase);
                if (inner != null) return inner;
            }
            return null;
        }

        public override string ToString() => Name ?? GetType().Name;
    }

    public partial class XRLabel : XRControl
    {
        public XRSummary Summary { get; set; } = new XRSummary();
        public bool ProcessDuplicates { get; set; }
        public string TextFormatString { get; set; }
    }

    public partial class XRTableCell : XRLabel
    {
        public double Weight { get; set; } = 1d;
        public int RowSpan { get; set; } = 1;
        public XRTableRow Row => Parent as XRTableRow;
    }

    public partial class XRTableCellCollection : Collection<XRTableCell>
    {
        readonly XRTableRow owner;
        public XRTableCellCollection(XRTableRow owner) { this.owner = owner; }
        public XRTableCell this[string name] { get { foreach (var c in this) if (c.Name == name) return c; return null; } }
        public void AddRange(XRTableCell[] cells)
        {
            if (cells == null) return;
            foreach (var c in cells) Add(c);
        }
        protected override void InsertItem(int index, XRTableCell item)
        {
            if (item == null || Contains(item)) return;
            item.Parent = owner;
            base.InsertItem(index, item);
        }
    }

    public partial class XRTableRow : XRControl
    {
        public XRTableRow() { Cells = new XRTableCellCollection(this); }
        public XRTableCellCollection Cells { get; }
        public double Weight { get; set; } = 1d;
        public XRTable Table => Parent as XRTable;
        internal override IEnumerable<XRControl> PrintChildren => Cells.Cast<XRControl>().Concat(Controls);
    }

    public partial class XRTableRowCollection : Collection<XRTableRow>
    {
        readonly XRTable owner;
        public XRTableRowCollection(XRTable owner) { this.owner = owner; }
        public void AddRange(XRTableRow[] rows)
        {
            if (rows == null) return;
            foreach (var r in rows) Add(r);
        }
        protected override void InsertItem(int index, XRTableRow item)
        {
            if (item == null || Contains(item)) return;
            item.Parent = owner;
            base.InsertItem(index, item);
        }
    }

    public partial class XRTable : XRControl
    {
        public XRTable() { Rows = new XRTableRowCollection(this); }
        public XRTableRowCollection Rows { get; }
        public void BeginInit(bool suspend) { }
        public void AdjustSize() { }
        internal override IEnumerable<XRControl> PrintChildren => Rows.Cast<XRControl>().Concat(Controls);
    }

    public partial class XRPageInfo : XRLabel
    {
        public PageInfo PageInfo { get; set; } = PageInfo.NumberOfTotal;
        public string Format { get; set; } = "";
        public int StartPageNumber { get; set; } = 1;
        public GroupHeaderBand RunningBand { get; set; }
    }

    public partial class XRLine : XRControl
    {
        public LineDirection LineDirection { get; set; } = LineDirection.Horizontal;
        public System.Drawing.Drawing2D.DashStyle LineStyle { get; set; } = System.Drawing.Drawing2D.DashStyle.Solid;
        public int LineWidth { get; set; } = 1;
    }

    public partial class XRPageBreak : XRControl { }

    public partial class XRPanel : XRControl { }

    public partial class XRPictureBox : XRControl
    {
        public Image Image { get; set; }
        public string ImageUrl { get; set; }
        public ImageSizeMode Sizing { get; set; }
    }

    public partial class XRCheckBox : XRControl
    {
        public bool Checked { get; set; }
        public System.Windows.Forms.CheckState CheckState { get; set; }
    }

    public partial class XRRichText : XRControl
    {
        public string Rtf { get; set; }
    }

    /// <summary>Prints another report in place. Its texts are listed under the subreport's name.</summary>
    public partial class XRSubreport : XRControl
    {
        XtraReport source;
        public XtraReport ReportSource
        {
            get { return source; }
            set { source = value; if (value != null) value.ParentReport = Report; }
        }
        public string ReportSourceUrl { get; set; }
        public int Id { get; set; }
        public bool GenerateOwnPages { get; set; }
    }

    // ---------------------------------------------------------------- bands

    /// <summary>A horizontal strip of the report holding controls.</summary>
    public abstract partial class Band : XRControl
    {
        protected Band() { SizeF = new SizeF(650f, 100f); }

        public abstract BandKind BandKind { get; }
        public bool Expanded { get; set; } = true;
        public PageBreak PageBreak { get; set; }
        public XRControlStyle Styles { get; set; }
        public SubBandCollection SubBands { get; } = new SubBandCollection();

        /// <summary>The report whose Bands collection holds this band.</summary>
        internal XtraReport OwnerReport { get; set; }

        public override float WidthF
        {
            get { return base.WidthF; }
            set { base.WidthF = value; }
        }
    }

    public partial class SubBand : Band { public override BandKind BandKind => BandKind.SubBand; }

    public partial class SubBandCollection : Collection<SubBand>
    {
        public void AddRange(SubBand[] bands) { if (bands != null) foreach (var b in bands) Add(b); }
    }

    public partial class TopMarginBand : Band { public override BandKind BandKind => BandKind.TopMargin; }
    public partial class BottomMarginBand : Band { public override BandKind BandKind => BandKind.BottomMargin; }
    public partial class PageHeaderBand : Band { public override BandKind BandKind => BandKind.PageHeader; }
    public partial class PageFooterBand : Band { public override BandKind BandKind => BandKind.PageFooter; }
    public partial class ReportHeaderBand : Band { public override BandKind BandKind => BandKind.ReportHeader; }
    public partial class ReportFooterBand : Band
    {
        public override BandKind BandKind => BandKind.ReportFooter;
        public bool PrintAtBottom { get; set; }
    }

    public partial class DetailBand : Band
    {
        public override BandKind BandKind => BandKind.Detail;
        public GroupFieldCollection SortFields { get; } = new GroupFieldCollection();
        public bool KeepTogetherWithDetailReports { get; set; }
        public bool RepeatCountOnEmptyDataSource { get; set; }
    }

    public partial class GroupHeaderBand : Band
    {
        public override BandKind BandKind => BandKind.GroupHeader;
        public GroupFieldCollection GroupFields { get; } = new GroupFieldCollection();
        public GroupUnion GroupUnion { get; set; }
        public int Level { get; set; }
        public bool RepeatEveryPage { get; set; }
        public XRGroupSortingSummary SortingSummary { get; set; } = new XRGroupSortingSummary();
    }

    public partial class GroupFooterBand : Band
    {
        public override BandKind BandKind => BandKind.GroupFooter;
        public GroupFooterUnion GroupUnion { get; set; }
        public int Level { get; set; }
        public bool RepeatEveryPage { get; set; }
        public bool PrintAtBottom { get; set; }
    }

    /// <summary>A nested report band with its own data member and bands.</summary>
    public partial class DetailReportBand : Band
    {
        public DetailReportBand() { Bands = new BandCollection(null, this); }
        public override BandKind BandKind => BandKind.DetailReport;
        public object DataSource { get; set; }
        public string DataMember { get; set; }
        public object DataAdapter { get; set; }
        public string FilterString { get; set; }
        public int Level { get; set; }
        public BandCollection Bands { get; }
        internal override IEnumerable<XRControl> PrintChildren => Controls;
    }

    /// <summary>The bands of a report; adding a band makes it belong to the report.</summary>
    public partial class BandCollection : Collection<Band>
    {
        readonly XtraReport report;
        readonly XRControl ownerBand;
        public BandCollection(XtraReport report) { this.report = report; }
        internal BandCollection(XtraReport report, XRControl ownerBand) { this.report = report; this.ownerBand = ownerBand; }

        public Band this[string name] { get { foreach (var b in this) if (b.Name == name) return b; return null; } }

        public Band this[BandKind kind] => GetBandByType(kind);

        public Band GetBandByType(BandKind kind) { foreach (var b in this) if (b.BandKind == kind) return b; return null; }

        public Band GetBandByType(Type type) { foreach (var b in this) if (type.IsInstanceOfType(b)) return b; return null; }

        public void AddRange(Band[] bands)
        {
            if (bands == null) return;
            foreach (var b in bands) Add(b);
        }

        protected override void InsertItem(int index, Band item)
        {
            if (item == null || Contains(item)) return;
            item.OwnerReport = report ?? (ownerBand as Band)?.OwnerReport;
            item.Parent = ownerBand;
            base.InsertItem(index, item);
        }

        protected override void RemoveItem(int index)
        {
            this[index].OwnerReport = null;
            this[index].Parent = null;
            base.RemoveItem(index);
        }
    }

    // ---------------------------------------------------------------- the report

    /// <summary>
    /// A report: bands, parameters and data. CreateDocument runs the report's events and fills the
    /// bands from DataSource/DataMember; ShowPreview lists the resulting texts in a plain window.
    /// </summary>
    [DesignTimeVisible(false), ToolboxItem(false)]
    public partial class XtraReport : Component, ISupportInitialize, IReport
    {
        PrintingSystem printingSystem;

        public XtraReport()
        {
            Bands = new BandCollection(this);
        }

        public string Name { get; set; }
        public string DisplayName { get; set; }
        public object Tag { get; set; }
        public string Version { get; set; }

        public object DataSource { get; set; }
        public string DataMember { get; set; }
        public object DataAdapter { get; set; }
        public string FilterString { get; set; }

        public BandCollection Bands { get; }
        public ParameterCollection Parameters { get; } = new ParameterCollection();
        public CalculatedFieldCollection CalculatedFields { get; } = new CalculatedFieldCollection();
        public FormattingRuleSheet FormattingRuleSheet { get; } = new FormattingRuleSheet();
        public XRControlStyleSheet StyleSheet { get; } = new XRControlStyleSheet();
        public string StyleSheetPath { get; set; }
        public Dictionary<string, string> Extensions { get; } = new Dictionary<string, string>();

        public bool Landscape { get; set; }
        public Margins Margins { get; set; } = new Margins(100, 100, 100, 100);
        public int PageWidth { get; set; } = 850;
        public int PageHeight { get; set; } = 1100;
        public PaperKind PaperKind { get; set; } = PaperKind.Letter;
        public string PaperName { get; set; }
        public Size PageSize { get { return new Size(PageWidth, PageHeight); } set { PageWidth = value.Width; PageHeight = value.Height; } }
        public ReportUnit ReportUnit { get; set; } = ReportUnit.HundredthsOfAnInch;
        public float Dpi { get; set; } = 100f;

        public ScriptLanguage ScriptLanguage { get; set; } = ScriptLanguage.CSharp;
        public string ScriptsSource { get; set; } = "";
        public string ScriptReferencesString { get; set; }
        public string[] ScriptReferences { get; set; }
        public XRControlScripts Scripts { get; } = new XRControlScripts();

        public bool ShowPrintMarginsWarning { get; set; } = true;
        public bool ShowPrintStatusDialog { get; set; } = true;
        public bool ShowPreviewMarginLines { get; set; } = true;
        public bool DrawGrid { get; set; } = true;
        public bool DrawWatermark { get; set; }
        public bool SnapToGrid { get; set; } = true;
        public float SnapGridSize { get; set; } = 12.5f;
        public bool RequestParameters { get; set; } = true;
        public bool VerticalContentSplitting { get; set; }
        public string Bookmark { get; set; }

        public Font Font { get; set; }
        public Color BackColor { get; set; } = Color.Empty;
        public Color ForeColor { get; set; } = Color.Empty;
        public Color BorderColor { get; set; } = Color.Empty;
        public float BorderWidth { get; set; } = 1f;
        public BorderSide Borders { get; set; }
        public PaddingInfo Padding { get; set; }
        public TextAlignment TextAlignment { get; set; } = TextAlignment.TopLeft;
        public System.Windows.Forms.RightToLeft RightToLeft { get; set; } = System.Windows.Forms.RightToLeft.Inherit;
        public bool RightToLeftLayout { get; set; }
        public bool Visible { get; set; } = true;

        /// <summary>The report whose subreport shows this report, if any.</summary>
        public XtraReport ParentReport { get; internal set; }

        public PrintingSystem PrintingSystem
        {
            get { return printingSystem ?? (printingSystem = new PrintingSystem()); }
        }
        PrintingSystemBase IReport.PrintingSystem => PrintingSystem;

        public ExportOptions ExportOptions => PrintingSystem.ExportOptions;

        /// <summary>The produced document, once CreateDocument has run.</summary>
        public Native.ReportDocument Document { get; internal set; }

        public int RowCount => Document?.DetailRowCount ?? 0;
        public int CurrentRowIndex { get; internal set; } = -1;
        internal object CurrentRow { get; set; }

        public object GetCurrentRow() => CurrentRow;
        public object GetCurrentColumnValue(string columnName) => Native.ReportEngine.GetFieldValue(this, CurrentRow, columnName);
        public T GetCurrentColumnValue<T>(string columnName)
        {
            var v = GetCurrentColumnValue(columnName);
            if (v == null || v is DBNull) return default(T);
            try { return (T)Convert.ChangeType(v, typeof(T)); } catch (Exception) { return default(T); }
        }

        public event ParametersRequestEventHandler ParametersRequestBeforeShow;
        public event ParametersRequestEventHandler ParametersRequestSubmit;
        public event EventHandler ParametersRequestValueChanged;
        public event PrintEventHandler BeforePrint;
        public event EventHandler AfterPrint;
        public event EventHandler DataSourceDemanded;
        public event EventHandler DataSourceRowChanged;

        protected internal virtual void OnParametersRequestBeforeShow(ParametersRequestEventArgs e) => ParametersRequestBeforeShow?.Invoke(this, e);
        protected internal virtual void OnParametersRequestSubmit(ParametersRequestEventArgs e) => ParametersRequestSubmit?.Invoke(this, e);
        protected internal virtual void OnBeforePrint(PrintEventArgs e) => BeforePrint?.Invoke(this, e);
        protected internal virtual void OnAfterPrint(EventArgs e) => AfterPrint?.Invoke(this, e);
        protected internal virtual void OnDataSourceDemanded(EventArgs e) => DataSourceDemanded?.Invoke(this, e);
        protected internal virtual void OnDataSourceRowChanged(EventArgs e) => DataSourceRowChanged?.Invoke(this, e);

        public virtual void BeginInit() { }
        public virtual void EndInit() { }

        /// <summary>Asks for the parameters (raising the request events), runs the report and keeps the result.</summary>
        public void CreateDocument() => CreateDocument(false);

        public void CreateDocument(bool buildPagesInBackground)
        {
            Document = Native.ReportEngine.Run(this, true);
        }

        /// <summary>Makes sure a document exists; asks for parameters only when none was made yet.</summary>
        internal Native.ReportDocument EnsureDocument()
        {
            if (Document == null) CreateDocument();
            return Document;
        }

        public void ShowPreview() => Native.ReportEngine.Show(this, false);
        public void ShowPreview(object lookAndFeel) => ShowPreview();
        public void ShowPreviewDialog() => Native.ReportEngine.Show(this, true);
        public void ShowPreviewDialog(object lookAndFeel) => ShowPreviewDialog();
        public void ShowRibbonPreview() => ShowPreview();
        public void ShowRibbonPreview(object lookAndFeel) => ShowPreview();
        public void ShowRibbonPreviewDialog() => ShowPreviewDialog();
        public void ShowRibbonPreviewDialog(object lookAndFeel) => ShowPreviewDialog();

        /// <summary>Builds the document if needed; no printer is driven.</summary>
        public void Print()
        {
            EnsureDocument();
            PrintingSystem.ExecCommand(PrintingSystemCommand.Print);
        }
        public void Print(string printerName) => Print();
        public bool? PrintDialog() { Print(); return true; }

        public void ExportToPdf(string path) { EnsureDocument(); PrintingSystem.ExportToPdf(path); }
        public void ExportToXls(string path) { EnsureDocument(); PrintingSystem.ExportToXls(path); }
        public void ExportToXlsx(string path) { EnsureDocument(); PrintingSystem.ExportToXlsx(path); }
        public void ExportToCsv(string path) { EnsureDocument(); PrintingSystem.ExportToCsv(path); }
        public void ExportToText(string path) { EnsureDocument(); PrintingSystem.ExportToText(path); }
        public void ExportToHtml(string path) { EnsureDocument(); PrintingSystem.ExportToHtml(path); }

        /// <summary>Report layouts (.repx) are not read by the stand-in; the stream is left as it is.</summary>
        public void LoadLayout(System.IO.Stream stream) { }
        public void LoadLayout(string fileName) { }
        public void SaveLayout(System.IO.Stream stream) { }
        public void SaveLayout(string fileName) { }

        public static XtraReport FromFile(string path, bool loadState) => new XtraReport();

        public void FillDataSource() { }

        public XRControl FindControl(string name, bool ignoreCase)
        {
            foreach (var b in Bands)
            {
                if (string.Equals(b.Name, name, ignoreCase ? StringComparison.OrdinalIgnoreCase : StringComparison.Ordinal)) return b;
                var c = b.FindControl(name, ignoreCase);
                if (c != null) return c;
            }
            return null;
        }

        public override string ToString() => DisplayName ?? Name ?? GetType().Name;
    }

    /// <summary>Shows and prints a report.</summary>
    public partial class ReportPrintTool : PrintTool
    {
        public ReportPrintTool(IReport report) : base(report?.PrintingSystem) { Report = report; }

        public IReport Report { get; }
        public bool AutoShowParametersPanel { get; set; } = true;

        protected override void ShowPreviewCore(bool modal)
        {
            if (Report is XtraReport r) Native.ReportEngine.Show(r, modal);
            else base.ShowPreviewCore(modal);
        }

        public override void Print()
        {
            if (Report is XtraReport r) r.Print(); else base.Print();
        }
    }
}

namespace DevExpress.XtraReports.Native
{
    using DevExpress.XtraReports.UI;

    /// <summary>What running a report produced: text lines and the detail rows.</summary>
    public partial class ReportDocument
    {
        public List<string> Lines { get; } = new List<string>();
        public System.Data.DataTable Rows { get; } = new System.Data.DataTable("Rows");
        public int DetailRowCount { get; internal set; }
        public bool Canceled { get; internal set; }
    }

    public static partial class ReportEngine
    {
        public static ReportDocument Run(XtraReport report, bool requestParameters) => new ReportDocument();
        public static void Show(XtraReport report, bool modal) { }
        public static object GetFieldValue(XtraReport report, object row, string member) => null;
    }
}
