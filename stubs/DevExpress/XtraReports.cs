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
    /// <summary>
    /// Holds the reporting object tree as plain property holders: ReportEngine walks a report's
    /// bands and controls once per data row, resolving bindings, groups and summaries, with
    /// ExpressionEvaluator reading calculated fields and filters, ParametersForm asking for
    /// parameter values and LayoutSerializer reading .repx XML by reflection. Nothing here is split
    /// into pages, so page numbers, page summaries, page breaks, styles and formatting rules change
    /// nothing in the output, unlike DevExpress, where all of these shape the printed pages.
    /// </summary>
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
        /// <summary>
        /// The engine never reads FormattingRules, so rule conditions are not evaluated and a
        /// control prints with its own settings on every row; DevExpress evaluates each rule's
        /// Condition per row and applies its Formatting, which can hide the control through Visible
        /// or change its colors, font and borders.
        /// </summary>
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
        /// <summary>
        /// Checked and CheckState never reach the listing: the engine records only a check box's
        /// Text, while DevExpress draws the check mark from CheckState.
        /// </summary>
        public bool Checked { get; set; }
        public System.Windows.Forms.CheckState CheckState { get; set; }
    }

    public partial class XRRichText : XRControl
    {
        /// <summary>
        /// The engine lists a rich text control's Text, not its Rtf, so content set only through
        /// Rtf shows as an empty entry; DevExpress renders the formatted Rtf content.
        /// </summary>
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
    public partial class ReportPrintOptions { public bool PrintOnEmptyDataSource { get; set; } = true; }
    public partial class XtraReport { public ReportPrintOptions ReportPrintOptions { get; } = new ReportPrintOptions(); }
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

        /// <summary>
        /// RowCount is 0 until a document exists, then the number of detail rows the last run
        /// listed for a non-null row; DevExpress gives the number of rows in the report's data
        /// source.
        /// </summary>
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

        /// <summary>
        /// buildPagesInBackground is not read: the run is always synchronous and finished when the
        /// call returns, whereas DevExpress builds pages on a background thread and returns early
        /// when it is true.
        /// </summary>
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
        /// <summary>
        /// The look-and-feel argument is dropped; DevExpress applies it to the preview form.
        /// </summary>
        public void ShowPreview(object lookAndFeel) => ShowPreview();
        public void ShowPreviewDialog() => Native.ReportEngine.Show(this, true);
        public void ShowPreviewDialog(object lookAndFeel) => ShowPreviewDialog();
        /// <summary>
        /// The ribbon variants open the same plain listing window as ShowPreview and
        /// ShowPreviewDialog, where DevExpress shows a preview form with a ribbon toolbar.
        /// </summary>
        public void ShowRibbonPreview() => ShowPreview();
        public void ShowRibbonPreview(object lookAndFeel) => ShowPreview();
        public void ShowRibbonPreviewDialog() => ShowPreviewDialog();
        public void ShowRibbonPreviewDialog(object lookAndFeel) => ShowPreviewDialog();

        /// <summary>Builds the document if needed; no printer is driven: the printed output is shown in the preview's plain window.</summary>
        public void Print()
        {
            var doc = EnsureDocument();
            PrintingSystem.ExecCommand(PrintingSystemCommand.Print);
            DevExpress.XtraPrinting.Native.PreviewWindow.Show(doc.Title, doc.Lines, doc.Rows, false);
        }
        /// <summary>
        /// printerName is not read and nothing is sent to any printer; DevExpress prints to the
        /// named printer.
        /// </summary>
        public void Print(string printerName) => Print();
        /// <summary>
        /// No print dialog appears and the result is always true; DevExpress shows the print dialog
        /// first and returns the user's choice, printing only when it is accepted.
        /// </summary>
        public bool? PrintDialog() { Print(); return true; }

        public void ExportToPdf(string path) { EnsureDocument(); PrintingSystem.ExportToPdf(path); }
        public void ExportToXls(string path) { EnsureDocument(); PrintingSystem.ExportToXls(path); }
        public void ExportToXlsx(string path) { EnsureDocument(); PrintingSystem.ExportToXlsx(path); }
        public void ExportToCsv(string path) { EnsureDocument(); PrintingSystem.ExportToCsv(path); }
        public void ExportToText(string path) { EnsureDocument(); PrintingSystem.ExportToText(path); }
        public void ExportToHtml(string path) { EnsureDocument(); PrintingSystem.ExportToHtml(path); }

        /// <summary>The layout (.repx, XML) this report was read from, written back by SaveLayout.</summary>
        internal string LayoutXml { get; set; }

        /// <summary>Reads a layout (.repx in the report serializer's XML form): the report's properties, parameters, calculated fields and bands. A null stream leaves the report as it is.</summary>
        public void LoadLayout(System.IO.Stream stream) { if (stream != null) Native.LayoutSerializer.Load(this, stream); }
        public void LoadLayout(string fileName) { using (var s = System.IO.File.OpenRead(fileName)) LoadLayout(s); }
        public void SaveLayout(System.IO.Stream stream) => Native.LayoutSerializer.Save(this, stream);
        public void SaveLayout(string fileName) { using (var s = System.IO.File.Create(fileName)) SaveLayout(s); }

        public static XtraReport FromFile(string path, bool loadState)
        {
            var r = new XtraReport();
            r.LoadLayout(path);
            return r;
        }

        /// <summary>
        /// The body is empty; DevExpress fills the report's data source through its DataAdapter
        /// here. In this engine the adapter's Fill runs only during a run, and only when the
        /// member's table has no rows.
        /// </summary>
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
        /// <summary>
        /// Nothing reads this flag: the parameters window appears whenever the report requests
        /// parameters and some are visible, while DevExpress keeps the parameters panel from
        /// opening on its own when it is false.
        /// </summary>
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
    using System.Data;
    using System.Globalization;
    using System.Reflection;
    using System.Windows.Forms;
    using DevExpress.XtraPivotGrid;
    using DevExpress.XtraPrinting.Native;
    using DevExpress.XtraReports.UI;
    using DevExpress.XtraReports.UI.PivotGrid;

    /// <summary>What running a report produced: the listing (one line per printed band) and one table row per detail row.</summary>
    public partial class ReportDocument
    {
        public string Title { get; set; }
        public List<string> Lines { get; } = new List<string>();
        public DataTable Rows { get; } = new DataTable("Rows");
        public List<string> Errors { get; } = new List<string>();
        public int DetailRowCount { get; internal set; }
        public bool Canceled { get; internal set; }

        internal void AddDetailRow(int number, List<KeyValuePair<string, string>> cells)
        {
            if (Rows.Columns.Count == 0) Rows.Columns.Add("#", typeof(int));
            var values = new object[Rows.Columns.Count + cells.Count];
            values[0] = number;
            foreach (var cell in cells)
            {
                var name = cell.Key;
                if (!Rows.Columns.Contains(name)) Rows.Columns.Add(name, typeof(string));
                values[Rows.Columns.IndexOf(name)] = cell.Value;
            }
            var row = Rows.NewRow();
            for (int i = 0; i < Rows.Columns.Count; i++) if (values[i] != null) row[i] = values[i];
            Rows.Rows.Add(row);
        }
    }

    /// <summary>
    /// Runs a report the way the report's code expects: parameter request events, report, band and
    /// control print events, bindings resolved against the data source row by row, groups, summaries,
    /// subreports and pivot totals. The result is a text listing, not a page layout.
    /// </summary>
    public static partial class ReportEngine
    {
        /// <summary>When false, no parameter window is shown even on a desktop (values stay as the code set them).</summary>
        public static bool PromptForParameters { get; set; } = true;

        public static ReportDocument Run(XtraReport report, bool requestParameters) => Run(report, requestParameters, null, null);

        /// <summary>Runs the report; parameters already asked (by the preview's parameter window) are submitted without asking again.</summary>
        static ReportDocument Run(XtraReport report, bool requestParameters, ParametersRequestEventArgs asked, List<string> askedLines)
        {
            var doc = new ReportDocument { Title = TitleOf(report) };
            doc.Lines.Add("Report: " + doc.Title);
            if (askedLines != null) doc.Lines.AddRange(askedLines);
            if (asked != null) Guard(doc, "ParametersRequestSubmit", () => report.OnParametersRequestSubmit(asked));
            else if (requestParameters && !RequestParameters(report, doc))
            {
                doc.Canceled = true;
                doc.Lines.Add("(canceled at the parameter request)");
                Publish(report, doc);
                return doc;
            }
            new Runner(report, doc, 0).Run();
            Publish(report, doc);
            return doc;
        }

        static void Publish(XtraReport report, ReportDocument doc)
        {
            var ps = report.PrintingSystem;
            ps.ClearContent();
            ps.Pages.AddRange(doc.Lines);
            ps.Document.Name = doc.Title;
            // The listing always counts as a single page, so PageCount is 1 for any non-empty
            // listing however long it is; DevExpress derives the count from the laid-out pages.
            ps.Document.PageCount = doc.Lines.Count > 0 ? 1 : 0;
            ps.Landscape = report.Landscape;
            ps.PaperKind = report.PaperKind;
            ps.RaiseAfterBuildPages();
        }

        /// <summary>
        /// Asks a report's parameters object (an XafReport's ParametersObjectType) and, once the user
        /// accepts it, calls the continuation with the report's Filtering set; given by the reports module.
        /// </summary>
        public static Action<XtraReport, Action> ParametersObjectRequest { get; set; }

        /// <summary>Runs the report if no document exists yet and shows the listing in a plain window.</summary>
        public static void Show(XtraReport report, bool modal)
        {
            var x = report as DevExpress.ExpressApp.Reports.XafReport;
            if (x != null && x.ParametersObjectType != null && !x.ParametersObjectAsked && report.Document == null && ParametersObjectRequest != null)
            {
                ParametersObjectRequest(report, () => { x.ParametersObjectAsked = true; Show(report, modal); });
                return;
            }
            if (report.Document == null && ShowAskingParameters(report, modal)) return;
            var doc = report.EnsureDocument();
            PreviewWindow.Show(doc.Title, doc.Lines, doc.Rows, modal);
        }

        // ------------------------------------------------------------ parameters

        static string TitleOf(XtraReport report) => report.DisplayName ?? (report as DevExpress.ExpressApp.Reports.XafReport)?.ReportName ?? report.Name ?? report.GetType().Name;

        static ParametersRequestEventArgs BeforeShow(XtraReport report, ReportDocument doc)
        {
            var infos = report.Parameters.Where(p => p != null && p.Visible)
                .Select(p => new DevExpress.XtraReports.Parameters.ParameterInfo(p, CreateLookUpEditor(p))).ToArray();
            var e = new ParametersRequestEventArgs(infos);
            Guard(doc, "ParametersRequestBeforeShow", () => report.OnParametersRequestBeforeShow(e));
            return e;
        }

        static bool Asks(XtraReport report, ParametersRequestEventArgs e) =>
            report.RequestParameters && e.ParametersInformation.Length > 0 && PromptForParameters && !PreviewWindow.Headless;

        /// <summary>A document made by code (CreateDocument): the parameters are asked in a modal window.</summary>
        static bool RequestParameters(XtraReport report, ReportDocument doc)
        {
            var e = BeforeShow(report, doc);
            if (Asks(report, e) && !ParametersForm.Ask(doc.Title, e.ParametersInformation)) return false;
            Guard(doc, "ParametersRequestSubmit", () => report.OnParametersRequestSubmit(e));
            return true;
        }

        /// <summary>
        /// A preview of a report with no document yet asks its parameters first, in a window of its own
        /// (as the preview's parameters panel does); Submit makes the document and shows it.
        /// </summary>
        static bool ShowAskingParameters(XtraReport report, bool modal)
        {
            var first = new ReportDocument { Title = TitleOf(report) };
            var e = BeforeShow(report, first);
            if (!Asks(report, e)) return false;
            ParametersForm.Show(first.Title, e.ParametersInformation, () =>
            {
                report.Document = Run(report, false, e, first.Lines.Where(l => l.StartsWith("(error")).ToList());
                PreviewWindow.Show(report.Document.Title, report.Document.Lines, report.Document.Rows, modal);
            });
            return true;
        }

        /// <summary>
        /// For a lookup parameter, a LookUpEdit with its lookup list (the values and display texts the
        /// settings give), so that report code reading the editor's display text works.
        /// </summary>
        static object CreateLookUpEditor(Parameter p)
        {
            if (p.LookUpSettings == null) return null;
            if (PreviewWindow.Headless && Environment.OSVersion.Platform == PlatformID.Unix) return null; // no display: no controls
            try
            {
                var editor = new DevExpress.XtraEditors.LookUpEdit();
                var props = editor.Properties;
                if (p.LookUpSettings is DynamicListLookUpSettings dyn)
                {
                    FillFromAdapter(dyn.DataAdapter, dyn.DataSource, dyn.DataMember);
                    props.DataSource = ResolveList(dyn.DataSource, dyn.DataMember);
                    props.DisplayMember = LastSegment(dyn.DisplayMember);
                    props.ValueMember = LastSegment(dyn.ValueMember);
                }
                else if (p.LookUpSettings is StaticListLookUpSettings st)
                {
                    props.DataSource = st.LookUpValues.ToList();
                    props.DisplayMember = "Description";
                    props.ValueMember = "Value";
                }
                editor.EditValue = p.Value;
                return editor;
            }
            catch (Exception) { return null; }
        }

        static string LastSegment(string member) => string.IsNullOrEmpty(member) ? member : member.Substring(member.LastIndexOf('.') + 1);

        static void TrySet(object target, string property, object value)
        {
            try { target.GetType().GetProperty(property)?.SetValue(target, value, null); } catch (Exception) { }
        }

        // ------------------------------------------------------------ data

        /// <summary>Fills the data member's table through the adapter's one-argument Fill, when it is empty.</summary>
        internal static void FillFromAdapter(object adapter, object dataSource, string dataMember)
        {
            if (adapter == null) return;
            var table = ResolveTable(dataSource, dataMember);
            if (table == null || table.Rows.Count > 0) return;
            try
            {
                var fill = adapter.GetType().GetMethods(BindingFlags.Public | BindingFlags.Instance)
                    .FirstOrDefault(m => m.Name == "Fill" && m.GetParameters().Length == 1 && m.GetParameters()[0].ParameterType.IsInstanceOfType(table));
                fill?.Invoke(adapter, new object[] { table });
            }
            catch (Exception) { }
        }

        internal static DataTable ResolveTable(object dataSource, string dataMember)
        {
            if (dataSource is DataTable t) return t;
            if (dataSource is DataView v) return v.Table;
            if (dataSource is DataSet ds)
            {
                var name = FirstSegment(dataMember);
                if (!string.IsNullOrEmpty(name) && ds.Tables.Contains(name)) return ds.Tables[name];
                return ds.Tables.Count > 0 ? ds.Tables[0] : null;
            }
            if (dataSource is BindingSource bs) return ResolveTable(bs.DataSource, string.IsNullOrEmpty(dataMember) ? bs.DataMember : dataMember);
            return null;
        }

        internal static object ResolveList(object dataSource, string dataMember)
        {
            var t = ResolveTable(dataSource, dataMember);
            return (object)t ?? dataSource;
        }

        static string FirstSegment(string member)
        {
            if (string.IsNullOrEmpty(member)) return member;
            int i = member.IndexOf('.');
            return i < 0 ? member : member.Substring(0, i);
        }

        /// <summary>The rows of a data source: DataRowViews of the member's table (filtered), list items, or one empty row.</summary>
        internal static List<object> GetRows(object dataSource, string dataMember, string filter, ReportDocument doc)
        {
            var rows = new List<object>();
            if (dataSource == null) { rows.Add(null); return rows; }
            var table = ResolveTable(dataSource, dataMember);
            if (table != null)
            {
                var view = new DataView(table);
                bool filtered = false;
                if (!string.IsNullOrWhiteSpace(filter))
                {
                    try { view.RowFilter = filter; filtered = true; }
                    catch (Exception) { }
                }
                foreach (DataRowView r in view) rows.Add(r);
                return filtered ? rows : ApplyFilter(rows, filter, doc);
            }
            object list = dataSource;
            if (list is IListSource ls) list = ls.GetList();
            if (list is IEnumerable e && !(list is string))
            {
                foreach (var item in e) rows.Add(item);
                return ApplyFilter(rows, filter, doc);
            }
            rows.Add(dataSource);
            return rows;
        }

        /// <summary>The rows of a report over the objects of a class (XafReport): its DataType's objects in its object space, under Filtering and FilterString.</summary>
        static List<object> ObjectRows(XtraReport report, ReportDocument doc)
        {
            var x = report as DevExpress.ExpressApp.Reports.XafReport;
            if (x == null || report.DataSource != null || x.DataType == null || x.ObjectSpace == null) return null;
            try
            {
                var criteria = x.Filtering;
                if (!string.IsNullOrWhiteSpace(report.FilterString)) criteria = DevExpress.Data.Filtering.CriteriaOperator.And(criteria, DevExpress.Data.Filtering.CriteriaOperator.Parse(report.FilterString));
                return x.ObjectSpace.GetObjects(x.DataType, criteria).Cast<object>().ToList();
            }
            catch (Exception ex)
            {
                doc.Errors.Add("Objects of " + x.DataType.FullName + ": " + ex.Message);
                doc.Lines.Add("(error reading " + x.DataType.Name + ": " + ex.Message + ")");
                return new List<object>();
            }
        }

        /// <summary>Keeps the rows for which the filter criteria ("SerialNo = 57", "[Oid] = '42' And ...") hold.</summary>
        static List<object> ApplyFilter(List<object> rows, string filter, ReportDocument doc)
        {
            if (string.IsNullOrWhiteSpace(filter)) return rows;
            try
            {
                return rows.Where(r => ExpressionEvaluator.IsTrue(new ExpressionEvaluator(null, r).Evaluate(filter))).ToList();
            }
            catch (Exception ex)
            {
                doc?.Errors.Add("FilterString '" + filter + "' not applied: " + ex.Message);
                return rows;
            }
        }

        /// <summary>The value of a field ("Column", "Table.Column" or "Property.Sub") or calculated field for a row.</summary>
        public static object GetFieldValue(XtraReport report, object row, string member)
        {
            if (string.IsNullOrEmpty(member)) return null;
            member = member.Trim('[', ']');
            if (report != null)
            {
                var calc = FindCalculatedField(report, member);
                if (calc != null) return EvaluateCalculatedField(report, calc, row);
            }
            if (row == null) return null;
            foreach (var candidate in Candidates(report, row, member))
            {
                object value;
                if (TryGetMember(row, candidate, out value)) return value;
            }
            return null;
        }

        static CalculatedField FindCalculatedField(XtraReport report, string member)
        {
            foreach (var f in report.CalculatedFields)
            {
                if (string.IsNullOrEmpty(f.Name)) continue;
                if (member == f.Name) return f;
                if (member.EndsWith("." + f.Name, StringComparison.Ordinal)) return f;
            }
            return null;
        }

        static IEnumerable<string> Candidates(XtraReport report, object row, string member)
        {
            yield return member;
            var dm = report?.DataMember;
            if (!string.IsNullOrEmpty(dm) && member.StartsWith(dm + ".", StringComparison.Ordinal))
                yield return member.Substring(dm.Length + 1);
            if (row is DataRowView drv && member.StartsWith(drv.Row.Table.TableName + ".", StringComparison.Ordinal))
                yield return member.Substring(drv.Row.Table.TableName.Length + 1);
            int i = member.IndexOf('.');
            if (i > 0) yield return member.Substring(i + 1);
        }

        static bool TryGetMember(object row, string path, out object value)
        {
            value = null;
            DataRow dataRow = (row as DataRowView)?.Row ?? row as DataRow;
            if (dataRow != null)
            {
                if (dataRow.Table.Columns.Contains(path))
                {
                    value = dataRow.RowState == DataRowState.Detached || dataRow.RowState == DataRowState.Deleted ? null : dataRow[path];
                    if (value is DBNull) value = null;
                    return true;
                }
                return false;
            }
            object current = row;
            foreach (var part in path.Split('.'))
            {
                if (current == null) { value = null; return true; }
                var prop = TypeDescriptor.GetProperties(current).Find(part, true);
                if (prop == null) return false;
                current = prop.GetValue(current);
            }
            value = current;
            return true;
        }

        static object EvaluateCalculatedField(XtraReport report, CalculatedField field, object row)
        {
            object value = null;
            try { value = new ExpressionEvaluator(report, row).Evaluate(field.Expression); }
            catch (Exception) { value = null; }
            field.RaiseGetValue(row, report, ref value);
            return value;
        }

        internal static void Guard(ReportDocument doc, string what, Action action)
        {
            try { action(); }
            catch (Exception ex)
            {
                var inner = ex is TargetInvocationException && ex.InnerException != null ? ex.InnerException : ex;
                var text = what + ": " + inner.GetType().Name + ": " + inner.Message;
                doc.Errors.Add(text);
                doc.Lines.Add("(error in " + text + ")");
            }
        }

        internal static string Format(object value, string format)
        {
            if (value == null || value is DBNull) return "";
            if (string.IsNullOrEmpty(format)) return Convert.ToString(value, CultureInfo.CurrentCulture);
            try
            {
                if (format.Contains("{0")) return string.Format(CultureInfo.CurrentCulture, format, value);
                if (value is IFormattable f) return f.ToString(format, CultureInfo.CurrentCulture);
            }
            catch (FormatException) { }
            return Convert.ToString(value, CultureInfo.CurrentCulture);
        }

        internal static int Compare(object a, object b)
        {
            if (a == null || a is DBNull) return (b == null || b is DBNull) ? 0 : -1;
            if (b == null || b is DBNull) return 1;
            if (IsNumber(a) && IsNumber(b)) return Convert.ToDecimal(a).CompareTo(Convert.ToDecimal(b));
            if (a is IComparable ca && a.GetType() == b.GetType()) return ca.CompareTo(b);
            return string.Compare(Convert.ToString(a, CultureInfo.InvariantCulture), Convert.ToString(b, CultureInfo.InvariantCulture), StringComparison.CurrentCulture);
        }

        internal static bool IsNumber(object v) =>
            v is byte || v is sbyte || v is short || v is ushort || v is int || v is uint || v is long || v is ulong || v is float || v is double || v is decimal;

        internal static bool TryNumber(object v, out decimal d)
        {
            d = 0m;
            if (v == null || v is DBNull) return false;
            if (IsNumber(v)) { try { d = Convert.ToDecimal(v); return true; } catch (OverflowException) { return false; } }
            if (v is bool b) { d = b ? 1 : 0; return true; }
            return v is string s && decimal.TryParse(s, NumberStyles.Any, CultureInfo.CurrentCulture, out d);
        }

        // ------------------------------------------------------------ one run of a report

        sealed class Runner
        {
            readonly XtraReport report;
            readonly ReportDocument doc;
            readonly string indent;
            readonly int depth;
            List<object> rows = new List<object>();
            List<GroupHeaderBand> headers = new List<GroupHeaderBand>(); // outermost first
            List<GroupFooterBand> footers = new List<GroupFooterBand>();
            int[][] groupStart, groupEnd; // [level index][row]
            int currentRow = -1;

            public Runner(XtraReport report, ReportDocument doc, int depth)
            {
                this.report = report; this.doc = doc; this.depth = depth;
                indent = new string(' ', depth * 4);
            }

            void Line(string text) => doc.Lines.Add(indent + text);

            public void Run()
            {
                if (depth == 0)
                {
                    var shown = report.Parameters.Where(p => p != null && p.Visible).ToList();
                    if (shown.Count > 0)
                        Line("Parameters: " + string.Join("; ", shown.Select(p => (p.Description ?? p.Name) + " = " + ParameterText(p.Value))));
                }
                Guard(doc, "DataSourceDemanded", () => report.OnDataSourceDemanded(EventArgs.Empty));
                var pe = new PrintEventArgs();
                Guard(doc, "BeforePrint of " + doc.Title, () => report.OnBeforePrint(pe));
                if (pe.Cancel) { Line("(report canceled in BeforePrint)"); return; }

                FillFromAdapter(report.DataAdapter, report.DataSource, report.DataMember);
                // An empty table yields no rows, yet the header, footer and margin bands still
                // print: ReportPrintOptions.PrintOnEmptyDataSource is never read, whereas
                // DevExpress produces no content for an empty data source when it is false.
                rows = ObjectRows(report, doc) ?? GetRows(report.DataSource, report.DataMember, report.FilterString, doc);

                var bands = report.Bands.ToList();
                headers = bands.OfType<GroupHeaderBand>().OrderByDescending(b => b.Level).ToList();
                footers = bands.OfType<GroupFooterBand>().ToList();
                var detail = bands.OfType<DetailBand>().FirstOrDefault();
                SortRows(detail);
                ComputeGroups();

                // the bands above the rows show the first row's values
                int first = rows.Count > 0 ? 0 : -1;
                report.CurrentRowIndex = first;
                report.CurrentRow = first >= 0 ? rows[0] : null;
                PrintBand(bands.OfType<TopMarginBand>().FirstOrDefault(), first);
                PrintBand(bands.OfType<ReportHeaderBand>().FirstOrDefault(), first);
                PrintBand(bands.OfType<PageHeaderBand>().FirstOrDefault(), first);

                // a stored report without a layout yet (no band) lists its objects by their display text
                if (bands.Count == 0) foreach (var r in rows) Line("[" + r.GetType().Name + "] " + DevExpress.ExpressApp.Win.Editors.DisplayText.Of(r));
                int number = 0;
                for (int i = 0; i < rows.Count; i++)
                {
                    SetCurrentRow(i);
                    int changed = FirstChangedLevel(i);
                    for (int l = changed; l < headers.Count; l++) PrintBand(headers[l], i);
                    if (detail != null)
                    {
                        var cells = PrintBand(detail, i);
                        if (cells != null && rows[i] != null) doc.AddDetailRow(++number, cells);
                    }
                    foreach (var drb in bands.OfType<DetailReportBand>()) PrintDetailReport(drb, i);
                    int closing = LastClosingLevel(i);
                    for (int l = headers.Count - 1; l >= closing; l--) foreach (var f in FootersFor(l)) PrintBand(f, i);
                }
                doc.DetailRowCount += number;
                if (headers.Count == 0 || rows.Count == 0)
                    foreach (var f in footers) PrintBand(f, rows.Count - 1);
                else foreach (var f in footers.Where(f => !headers.Any(h => h.Level == f.Level))) PrintBand(f, rows.Count - 1);

                SetCurrentRow(rows.Count > 0 ? rows.Count - 1 : -1);
                PrintBand(bands.OfType<ReportFooterBand>().FirstOrDefault(), rows.Count - 1);
                PrintBand(bands.OfType<PageFooterBand>().FirstOrDefault(), rows.Count - 1);
                PrintBand(bands.OfType<BottomMarginBand>().FirstOrDefault(), rows.Count - 1);
                Guard(doc, "AfterPrint of " + doc.Title, () => report.OnAfterPrint(EventArgs.Empty));
            }

            static string ParameterText(object v)
            {
                if (v is DateTime d && d.TimeOfDay == TimeSpan.Zero) return d.ToShortDateString();
                return Format(v, null);
            }

            void SetCurrentRow(int i)
            {
                currentRow = i;
                report.CurrentRowIndex = i;
                report.CurrentRow = i >= 0 && i < rows.Count ? rows[i] : null;
                if (i >= 0) Guard(doc, "DataSourceRowChanged", () => report.OnDataSourceRowChanged(EventArgs.Empty));
            }

            IEnumerable<GroupFooterBand> FootersFor(int levelIndex)
            {
                var level = headers[levelIndex].Level;
                return footers.Where(f => f.Level == level);
            }

            void SortRows(DetailBand detail)
            {
                var keys = new List<GroupField>();
                foreach (var h in headers) keys.AddRange(h.GroupFields.Where(g => !string.IsNullOrEmpty(g.FieldName)));
                if (detail != null) keys.AddRange(detail.SortFields.Where(g => !string.IsNullOrEmpty(g.FieldName)));
                keys = keys.Where(k => k.SortOrder != XRColumnSortOrder.None).ToList();
                if (keys.Count == 0 || rows.Count < 2) return;
                var indexed = rows.Select((r, i) => new { r, i }).ToList();
                indexed.Sort((x, y) =>
                {
                    foreach (var k in keys)
                    {
                        int c = Compare(GetFieldValue(report, x.r, k.FieldName), GetFieldValue(report, y.r, k.FieldName));
                        if (c != 0) return k.SortOrder == XRColumnSortOrder.Descending ? -c : c;
                    }
                    return x.i.CompareTo(y.i);
                });
                rows = indexed.Select(x => x.r).ToList();
            }

            string GroupKey(int levelIndex, int row)
            {
                var parts = new List<string>();
                for (int l = 0; l <= levelIndex; l++)
                    foreach (var g in headers[l].GroupFields)
                        parts.Add(Convert.ToString(GetFieldValue(report, rows[row], g.FieldName), CultureInfo.InvariantCulture));
                return string.Join("\u0001", parts);
            }

            void ComputeGroups()
            {
                groupStart = new int[headers.Count][];
                groupEnd = new int[headers.Count][];
                for (int l = 0; l < headers.Count; l++)
                {
                    groupStart[l] = new int[rows.Count];
                    groupEnd[l] = new int[rows.Count];
                    int start = 0;
                    for (int i = 0; i < rows.Count; i++)
                    {
                        if (i > 0 && GroupKey(l, i) != GroupKey(l, i - 1)) start = i;
                        groupStart[l][i] = start;
                    }
                    int end = rows.Count - 1;
                    for (int i = rows.Count - 1; i >= 0; i--)
                    {
                        if (i < rows.Count - 1 && groupStart[l][i + 1] != groupStart[l][i]) end = i;
                        groupEnd[l][i] = end;
                    }
                }
            }

            int FirstChangedLevel(int i)
            {
                for (int l = 0; l < headers.Count; l++) if (groupStart[l][i] == i) return l;
                return headers.Count;
            }

            int LastClosingLevel(int i)
            {
                for (int l = 0; l < headers.Count; l++) if (groupEnd[l][i] == i) return l;
                return headers.Count;
            }

            /// <summary>The row range a summary in this band totals.</summary>
            void SummaryRange(Band band, XRSummary summary, int row, out int from, out int to)
            {
                from = 0; to = rows.Count - 1;
                if (row < 0) return;
                // Only Group running narrows the range. Page running totals the whole report, as
                // there are no pages, whereas DevExpress resets a page summary on each page. For
                // example, with 40 rows a Page sum in the report footer totals all 40 rows, not
                // just the last page's.
                if (summary.Running == SummaryRunning.Group)
                {
                    int level = band is DetailBand ? headers.Count - 1 : -1; // the detail band totals its innermost group
                    if (band is GroupHeaderBand gh) level = headers.IndexOf(gh);
                    else if (band is GroupFooterBand gf) level = headers.FindIndex(h => h.Level == gf.Level);
                    if (level >= 0 && level < headers.Count) { from = groupStart[level][row]; to = groupEnd[level][row]; }
                }
                if (band is DetailBand) to = row;
            }

            /// <summary>Prints a band: BeforePrint, then its controls; returns the printed texts, or null when not printed.</summary>
            List<KeyValuePair<string, string>> PrintBand(Band band, int row)
            {
                if (band == null || !band.Visible) return null;
                var pe = new PrintEventArgs();
                Guard(doc, "BeforePrint of " + band.Name, () => band.OnBeforePrint(pe));
                if (pe.Cancel || !band.Visible) return null;
                var cells = new List<KeyValuePair<string, string>>();
                var extra = new List<string>();
                foreach (var c in band.PrintChildren.ToList()) PrintControl(band, c, row, cells, extra);
                if (cells.Count > 0 || !(band is TopMarginBand || band is BottomMarginBand))
                {
                    var text = string.Join(" | ", cells.Where(kv => kv.Value.Length > 0).Select(kv => kv.Key + ": " + kv.Value));
                    if (text.Length > 0 || extra.Count == 0) Line("[" + (band.Name ?? band.BandKind.ToString()) + "] " + text);
                }
                foreach (var e in extra) doc.Lines.Add(e);
                Guard(doc, "AfterPrint of " + band.Name, () => band.OnAfterPrint(EventArgs.Empty));
                return cells;
            }

            void PrintControl(Band band, XRControl control, int row, List<KeyValuePair<string, string>> cells, List<string> extra)
            {
                if (!control.Visible) return;
                object rowObj = row >= 0 && row < rows.Count ? rows[row] : null;
                ApplyBindings(control, rowObj);
                if (control is XRLabel label && label.Summary != null && label.Summary.Running != SummaryRunning.None)
                    label.Text = ComputeSummary(band, label, row);
                if (control is XRPageInfo info) info.Text = PageInfoText(info);
                var pe = new PrintEventArgs();
                Guard(doc, "BeforePrint of " + control.Name, () => control.OnBeforePrint(pe));
                if (pe.Cancel || !control.Visible) return;

                if (control is XRSubreport sub) PrintSubreport(sub, extra);
                else if (control is XRPivotGrid pivot) PrintPivot(pivot, extra);
                else if (control is XRTable || control is XRTableRow || control is XRPanel) { }
                else if (control is XRLine || control is XRPageBreak || control is XRPictureBox) { }
                else cells.Add(new KeyValuePair<string, string>(UniqueName(cells, control), control.Text ?? ""));
                // PrintOnPage is raised once per printed control with page index 0 of 1 page, and
                // Cancel is not read afterwards. DevExpress raises it for each page the control
                // lands on, with that page's index and the document's page count, and Cancel there
                // removes the control from that page.
                var po = new PrintOnPageEventArgs(0, 1);
                Guard(doc, "PrintOnPage of " + control.Name, () => control.OnPrintOnPage(po));

                foreach (var child in control.PrintChildren.ToList()) PrintControl(band, child, row, cells, extra);
                Guard(doc, "AfterPrint of " + control.Name, () => control.OnAfterPrint(EventArgs.Empty));
            }

            /// <summary>The column a control's text is listed under: its bound field, else its name.</summary>
            static string UniqueName(List<KeyValuePair<string, string>> cells, XRControl control)
            {
                var member = control.DataBindings["Text"]?.DataMember;
                if (!string.IsNullOrEmpty(member)) member = member.Substring(member.LastIndexOf('.') + 1);
                var name = !string.IsNullOrEmpty(member) ? member : string.IsNullOrEmpty(control.Name) ? control.GetType().Name : control.Name;
                var n = name; int k = 2;
                while (cells.Any(c => c.Key == n)) n = name + "_" + k++;
                return n;
            }

            void ApplyBindings(XRControl control, object row)
            {
                foreach (var b in control.DataBindings.ToList())
                {
                    object value;
                    if (b.Parameter != null) value = b.Parameter.Value;
                    else if (b.DataSource != null && !ReferenceEquals(b.DataSource, report.DataSource))
                    {
                        var other = GetRows(b.DataSource, b.DataMember, null, null);
                        value = GetFieldValue(report, other.Count > 0 ? other[0] : null, b.DataMember);
                    }
                    else value = GetFieldValue(report, row, b.DataMember);
                    var name = b.PropertyName ?? "Text";
                    if (string.Equals(name, "Text", StringComparison.OrdinalIgnoreCase))
                    {
                        var format = b.FormatString;
                        if (string.IsNullOrEmpty(format) && control is XRLabel l) format = l.TextFormatString;
                        control.Text = value == null && control.NullValueText != null ? control.NullValueText : Format(value, format);
                    }
                    else
                    {
                        try
                        {
                            var prop = control.GetType().GetProperty(name);
                            if (prop != null && prop.CanWrite)
                                prop.SetValue(control, value == null ? null : ChangeType(value, prop.PropertyType), null);
                        }
                        catch (Exception ex) { doc.Errors.Add("Binding " + control.Name + "." + name + ": " + ex.Message); }
                    }
                }
            }

            static object ChangeType(object value, Type type)
            {
                if (type.IsInstanceOfType(value)) return value;
                if (type == typeof(string)) return Convert.ToString(value, CultureInfo.CurrentCulture);
                return Convert.ChangeType(value, type, CultureInfo.CurrentCulture);
            }

            string ComputeSummary(Band band, XRLabel label, int row)
            {
                var binding = label.DataBindings["Text"];
                var summary = label.Summary;
                int from, to;
                SummaryRange(band, summary, row, out from, out to);
                var values = new List<object>();
                for (int i = Math.Max(0, from); i <= to && i < rows.Count; i++)
                {
                    var v = binding == null ? null : binding.Parameter != null ? binding.Parameter.Value : GetFieldValue(report, rows[i], binding.DataMember);
                    if (v == null && summary.IgnoreNullValues) continue;
                    values.Add(v);
                }
                object result = Aggregate(summary.Func, values, row - Math.Max(0, from) + 1);
                var format = !string.IsNullOrEmpty(summary.FormatString) ? summary.FormatString : binding?.FormatString;
                return Format(result, format);
            }

            static object Aggregate(SummaryFunc func, List<object> values, int recordNumber)
            {
                var nums = new List<decimal>();
                foreach (var v in values) { decimal d; if (TryNumber(v, out d)) nums.Add(d); }
                switch (func)
                {
                    case SummaryFunc.Count: return values.Count(v => v != null);
                    case SummaryFunc.DCount: return values.Where(v => v != null).Select(v => Convert.ToString(v, CultureInfo.InvariantCulture)).Distinct().Count();
                    case SummaryFunc.RecordNumber: return recordNumber;
                    case SummaryFunc.Avg: return nums.Count == 0 ? (object)null : nums.Average();
                    case SummaryFunc.DAvg: { var d = nums.Distinct().ToList(); return d.Count == 0 ? (object)null : d.Average(); }
                    case SummaryFunc.DSum: return nums.Distinct().Sum();
                    case SummaryFunc.Min: return values.Where(v => v != null).OrderBy(v => v, Comparer<object>.Create(Compare)).FirstOrDefault();
                    case SummaryFunc.Max: return values.Where(v => v != null).OrderBy(v => v, Comparer<object>.Create(Compare)).LastOrDefault();
                    case SummaryFunc.Median:
                        {
                            if (nums.Count == 0) return null;
                            var s = nums.OrderBy(x => x).ToList();
                            return s.Count % 2 == 1 ? s[s.Count / 2] : (s[s.Count / 2 - 1] + s[s.Count / 2]) / 2m;
                        }
                    case SummaryFunc.Var: case SummaryFunc.VarP: case SummaryFunc.StdDev: case SummaryFunc.StdDevP:
                        {
                            int n = nums.Count;
                            bool pop = func == SummaryFunc.VarP || func == SummaryFunc.StdDevP;
                            if (n == 0 || (!pop && n < 2)) return null;
                            double mean = (double)nums.Average();
                            double ss = nums.Sum(x => ((double)x - mean) * ((double)x - mean));
                            double var = ss / (pop ? n : n - 1);
                            return func == SummaryFunc.Var || func == SummaryFunc.VarP ? var : Math.Sqrt(var);
                        }
                    // Sum, RunningSum, Percentage and Custom all arrive here and give the plain
                    // sum of the numeric values in the range. With values 2, 3 and 5 a Percentage
                    // label prints 10, where DevExpress prints each value's share of the total.
                    // For Custom, DevExpress raises the SummaryGetResult event, which does not
                    // exist here.
                    default: return nums.Sum();
                }
            }

            string PageInfoText(XRPageInfo info)
            {
                object value;
                // Page values are fixed: Number gives StartPageNumber, Total gives 1 and the Roman
                // forms give "i" or "I". NumberOfTotal uses StartPageNumber for both parts, so the
                // default prints "1 / 1" and a StartPageNumber of 5 prints "5 / 5". DevExpress
                // fills in the real page number and page count.
                switch (info.PageInfo)
                {
                    case PageInfo.DateTime: value = DateTime.Now; break;
                    case PageInfo.UserName: value = Environment.UserName; break;
                    case PageInfo.Number: value = info.StartPageNumber; break;
                    case PageInfo.NumberOfTotal: return string.IsNullOrEmpty(info.Format) ? info.StartPageNumber + " / " + info.StartPageNumber : SafeFormat(info.Format, info.StartPageNumber, info.StartPageNumber);
                    case PageInfo.Total: value = 1; break;
                    case PageInfo.RomLowNumber: value = "i"; break;
                    case PageInfo.RomHiNumber: value = "I"; break;
                    default: return info.Text;
                }
                return Format(value, info.Format);
            }

            static string SafeFormat(string format, params object[] args)
            {
                try { return string.Format(CultureInfo.CurrentCulture, format, args); } catch (FormatException) { return string.Join(" / ", args); }
            }

            void PrintSubreport(XRSubreport sub, List<string> extra)
            {
                var source = sub.ReportSource;
                if (source == null || depth > 5) return;
                source.ParentReport = report;
                var subDoc = new ReportDocument { Title = source.DisplayName ?? source.Name ?? source.GetType().Name };
                new Runner(source, subDoc, depth + 1).Run();
                extra.Add(indent + "  Subreport " + (sub.Name ?? "") + " (" + subDoc.Title + "):");
                extra.AddRange(subDoc.Lines);
                doc.Errors.AddRange(subDoc.Errors);
            }

            void PrintDetailReport(DetailReportBand drb, int row)
            {
                if (!drb.Visible) return;
                var inner = new XtraReport { DataSource = drb.DataSource ?? report.DataSource, DataMember = drb.DataMember, DataAdapter = drb.DataAdapter, FilterString = drb.FilterString, Name = drb.Name };
                object master = row >= 0 && row < rows.Count ? rows[row] : null;
                if (drb.DataSource == null && master != null && !string.IsNullOrEmpty(drb.DataMember))
                {
                    // the band lists the current row's collection (an object's member) or its child rows (a data relation)
                    var relation = drb.DataMember.Substring(drb.DataMember.LastIndexOf('.') + 1);
                    if (master is DataRowView drv && drv.Row.Table.ChildRelations.Contains(relation)) { inner.DataSource = drv.CreateChildView(relation); inner.DataMember = null; }
                    else if (!(master is DataRowView) && GetFieldValue(report, master, drb.DataMember) is IEnumerable items && !(items is string)) { inner.DataSource = items.Cast<object>().ToList(); inner.DataMember = null; }
                }
                foreach (var b in drb.Bands.ToList()) inner.Bands.Add(b);
                var subDoc = new ReportDocument { Title = drb.Name };
                new Runner(inner, subDoc, depth + 1).Run();
                foreach (var b in inner.Bands.ToList()) drb.Bands.Add(b);
                doc.Lines.AddRange(subDoc.Lines.Skip(0));
            }

            // -------------------------------------------------------- pivot grid

            void PrintPivot(XRPivotGrid pivot, List<string> extra)
            {
                var pad = indent + "  ";
                var source = pivot.DataSource ?? report.DataSource; // a pivot grid without its own source reads the report's
                FillFromAdapter(pivot.DataAdapter, source, pivot.DataMember);
                var data = GetRows(source, pivot.DataMember, pivot.Prefilter, doc).Where(r => r != null).ToList();
                Func<PivotArea, List<XRPivotGridField>> area = a => pivot.Fields.Where(f => f.Visible && f.Area == a)
                    .OrderBy(f => f.AreaIndex < 0 ? int.MaxValue : f.AreaIndex).ThenBy(f => f.Index).ToList();
                var rowFields = area(PivotArea.RowArea);
                var colFields = area(PivotArea.ColumnArea);
                var dataFields = area(PivotArea.DataArea);
                extra.Add(pad + "Pivot " + (pivot.Name ?? "") + ": " + data.Count + " source rows");
                if (dataFields.Count == 0 && rowFields.Count == 0) return;

                Func<XRPivotGridField, object, string> fieldValue = (f, v) =>
                {
                    var text = v == null ? f.EmptyValueText ?? "" : f.ValueFormat.FormatType != FormatType.None ? Format(v, f.ValueFormat.FormatString) : Format(v, null);
                    var e = new PivotFieldDisplayTextEventArgs(f, v, PivotGridValueType.Value, text);
                    Guard(doc, "FieldValueDisplayText of " + pivot.Name, () => pivot.OnFieldValueDisplayText(e));
                    return e.DisplayText;
                };
                Func<PivotGridValueType, string, string> totalText = (t, text) =>
                {
                    var e = new PivotFieldDisplayTextEventArgs(null, null, t, text);
                    Guard(doc, "FieldValueDisplayText of " + pivot.Name, () => pivot.OnFieldValueDisplayText(e));
                    return e.DisplayText;
                };
                Func<object, List<XRPivotGridField>, List<object>> keyOf = (r, fs) => fs.Select(f => GetPivotValue(r, f)).ToList();
                var keyComparer = Comparer<List<object>>.Create((a, b) =>
                {
                    for (int i = 0; i < Math.Min(a.Count, b.Count); i++) { int c = Compare(a[i], b[i]); if (c != 0) return c; }
                    return a.Count.CompareTo(b.Count);
                });
                var rowKeys = data.Select(r => keyOf(r, rowFields)).Distinct(new KeyEquality()).OrderBy(k => k, keyComparer).ToList();
                var colKeys = data.Select(r => keyOf(r, colFields)).Distinct(new KeyEquality()).OrderBy(k => k, keyComparer).ToList();

                var header = new List<string>();
                header.AddRange(rowFields.Select(f => f.Caption ?? f.FieldName));
                foreach (var ck in colKeys)
                    foreach (var df in dataFields)
                    {
                        var colText = string.Join(" / ", ck.Select((v, i) => fieldValue(colFields[i], v)));
                        header.Add(((colText.Length > 0 ? colText + " " : "") + (dataFields.Count > 1 || colText.Length == 0 ? df.Caption ?? df.FieldName : "")).Trim());
                    }
                bool colTotals = colKeys.Count > 1 && pivot.OptionsView.ShowColumnGrandTotals;
                if (colTotals) foreach (var df in dataFields) header.Add(totalText(PivotGridValueType.GrandTotal, "Grand Total") + (dataFields.Count > 1 ? " " + (df.Caption ?? df.FieldName) : ""));
                extra.Add(pad + string.Join(" | ", header));

                Func<IEnumerable<object>, XRPivotGridField, FormatInfo, string> cell = (rs, df, fmt) =>
                {
                    decimal sum = 0m; int count = 0;
                    foreach (var r in rs) { decimal d; if (TryNumber(GetPivotValue(r, df), out d)) { sum += d; count++; } }
                    // Count counts only values that read as numbers, so a Count over a text field
                    // gives an empty cell. Average and Count are the only summary types handled,
                    // and any other type (Min, Max and the rest) falls to the sum; DevExpress
                    // counts values of any type and computes each summary type as named.
                    object value = count == 0 ? (object)null : df.SummaryType == PivotSummaryType.Count ? (object)count : df.SummaryType == PivotSummaryType.Average ? sum / count : sum;
                    var text = value == null ? df.EmptyCellText ?? "" : Format(value, fmt.FormatType != FormatType.None ? fmt.FormatString : df.CellFormat.FormatString);
                    var e = new PivotCellDisplayTextEventArgs(df, value, text);
                    Guard(doc, "CustomCellDisplayText of " + pivot.Name, () => pivot.OnCustomCellDisplayText(e));
                    return e.DisplayText;
                };
                var eq = new KeyEquality();
                // Only grand totals are listed. With several row fields, DevExpress also prints a
                // total row after each outer field value when row totals are shown, and this loop
                // never produces one.
                foreach (var rk in rowKeys)
                {
                    var inRow = data.Where(r => eq.Equals(keyOf(r, rowFields), rk)).ToList();
                    var line = new List<string>();
                    line.AddRange(rk.Select((v, i) => fieldValue(rowFields[i], v)));
                    foreach (var ck in colKeys)
                        foreach (var df in dataFields)
                            line.Add(cell(inRow.Where(r => eq.Equals(keyOf(r, colFields), ck)), df, df.CellFormat));
                    if (colTotals) foreach (var df in dataFields) line.Add(cell(inRow, df, df.GrandTotalCellFormat));
                    extra.Add(pad + string.Join(" | ", line));
                }
                if (rowKeys.Count > 1 && pivot.OptionsView.ShowRowGrandTotals && dataFields.Count > 0)
                {
                    var line = new List<string> { totalText(PivotGridValueType.GrandTotal, "Grand Total") };
                    for (int i = 1; i < rowFields.Count; i++) line.Add("");
                    foreach (var ck in colKeys)
                        foreach (var df in dataFields)
                            line.Add(cell(data.Where(r => eq.Equals(keyOf(r, colFields), ck)), df, df.GrandTotalCellFormat));
                    if (colTotals) foreach (var df in dataFields) line.Add(cell(data, df, df.GrandTotalCellFormat));
                    extra.Add(pad + string.Join(" | ", line));
                }
            }

            object GetPivotValue(object row, XRPivotGridField f)
            {
                if (!string.IsNullOrEmpty(f.UnboundExpression))
                {
                    try { return new ExpressionEvaluator(report, row).Evaluate(f.UnboundExpression); } catch (Exception) { return null; }
                }
                return GetFieldValue(report, row, f.FieldName);
            }

            sealed class KeyEquality : IEqualityComparer<List<object>>
            {
                public bool Equals(List<object> a, List<object> b)
                {
                    if (a.Count != b.Count) return false;
                    for (int i = 0; i < a.Count; i++) if (Compare(a[i], b[i]) != 0) return false;
                    return true;
                }
                public int GetHashCode(List<object> k)
                {
                    int h = 17;
                    foreach (var v in k) h = h * 31 + (v == null ? 0 : Convert.ToString(v, CultureInfo.InvariantCulture).GetHashCode());
                    return h;
                }
            }
        }
    }
}

namespace DevExpress.XtraReports.Native
{
    using System.Globalization;
    using System.Text;
    using DevExpress.XtraReports.UI;

    /// <summary>
    /// Evaluates the expressions of calculated fields against a row: [Field.Path], literals,
    /// arithmetic, comparisons, And/Or/Not, Iif, IsNull, a few conversions and string/date helpers,
    /// [Parameters.Name], and [].Sum([x])-style aggregates over the report's rows or a collection.
    /// </summary>
    public partial class ExpressionEvaluator
    {
        readonly XtraReport report;
        readonly object row;
        string text;
        int pos;

        public ExpressionEvaluator(XtraReport report, object row) { this.report = report; this.row = row; }

        public object Evaluate(string expression)
        {
            if (string.IsNullOrWhiteSpace(expression)) return null;
            text = expression; pos = 0;
            var v = ParseOr();
            Skip();
            if (pos < text.Length) throw new FormatException("Unexpected '" + text.Substring(pos) + "'");
            return v;
        }

        void Skip() { while (pos < text.Length && char.IsWhiteSpace(text[pos])) pos++; }

        bool Eat(string token, bool word = false)
        {
            Skip();
            if (string.Compare(text, pos, token, 0, token.Length, StringComparison.OrdinalIgnoreCase) != 0) return false;
            if (word && pos + token.Length < text.Length && (char.IsLetterOrDigit(text[pos + token.Length]) || text[pos + token.Length] == '_')) return false;
            pos += token.Length;
            return true;
        }

        void Expect(string token) { if (!Eat(token)) throw new FormatException("Expected '" + token + "' at " + pos); }

        public static bool IsTrue(object v) => Truth(v);

        static bool Truth(object v)
        {
            if (v == null || v is DBNull) return false;
            if (v is bool b) return b;
            decimal d;
            if (ReportEngine.TryNumber(v, out d)) return d != 0m;
            return string.Equals(Convert.ToString(v, CultureInfo.InvariantCulture), "true", StringComparison.OrdinalIgnoreCase);
        }

        object ParseOr()
        {
            var v = ParseAnd();
            while (Eat("Or", true) || Eat("||")) { var r = ParseAnd(); v = Truth(v) || Truth(r); }
            return v;
        }

        object ParseAnd()
        {
            var v = ParseNot();
            while (Eat("And", true) || Eat("&&")) { var r = ParseNot(); v = Truth(v) && Truth(r); }
            return v;
        }

        object ParseNot()
        {
            if (Eat("Not", true) || (PeekIs('!') && !PeekIs("!=") && Eat("!"))) return !Truth(ParseNot());
            return ParseComparison();
        }

        bool PeekIs(char c) { Skip(); return pos < text.Length && text[pos] == c; }
        bool PeekIs(string s) { Skip(); return string.Compare(text, pos, s, 0, s.Length, StringComparison.Ordinal) == 0; }

        object ParseComparison()
        {
            var left = ParseAdditive();
            Skip();
            if (Eat("Is", true))
            {
                bool not = Eat("Not", true);
                if (!Eat("Null", true)) throw new FormatException("Expected Null");
                bool isNull = left == null || left is DBNull;
                return not ? !isNull : isNull;
            }
            string[] ops = { "<>", "!=", "<=", ">=", "==", "=", "<", ">" };
            foreach (var op in ops)
            {
                if (!Eat(op)) continue;
                var right = ParseAdditive();
                bool ln = left == null || left is DBNull, rn = right == null || right is DBNull;
                if (ln || rn)
                {
                    if (op == "=" || op == "==") return ln && rn;
                    if (op == "<>" || op == "!=") return !(ln && rn);
                    return false;
                }
                int c = ReportEngine.Compare(left, right);
                switch (op)
                {
                    case "<>": case "!=": return c != 0;
                    case "<=": return c <= 0;
                    case ">=": return c >= 0;
                    case "<": return c < 0;
                    case ">": return c > 0;
                    default: return c == 0;
                }
            }
            return left;
        }

        object ParseAdditive()
        {
            var v = ParseMultiplicative();
            while (true)
            {
                if (Eat("+")) v = Add(v, ParseMultiplicative());
                else if (PeekIs('-') && Eat("-")) v = Arith(v, ParseMultiplicative(), '-');
                else return v;
            }
        }

        object ParseMultiplicative()
        {
            var v = ParseUnary();
            while (true)
            {
                if (Eat("*")) v = Arith(v, ParseUnary(), '*');
                else if (Eat("/")) v = Arith(v, ParseUnary(), '/');
                else if (Eat("%")) v = Arith(v, ParseUnary(), '%');
                else return v;
            }
        }

        object ParseUnary()
        {
            if (Eat("-")) return Arith(0m, ParseUnary(), '-');
            if (Eat("+")) return ParseUnary();
            return ParsePrimary();
        }

        static object Add(object a, object b)
        {
            if (a is string || b is string) return Convert.ToString(a, CultureInfo.CurrentCulture) + Convert.ToString(b, CultureInfo.CurrentCulture);
            if (a is DateTime d && b is TimeSpan t) return d + t;
            return Arith(a, b, '+');
        }

        static object Arith(object a, object b, char op)
        {
            if (a == null || b == null || a is DBNull || b is DBNull) return null;
            if (a is DateTime da && b is DateTime db && op == '-') return da - db;
            decimal x, y;
            if (!ReportEngine.TryNumber(a, out x) || !ReportEngine.TryNumber(b, out y)) return null;
            switch (op)
            {
                case '+': return x + y;
                case '-': return x - y;
                case '*': return x * y;
                case '/': return y == 0m ? (object)null : x / y;
                default: return y == 0m ? (object)null : x % y;
            }
        }

        object ParsePrimary()
        {
            Skip();
            if (pos >= text.Length) throw new FormatException("Unexpected end");
            char c = text[pos];
            if (c == '(') { pos++; var v = ParseOr(); Expect(")"); return v; }
            if (c == '\'') return ParseString();
            if (c == '#') { int end = text.IndexOf('#', pos + 1); var s = text.Substring(pos + 1, end - pos - 1); pos = end + 1; return DateTime.Parse(s, CultureInfo.InvariantCulture); }
            if (char.IsDigit(c) || (c == '.' && pos + 1 < text.Length && char.IsDigit(text[pos + 1]))) return ParseNumber();
            if (c == '?') { pos++; var name = ParseIdentifier(); return ParameterValue(name); }
            if (c == '[') return ParseFieldOrAggregate();
            var ident = ParseIdentifier();
            if (ident.Length == 0) throw new FormatException("Unexpected '" + c + "' at " + pos);
            if (string.Equals(ident, "True", StringComparison.OrdinalIgnoreCase)) return true;
            if (string.Equals(ident, "False", StringComparison.OrdinalIgnoreCase)) return false;
            if (string.Equals(ident, "Null", StringComparison.OrdinalIgnoreCase)) return null;
            if (PeekIs('('))
            {
                pos++;
                var args = new List<object>();
                if (!Eat(")"))
                {
                    do args.Add(ParseOr()); while (Eat(","));
                    Expect(")");
                }
                return CallFunction(ident, args);
            }
            return Field(ident);
        }

        string ParseString()
        {
            var sb = new StringBuilder();
            pos++;
            while (pos < text.Length)
            {
                if (text[pos] == '\'')
                {
                    if (pos + 1 < text.Length && text[pos + 1] == '\'') { sb.Append('\''); pos += 2; continue; }
                    pos++;
                    return sb.ToString();
                }
                sb.Append(text[pos++]);
            }
            throw new FormatException("Unterminated string");
        }

        object ParseNumber()
        {
            int start = pos;
            while (pos < text.Length && (char.IsDigit(text[pos]) || text[pos] == '.')) pos++;
            var s = text.Substring(start, pos - start);
            while (pos < text.Length && "mMfFdDlLuU".IndexOf(text[pos]) >= 0) pos++;
            return decimal.Parse(s, CultureInfo.InvariantCulture);
        }

        string ParseIdentifier()
        {
            Skip();
            int start = pos;
            while (pos < text.Length && (char.IsLetterOrDigit(text[pos]) || text[pos] == '_' || text[pos] == '.')) pos++;
            return text.Substring(start, pos - start);
        }

        string ParseBracket()
        {
            int end = text.IndexOf(']', pos);
            if (end < 0) throw new FormatException("Unterminated [");
            var s = text.Substring(pos + 1, end - pos - 1);
            pos = end + 1;
            return s;
        }

        object ParseFieldOrAggregate()
        {
            var name = ParseBracket();
            Skip();
            string condition = null;
            if (pos < text.Length && text[pos] == '[')
            {
                // [Collection][condition].Aggregate(...)
                int save = pos;
                condition = ParseBracket();
                Skip();
                if (!(pos < text.Length && text[pos] == '.')) { pos = save; condition = null; }
            }
            if (pos < text.Length && text[pos] == '.' && pos + 1 < text.Length && char.IsLetter(text[pos + 1]))
            {
                int save = pos;
                pos++;
                var func = ParseIdentifier();
                if (PeekIs('(') && IsAggregate(func))
                {
                    pos++;
                    int argStart = pos, depthCount = 1;
                    while (pos < text.Length && depthCount > 0) { if (text[pos] == '(') depthCount++; else if (text[pos] == ')') depthCount--; pos++; }
                    var argText = text.Substring(argStart, pos - argStart - 1);
                    return Aggregate(name, condition, func, argText);
                }
                pos = save;
            }
            if (name.StartsWith("Parameters.", StringComparison.OrdinalIgnoreCase)) return ParameterValue(name.Substring(11));
            return Field(name);
        }

        static bool IsAggregate(string f) =>
            new[] { "Sum", "Avg", "Count", "Min", "Max", "Exists", "Single" }.Contains(f, StringComparer.OrdinalIgnoreCase);

        object Aggregate(string collection, string condition, string func, string argText)
        {
            IEnumerable<object> items;
            if (string.IsNullOrEmpty(collection))
                items = report == null ? new List<object>() : ReportEngine.GetRows(report.DataSource, report.DataMember, report.FilterString, null).Where(r => r != null);
            else
            {
                var coll = ReportEngine.GetFieldValue(report, row, collection) as IEnumerable;
                items = coll == null || coll is string ? new List<object>() : coll.Cast<object>();
            }
            var list = items.ToList();
            if (!string.IsNullOrEmpty(condition)) list = list.Where(i => Truth(new ExpressionEvaluator(report, i).Evaluate(condition))).ToList();
            var f = func.ToLowerInvariant();
            if (f == "count") return list.Count;
            if (f == "exists") return list.Count > 0;
            var values = list.Select(i => string.IsNullOrWhiteSpace(argText) ? i : new ExpressionEvaluator(report, i).Evaluate(argText)).Where(v => v != null && !(v is DBNull)).ToList();
            if (f == "single") return values.FirstOrDefault();
            if (f == "min") return values.OrderBy(v => v, Comparer<object>.Create(ReportEngine.Compare)).FirstOrDefault();
            if (f == "max") return values.OrderBy(v => v, Comparer<object>.Create(ReportEngine.Compare)).LastOrDefault();
            var nums = new List<decimal>();
            foreach (var v in values) { decimal d; if (ReportEngine.TryNumber(v, out d)) nums.Add(d); }
            if (f == "avg") return nums.Count == 0 ? (object)null : nums.Average();
            return nums.Sum();
        }

        object Field(string name)
        {
            if (name.StartsWith("Parameters.", StringComparison.OrdinalIgnoreCase)) return ParameterValue(name.Substring(11));
            return ReportEngine.GetFieldValue(report, row, name);
        }

        object ParameterValue(string name)
        {
            var p = report?.Parameters[name];
            return p?.Value;
        }

        static object CallFunction(string name, List<object> a)
        {
            Func<int, object> arg = i => i < a.Count ? a[i] : null;
            Func<object, string> str = v => Convert.ToString(v, CultureInfo.CurrentCulture) ?? "";
            Func<object, decimal> num = v => { decimal d; return ReportEngine.TryNumber(v, out d) ? d : 0m; };
            switch (name.ToLowerInvariant())
            {
                case "iif":
                    for (int i = 0; i + 1 < a.Count; i += 2) if (Truth(a[i])) return a[i + 1];
                    return a.Count % 2 == 1 ? a[a.Count - 1] : null;
                case "isnull": return a.Count >= 2 ? (arg(0) ?? arg(1)) : (object)(arg(0) == null);
                case "isnullorempty": return arg(0) == null || str(arg(0)).Length == 0;
                case "tostr": return str(arg(0));
                case "toint": case "tolong": return arg(0) == null ? null : (object)(long)Math.Truncate(num(arg(0)));
                case "todecimal": case "todouble": case "tofloat": return arg(0) == null ? null : (object)num(arg(0));
                case "round": return arg(0) == null ? null : (object)Math.Round(num(arg(0)), a.Count > 1 ? (int)num(arg(1)) : 0, MidpointRounding.AwayFromZero);
                case "abs": return arg(0) == null ? null : (object)Math.Abs(num(arg(0)));
                case "floor": return arg(0) == null ? null : (object)Math.Floor(num(arg(0)));
                case "ceiling": return arg(0) == null ? null : (object)Math.Ceiling(num(arg(0)));
                case "max": return ReportEngine.Compare(arg(0), arg(1)) >= 0 ? arg(0) : arg(1);
                case "min": return ReportEngine.Compare(arg(0), arg(1)) <= 0 ? arg(0) : arg(1);
                case "concat": return string.Concat(a.Select(str));
                case "len": return str(arg(0)).Length;
                case "upper": return str(arg(0)).ToUpper();
                case "lower": return str(arg(0)).ToLower();
                case "trim": return str(arg(0)).Trim();
                case "substring":
                    {
                        var s = str(arg(0)); int start = Math.Min(s.Length, (int)num(arg(1)));
                        return a.Count > 2 ? s.Substring(start, Math.Min(s.Length - start, (int)num(arg(2)))) : s.Substring(start);
                    }
                case "contains": return str(arg(0)).Contains(str(arg(1)));
                case "startswith": return str(arg(0)).StartsWith(str(arg(1)));
                case "endswith": return str(arg(0)).EndsWith(str(arg(1)));
                case "replace": return str(arg(0)).Replace(str(arg(1)), str(arg(2)));
                case "now": return DateTime.Now;
                case "today": case "localdatetimetoday": return DateTime.Today;
                case "getyear": return arg(0) is DateTime d1 ? (object)d1.Year : null;
                case "getmonth": return arg(0) is DateTime d2 ? (object)d2.Month : null;
                case "getday": return arg(0) is DateTime d3 ? (object)d3.Day : null;
                case "getdate": return arg(0) is DateTime d4 ? (object)d4.Date : null;
                case "adddays": return arg(0) is DateTime d5 ? (object)d5.AddDays((double)num(arg(1))) : null;
                case "addmonths": return arg(0) is DateTime d6 ? (object)d6.AddMonths((int)num(arg(1))) : null;
                case "addyears": return arg(0) is DateTime d7 ? (object)d7.AddYears((int)num(arg(1))) : null;
                case "datediffday": return arg(0) is DateTime d8 && arg(1) is DateTime d9 ? (object)(d9.Date - d8.Date).Days : null;
                // A function outside this list throws NotSupportedException, and in a calculated
                // field EvaluateCalculatedField turns that into null. The DevExpress criteria
                // language also has many functions not handled here, such as GetHour or PadLeft.
                default: throw new NotSupportedException("Function " + name);
            }
        }
    }
}

namespace DevExpress.XtraReports.Native
{
    using System.Data;
    using System.Globalization;
    using System.Windows.Forms;
    using DevExpress.XtraEditors.Repository;

    /// <summary>The window that asks for the report's visible parameters before the report runs.</summary>
    public static partial class ParametersForm
    {
        sealed class Item
        {
            public string Text;
            public object Value;
            public override string ToString() => Text;
        }

        /// <summary>Set when the window is open, so a caller (or a test) can reach it.</summary>
        public static Form Current { get; private set; }

        /// <summary>Shows one editor per parameter (the editor the report's code supplied, when it is a control). OK writes the values back.</summary>
        public static bool Ask(string title, ParameterInfo[] infos)
        {
            List<Action> readers;
            using (var form = Build(title, infos, out readers))
            {
                Current = form;
                try
                {
                    if (form.ShowDialog() != DialogResult.OK) return false;
                }
                finally { Current = null; form.Controls.Clear(); }
                foreach (var read in readers) { try { read(); } catch (Exception) { } }
                return true;
            }
        }

        /// <summary>The same window, not modal: Submit writes the values back, closes it and calls submitted; Cancel closes it.</summary>
        public static void Show(string title, ParameterInfo[] infos, Action submitted)
        {
            List<Action> readers;
            var form = Build(title, infos, out readers);
            ((Button)form.AcceptButton).DialogResult = DialogResult.None;
            ((Button)form.AcceptButton).Click += (s, e) =>
            {
                foreach (var read in readers) { try { read(); } catch (Exception) { } }
                form.Hide();
                try { submitted(); } finally { form.Close(); }
            };
            ((Button)form.CancelButton).Click += (s, e) => form.Close(); // Cancel closes the window; the report is not run
            form.FormClosed += (s, e) => { if (Current == form) Current = null; };
            Current = form;
            if (!Application.MessageLoop) form.Show(); else form.Show(Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Visible && f != form));
        }

        static Form Build(string title, ParameterInfo[] infos, out List<Action> readers)
        {
                var form = new Form { Text = (title ?? "Report") + " - Parameters", Width = 520, StartPosition = FormStartPosition.CenterScreen, FormBorderStyle = FormBorderStyle.FixedDialog, MinimizeBox = false, MaximizeBox = false, Name = "ParametersForm" };
            {
                var table = new TableLayoutPanel { Dock = DockStyle.Fill, ColumnCount = 2, AutoScroll = true, Padding = new Padding(8) };
                table.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 40));
                table.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 60));
                readers = new List<Action>();
                foreach (var info in infos)
                {
                    var p = info.Parameter;
                    table.Controls.Add(new Label { Text = p.Description ?? p.Name, AutoSize = true, Anchor = AnchorStyles.Left, Margin = new Padding(3, 6, 3, 3) });
                    Control editor;
                    Action read;
                    if (info.Editor is DevExpress.XtraEditors.LookUpEdit lookup)
                    {
                        // the lookup's list in a drop-down; the choice goes to the editor too, where the report's code reads its text
                        var combo = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Name = p.Name };
                        var props = lookup.Properties;
                        var list = props.GetDataSourceList();
                        if (list != null)
                            foreach (var row in list)
                                combo.Items.Add(new Item { Value = RepositoryItemLookUpEditBase.ReadMember(row, props.ValueMember), Text = System.Convert.ToString(RepositoryItemLookUpEditBase.ReadMember(row, string.IsNullOrEmpty(props.DisplayMember) ? props.ValueMember : props.DisplayMember)) });
                        foreach (Item item in combo.Items) if (ReportEngine.Compare(item.Value, p.Value) == 0) { combo.SelectedItem = item; break; }
                        editor = combo;
                        read = () => { if (combo.SelectedItem is Item it) { lookup.EditValue = it.Value; p.Value = LookUpValue(it.Value, p.Type); } };
                    }
                    else if (info.Editor is DevExpress.XtraEditors.CheckedComboBoxEdit checkedCombo)
                    {
                        // the items to tick in a list; the ticked ones go to the editor, its value (the values joined) to the parameter
                        var list = new CheckedListBox { Name = p.Name, CheckOnClick = true, Height = 80 };
                        var items = checkedCombo.Properties.Items;
                        if (p.Value != null) checkedCombo.EditValue = p.Value;
                        foreach (var item in items) list.Items.Add(item, item.CheckState == CheckState.Checked);
                        editor = list;
                        read = () =>
                        {
                            for (int i = 0; i < items.Count; i++) items[i].CheckState = list.GetItemChecked(i) ? CheckState.Checked : CheckState.Unchecked;
                            checkedCombo.RefreshEditValue();
                            p.Value = Convert(checkedCombo.EditValue ?? "", p.Type);
                        };
                    }
                    else if (info.Editor is Control supplied)
                    {
                        editor = supplied;
                        TrySetEditValue(supplied, p.Value);
                        read = () => { var v = ReadEditValue(supplied); if (v != null) p.Value = Convert(v, p.Type); };
                    }
                    else if (p.LookUpSettings != null)
                    {
                        var combo = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Name = p.Name };
                        foreach (var item in LookUpItems(p)) combo.Items.Add(item);
                        foreach (Item item in combo.Items) if (ReportEngine.Compare(item.Value, p.Value) == 0) { combo.SelectedItem = item; break; }
                        editor = combo;
                        read = () => { if (combo.SelectedItem is Item it) p.Value = LookUpValue(it.Value, p.Type); };
                    }
                    else if (p.Type == typeof(bool))
                    {
                        var check = new CheckBox { Checked = p.Value is bool b && b, Name = p.Name };
                        editor = check;
                        read = () => p.Value = check.Checked;
                    }
                    else if (p.Type == typeof(DateTime))
                    {
                        var picker = new DateTimePicker { Format = DateTimePickerFormat.Short, Name = p.Name };
                        if (p.Value is DateTime d && d >= picker.MinDate && d <= picker.MaxDate) picker.Value = d;
                        editor = picker;
                        read = () => { if (!(p.Value is DateTime shown && shown.Date == picker.Value.Date)) p.Value = picker.Value.Date; }; // an unchanged date keeps its time of day
                    }
                    else
                    {
                        var box = new TextBox { Text = System.Convert.ToString(p.Value, CultureInfo.CurrentCulture), Name = p.Name };
                        editor = box;
                        read = () => p.Value = Convert(box.Text, p.Type);
                    }
                    editor.Anchor = AnchorStyles.Left | AnchorStyles.Right;
                    table.Controls.Add(editor);
                    readers.Add(read);
                }
                var buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, FlowDirection = FlowDirection.RightToLeft, Height = 40 };
                var ok = new Button { Text = "Submit", DialogResult = DialogResult.OK, Name = "OkButton" };
                var cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Name = "CancelButton" };
                buttons.Controls.Add(ok);
                buttons.Controls.Add(cancel);
                form.AcceptButton = ok;
                form.CancelButton = cancel;
                form.Controls.Add(table);
                form.Controls.Add(buttons);
                form.Height = Math.Min(700, 110 + infos.Length * 32);
                return form;
            }
        }

        static IEnumerable<Item> LookUpItems(Parameter p)
        {
            if (p.LookUpSettings is StaticListLookUpSettings st)
            {
                foreach (var v in st.LookUpValues) yield return new Item { Text = v.Description ?? System.Convert.ToString(v.Value), Value = v.Value };
                yield break;
            }
            if (p.LookUpSettings is DynamicListLookUpSettings dyn)
            {
                ReportEngine.FillFromAdapter(dyn.DataAdapter, dyn.DataSource, dyn.DataMember);
                foreach (var row in ReportEngine.GetRows(dyn.DataSource, dyn.DataMember, null, null))
                {
                    if (row == null) continue;
                    var value = ReportEngine.GetFieldValue(null, row, dyn.ValueMember);
                    var text = ReportEngine.GetFieldValue(null, row, dyn.DisplayMember);
                    yield return new Item { Text = System.Convert.ToString(text ?? value), Value = value };
                }
            }
        }

        static void TrySetEditValue(Control c, object value)
        {
            try { c.GetType().GetProperty("EditValue")?.SetValue(c, value, null); } catch (Exception) { }
        }

        static object ReadEditValue(Control c)
        {
            try
            {
                var prop = c.GetType().GetProperty("EditValue");
                if (prop != null) return prop.GetValue(c, null);
            }
            catch (Exception) { }
            return c.Text;
        }

        /// <summary>A lookup's value: a text parameter (the type a parameter has when none is given) keeps the key as the lookup gives it (a Guid Oid).</summary>
        static object LookUpValue(object value, Type type) => type == typeof(string) && value != null && !(value is string) ? value : Convert(value, type);

        static object Convert(object value, Type type)
        {
            if (value == null || value is DBNull) return null;
            if (type == null || type.IsInstanceOfType(value)) return value;
            if (value is string s) return Parameter.ConvertText(s, type);
            try { return System.Convert.ChangeType(value, type, CultureInfo.CurrentCulture); } catch (Exception) { return value; }
        }
    }
}

namespace DevExpress.XtraReports.Native
{
    using System.Globalization;
    using System.IO;
    using System.Reflection;
    using System.Xml.Linq;
    using DevExpress.XtraReports.UI;

    /// <summary>
    /// Report layouts (.repx) in the XML form of the report serializer: the root element is the report
    /// (its properties as attributes), child elements are its collections (Parameters, CalculatedFields,
    /// Bands, Controls, Rows, Cells, DataBindings, GroupFields...) with one Item element per entry, and
    /// nested objects (Summary). An item's ControlType names its class (short names are the report
    /// controls'); attribute values are converted to the property's type, a Type by its full name.
    /// </summary>
    public static partial class LayoutSerializer
    {
        public static void Load(XtraReport report, Stream stream)
        {
            string xml;
            using (var reader = new StreamReader(stream, System.Text.Encoding.UTF8, true, 4096, true)) xml = reader.ReadToEnd();
            if (string.IsNullOrWhiteSpace(xml)) return;
            // A layout saved in the older code form, which is not XML, makes XDocument.Parse
            // throw; DevExpress reads both the code and the XML forms.
            var root = XDocument.Parse(xml).Root;
            Apply(report, root);
            report.LayoutXml = xml;
        }

        /// <summary>Writes the layout the report was read from; a report made in code gets a layout of its class, name and data type.</summary>
        public static void Save(XtraReport report, Stream stream)
        {
            // Save writes back the text Load read, so changes made in code after LoadLayout
            // (properties, bands, parameters) are lost. A report made in code gets only its class,
            // name and data type. DevExpress serializes the report's current state.
            var xml = report.LayoutXml;
            if (xml == null)
            {
                var root = new XElement("XtraReportsLayoutSerializer", new XAttribute("ControlType", report.GetType().FullName));
                if (report.Name != null) root.Add(new XAttribute("Name", report.Name));
                var dataType = report.GetType().GetProperty("DataType")?.GetValue(report, null) as Type;
                if (dataType != null) root.Add(new XAttribute("DataType", dataType.FullName));
                xml = root.ToString();
            }
            var bytes = System.Text.Encoding.UTF8.GetBytes(xml);
            stream.Write(bytes, 0, bytes.Length);
        }

        static void Apply(object target, XElement element)
        {
            foreach (var a in element.Attributes())
            {
                var name = a.Name.LocalName;
                if (name == "ControlType" || name == "Ref" || name == "SerializerVersion") continue;
                var prop = Property(target, name);
                if (prop == null || !prop.CanWrite) continue;
                prop.SetValue(target, ConvertText(a.Value, prop.PropertyType), null);
            }
            foreach (var child in element.Elements())
            {
                var prop = Property(target, child.Name.LocalName);
                if (prop == null) continue;
                var value = prop.GetValue(target, null);
                if (value is IList list && !(value is Array))
                {
                    var itemType = ItemType(list);
                    foreach (var item in child.Elements())
                    {
                        var obj = Create(item, itemType);
                        if (obj == null) continue;
                        Apply(obj, item);
                        list.Add(obj);
                    }
                }
                else if (value != null && !(value is string) && !prop.PropertyType.IsValueType) Apply(value, child);
                else if (prop.CanWrite)
                {
                    var obj = Create(child, prop.PropertyType);
                    if (obj == null) continue;
                    Apply(obj, child);
                    prop.SetValue(target, obj, null);
                }
            }
        }

        static PropertyInfo Property(object target, string name)
        {
            // the most derived declaration (a class may hide its base's property)
            for (var t = target.GetType(); t != null; t = t.BaseType)
            {
                var p = t.GetProperty(name, BindingFlags.Public | BindingFlags.Instance | BindingFlags.DeclaredOnly);
                if (p != null && p.GetIndexParameters().Length == 0) return p;
            }
            return null;
        }

        static Type ItemType(IList list)
        {
            for (var t = list.GetType(); t != null; t = t.BaseType)
                if (t.IsGenericType && t.GetGenericArguments().Length == 1) return t.GetGenericArguments()[0];
            return typeof(object);
        }

        static object Create(XElement element, Type declared)
        {
            var typeName = (string)element.Attribute("ControlType");
            var type = string.IsNullOrEmpty(typeName) ? declared : FindType(typeName);
            if (type == null || type.IsAbstract || type.GetConstructor(Type.EmptyTypes) == null) return null;
            return Activator.CreateInstance(type);
        }

        /// <summary>A type by its full (or assembly-qualified) name, or a report control's short name.</summary>
        public static Type FindType(string name)
        {
            if (string.IsNullOrEmpty(name)) return null;
            var t = Type.GetType(name, false);
            if (t != null) return t;
            var simple = name.Split(',')[0].Trim();
            t = typeof(XtraReport).Assembly.GetType(simple, false) ?? typeof(XtraReport).Assembly.GetType("DevExpress.XtraReports.UI." + simple, false);
            if (t != null) return t;
            foreach (var asm in AppDomain.CurrentDomain.GetAssemblies())
            {
                try { t = asm.GetType(simple, false); } catch (Exception) { t = null; }
                if (t != null) return t;
            }
            return null;
        }

        static object ConvertText(string text, Type type)
        {
            var target = Nullable.GetUnderlyingType(type) ?? type;
            if (target == typeof(Type)) return FindType(text);
            if (target == typeof(string)) return text;
            if (target == typeof(object)) return text;
            if (target.IsEnum) return Enum.Parse(target, text.Replace(' ', ','), true);
            var converter = TypeDescriptor.GetConverter(target);
            if (converter != null && converter.CanConvertFrom(typeof(string))) return converter.ConvertFromString(null, CultureInfo.InvariantCulture, text);
            return Convert.ChangeType(text, target, CultureInfo.InvariantCulture);
        }
    }
}

namespace DevExpress.ExpressApp.Reports
{
    using System.Linq;
    using DevExpress.ExpressApp.Actions;
    using DevExpress.ExpressApp.DC;
    using DevExpress.XtraReports.Native;

    // The framework's reports module (V1: layouts stored in ReportData, shown by ReportServiceController),
    // the parts of it the reports stand-in runs: the report's parameters object, the Show Report action.

    public partial class XafReport
    {
        /// <summary>The parameters object (a ReportParametersObjectBase) asked before the report runs; its GetCriteria filters the report's objects.</summary>
        public Type ParametersObjectType { get; set; }
        internal bool ParametersObjectAsked { get; set; }
    }

    public partial class ReportsModule
    {
        /// <summary>The module exports its ReportDataType, as the framework's reports module does.</summary>
        public override void CustomizeTypesInfo(ITypesInfo typesInfo)
        {
            base.CustomizeTypesInfo(typesInfo);
            if (ReportDataType != null && !AdditionalExportedTypes.Contains(ReportDataType)) AdditionalExportedTypes.Add(ReportDataType);
        }

        /// <summary>A report with a parameters object asks it in a popup detail view before it runs.</summary>
        public override void Setup(XafApplication application)
        {
            base.Setup(application);
            ReportEngine.ParametersObjectRequest = (report, run) => AskParametersObject(application, (XafReport)report, run);
        }

        static void AskParametersObject(XafApplication application, XafReport report, Action run)
        {
            var os = report.ObjectSpace ?? application.CreateObjectSpace();
            var parameters = (ReportParametersObjectBase)Activator.CreateInstance(report.ParametersObjectType, os, report.DataType);
            var view = application.CreateDetailView(os, parameters, true);
            var dialog = new DialogController { SaveOnAccept = false };
            dialog.AcceptAction.Execute += (s, e) =>
            {
                report.Filtering = parameters.GetCriteria();
                run();
            };
            var svp = new ShowViewParameters(view) { TargetWindow = TargetWindow.NewModalWindow, CreateAllControllers = false };
            svp.Controllers.Add(dialog);
            application.ShowViewStrategy.ShowView(svp, new ShowViewSource(null, null));
        }
    }

    /// <summary>Show Report on the lists of stored reports (ReportData and its classes): the report's preview.</summary>
    public partial class ShowReportController : ViewController
    {
        public ShowReportController()
        {
            TargetObjectType = typeof(DevExpress.Persistent.BaseImpl.ReportData);
            TargetViewType = ViewType.ListView;
            ShowReportAction = new SimpleAction(this, "ShowReport", "Reports") { Caption = "Show Report", SelectionDependencyType = SelectionDependencyType.RequireSingleObject };
            ShowReportAction.Execute += (s, e) =>
            {
                var data = e.CurrentObject as DevExpress.Persistent.BaseImpl.ReportData;
                if (data == null) return;
                var service = (ReportServiceController)Frame.GetController<DevExpress.ExpressApp.Reports.Win.WinReportServiceController>() ?? Frame.GetController<ReportServiceController>();
                service.ShowPreview(data);
            };
        }
        public SimpleAction ShowReportAction { get; private set; }
    }

    /// <summary>
    /// The in-place reports of a view's class (EnableInplaceReports): the stored reports marked
    /// IsInplaceReport whose data type is the view's class, offered on its views; a choice previews
    /// the report over the selected objects through the window's report service (its CustomShowPreview).
    /// </summary>
    public partial class InplaceReportsController : ViewController
    {
        public InplaceReportsController()
        {
            ShowInReportAction = new SingleChoiceAction(this, "ShowInReport", "Reports") { Caption = "Show in Report", ItemType = SingleChoiceActionItemType.ItemIsOperation };
            ShowInReportAction.Execute += (s, e) =>
            {
                var data = e.SelectedChoiceActionItem == null ? null : e.SelectedChoiceActionItem.Data as DevExpress.Persistent.BaseImpl.ReportData;
                var ov = View as ObjectView;
                if (data == null || ov == null) return;
                var keys = (View.SelectedObjects.Count > 0 ? View.SelectedObjects.Cast<object>() : new[] { View.CurrentObject }).Where(o => o != null).Select(o => ObjectSpace.GetKeyValue(o)).ToArray();
                var criteria = new DevExpress.Data.Filtering.InOperator(ov.ObjectTypeInfo.KeyMember == null ? "Oid" : ov.ObjectTypeInfo.KeyMember.Name, keys);
                var service = (ReportServiceController)Frame.GetController<DevExpress.ExpressApp.Reports.Win.WinReportServiceController>() ?? Frame.GetController<ReportServiceController>();
                service.ShowPreview((DevExpress.Persistent.BaseImpl.ReportData)ObjectSpace.GetObject(data), criteria);
            };
        }
        public SingleChoiceAction ShowInReportAction { get; private set; }

        protected override void OnActivated()
        {
            base.OnActivated();
            ShowInReportAction.Items.Clear();
            var ov = View as ObjectView;
            var module = Application == null ? null : Application.Modules.OfType<ReportsModule>().FirstOrDefault();
            if (ov != null && ov.ObjectTypeInfo != null && module != null && module.EnableInplaceReports && ObjectSpace != null)
                foreach (DevExpress.Persistent.BaseImpl.ReportData data in ObjectSpace.GetObjects(module.ReportDataType ?? typeof(DevExpress.Persistent.BaseImpl.ReportData),
                    DevExpress.Data.Filtering.CriteriaOperator.Parse("IsInplaceReport = True And DataTypeName = ?", ov.ObjectTypeInfo.Type.FullName)))
                    ShowInReportAction.Items.Add(new ChoiceActionItem(data.Name, data));
            ShowInReportAction.Active.SetItemValue("InplaceReports", ShowInReportAction.Items.Count > 0);
        }
    }
}

namespace DevExpress.ExpressApp.ReportsV2
{
    using System.Collections.Generic;
    using System.Linq;
    using DevExpress.Data.Filtering;
    using DevExpress.ExpressApp.Actions;
    using DevExpress.ExpressApp.DC;
    using DevExpress.ExpressApp.Updating;
    using DevExpress.Persistent.BaseImpl;

    // The framework's reports module V2: report classes registered as predefined reports by the
    // modules' updaters, listed with the stored reports, shown by Show Report.

    /// <summary>Stores a ReportDataV2 (the reports module's ReportDataType) for each report class a module adds; the row's predefined type is the class.</summary>
    public partial class PredefinedReportsUpdater : ModuleUpdater
    {
        readonly XafApplication application;
        readonly List<Tuple<Type, string, Type, Type>> reports = new List<Tuple<Type, string, Type, Type>>();

        public PredefinedReportsUpdater(XafApplication application, IObjectSpace objectSpace, Version currentDBVersion) : base(objectSpace, currentDBVersion) { this.application = application; }

        public void AddPredefinedReport<T>(string displayName, Type dataType = null, bool isInplaceReport = false) where T : DevExpress.XtraReports.UI.XtraReport
        {
            AddPredefinedReport<T>(displayName, dataType, null, isInplaceReport);
        }

        public void AddPredefinedReport<T>(string displayName, Type dataType, Type parametersObjectType, bool isInplaceReport = false) where T : DevExpress.XtraReports.UI.XtraReport
        {
            reports.Add(Tuple.Create(typeof(T), displayName, dataType, parametersObjectType));
        }

        public override void UpdateDatabaseAfterUpdateSchema()
        {
            base.UpdateDatabaseAfterUpdateSchema();
            var module = application == null ? null : application.Modules.OfType<ReportsModuleV2>().FirstOrDefault();
            var dataType = module != null && module.ReportDataType != null ? module.ReportDataType : typeof(ReportDataV2);
            foreach (var r in reports)
            {
                var name = r.Item1.AssemblyQualifiedName;
                var data = (ReportDataV2)ObjectSpace.FindObject(dataType, CriteriaOperator.Parse("PredefinedReportTypeName = ?", name)) ?? (ReportDataV2)ObjectSpace.CreateObject(dataType);
                data.PredefinedReportType = r.Item1;
                data.DisplayName = r.Item2;
                data.DataTypeName = r.Item3 == null ? null : r.Item3.FullName;
            }
            ObjectSpace.CommitChanges();
        }
    }

    public partial class ReportsModuleV2
    {
        /// <summary>The module exports its ReportDataType, as the framework's reports module does.</summary>
        public override void CustomizeTypesInfo(ITypesInfo typesInfo)
        {
            base.CustomizeTypesInfo(typesInfo);
            if (ReportDataType != null && !AdditionalExportedTypes.Contains(ReportDataType)) AdditionalExportedTypes.Add(ReportDataType);
        }
    }

    /// <summary>Show Report on the lists of reports (ReportDataV2 and its classes): a predefined report's class, or the stored layout, in the preview.</summary>
    public partial class ShowReportV2Controller : ViewController
    {
        public ShowReportV2Controller()
        {
            TargetObjectType = typeof(ReportDataV2);
            TargetViewType = ViewType.ListView;
            ShowReportAction = new SimpleAction(this, "ShowReportV2", "Reports") { Caption = "Show Report", SelectionDependencyType = SelectionDependencyType.RequireSingleObject };
            ShowReportAction.Execute += (s, e) =>
            {
                var data = e.CurrentObject as ReportDataV2;
                if (data == null) return;
                Frame.GetController<ReportServiceController>().ShowPreview(ReportDataProvider.ReportsStorage.GetReportContainerHandle(data));
            };
        }
        public SimpleAction ShowReportAction { get; private set; }
    }
}
