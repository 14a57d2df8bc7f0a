// Stand-in for the smaller DevExpress control parts (data enums, look-and-feel and skins, menus,
// drawing helpers, splash screens, tabs, tree list, vertical grid, charts, rich text, spell
// checker, diagram), written from this project's calls.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.Data
{
    public enum SummaryItemType { Sum, Min, Max, Count, Average, Custom, None }
    public enum UnboundColumnType { Bound, Integer, Decimal, DateTime, String, Boolean, Object }
    public enum ColumnSortOrder { None, Ascending, Descending }
    public enum CustomSummaryProcess { Start, Calculate, Finalize }

    public partial class SelectionChangedEventArgs : EventArgs
    {
        public SelectionChangedEventArgs() { }
        public SelectionChangedEventArgs(CollectionChangeAction action, int controllerRow) { Action = action; ControllerRow = controllerRow; }
        public CollectionChangeAction Action { get; }
        public int ControllerRow { get; }
    }

    public partial class CustomSummaryEventArgs : EventArgs
    {
        public CustomSummaryProcess SummaryProcess { get; set; }
        public object FieldValue { get; set; }
        public object TotalValue { get; set; }
        public bool TotalValueReady { get; set; }
        public int RowHandle { get; set; }
        public object Item { get; set; }
        public bool IsTotalSummary { get; set; }
        public bool IsGroupSummary { get; set; }
    }
}

namespace DevExpress.Data.Browsing
{
    /// <summary>Lists the bindable fields of a data source.</summary>
    public partial class DataContext : IDisposable
    {
        public PropertyDescriptorCollection GetItemProperties(object dataSource, string dataMember)
        {
            IList list = null;
            try { list = ListBindingHelper.GetList(dataSource, string.IsNullOrEmpty(dataMember) ? null : dataMember) as IList; } catch (Exception) { }
            return DevExpress.XtraGrid.GridControl.ItemPropertiesOf(list);
        }
        public object GetValue(object dataSource, string dataMember)
        {
            var list = ListBindingHelper.GetList(dataSource, null);
            if (string.IsNullOrEmpty(dataMember)) return list;
            var pd = TypeDescriptor.GetProperties(list).Find(dataMember, true);
            return pd?.GetValue(list);
        }
        public void Dispose() { }
    }
}

namespace DevExpress.LookAndFeel
{
    public enum LookAndFeelStyle { Flat, UltraFlat, Style3D, Office2003, Skin }

    /// <summary>The skin and paint style of a control, or of the whole application (Default).</summary>
    public partial class UserLookAndFeel
    {
        static UserLookAndFeel defaultLookAndFeel;
        public UserLookAndFeel(object owner) { Owner = owner; }
        public static UserLookAndFeel Default => defaultLookAndFeel ?? (defaultLookAndFeel = new UserLookAndFeel(null));
        public object Owner { get; }
        public string SkinName { get; set; } = "DevExpress Style";
        public LookAndFeelStyle Style { get; set; } = LookAndFeelStyle.Skin;
        public bool UseDefaultLookAndFeel { get; set; } = true;
        public bool UseWindowsXPTheme { get; set; }
        public string ActiveSkinName => UseDefaultLookAndFeel && !ReferenceEquals(this, Default) ? Default.SkinName : SkinName;
        public LookAndFeelStyle ActiveStyle => UseDefaultLookAndFeel && !ReferenceEquals(this, Default) ? Default.Style : Style;
        public UserLookAndFeel ParentLookAndFeel { get; set; }
        public event EventHandler StyleChanged;
        public void SetSkinStyle(string skinName) { SkinName = skinName; Style = LookAndFeelStyle.Skin; UseDefaultLookAndFeel = false; StyleChanged?.Invoke(this, EventArgs.Empty); }
        /// <summary>
        /// The palette name is ignored in this stub; DevExpress applies that palette of the skin.
        /// </summary>
        public void SetSkinStyle(string skinName, string paletteName) => SetSkinStyle(skinName);
        public void SetDefaultStyle() { UseDefaultLookAndFeel = true; StyleChanged?.Invoke(this, EventArgs.Empty); }
        /// <summary>
        /// This setter and the four after it raise no StyleChanged here, unlike SetSkinStyle and
        /// SetDefaultStyle; DevExpress raises StyleChanged for any change of style.
        /// </summary>
        public void SetFlatStyle() { Style = LookAndFeelStyle.Flat; UseDefaultLookAndFeel = false; }
        public void SetUltraFlatStyle() { Style = LookAndFeelStyle.UltraFlat; UseDefaultLookAndFeel = false; }
        public void SetStyle3D() { Style = LookAndFeelStyle.Style3D; UseDefaultLookAndFeel = false; }
        public void SetOffice2003Style() { Style = LookAndFeelStyle.Office2003; UseDefaultLookAndFeel = false; }
        public void SetWindowsXPStyle() { UseWindowsXPTheme = true; UseDefaultLookAndFeel = false; }
        public void Assign(UserLookAndFeel source) { if (source == null) return; SkinName = source.SkinName; Style = source.Style; UseDefaultLookAndFeel = source.UseDefaultLookAndFeel; }
        public override string ToString() => ActiveSkinName;
    }

    public partial class DefaultLookAndFeel : Component
    {
        public DefaultLookAndFeel() { }
        public DefaultLookAndFeel(IContainer container) { container?.Add(this); }
        public UserLookAndFeel LookAndFeel => UserLookAndFeel.Default;
    }

    public partial class DefaultBarAndDockingController : Component { }
}

namespace DevExpress.Skins
{
    public partial class SkinManager
    {
        static SkinManager defaultManager;
        public static SkinManager Default => defaultManager ?? (defaultManager = new SkinManager());
        /// <summary>
        /// These three do nothing in this stub, so forms keep the standard Windows title bar;
        /// DevExpress makes XtraForm windows draw skinned borders after these calls.
        /// </summary>
        public static void EnableFormSkins() { }
        public static void EnableMdiFormSkins() { }
        public static void EnableFormSkinsIfNotVista() { }
        public static bool AllowFormSkins => true;
        /// <summary>
        /// Only one skin is listed here, while DevExpress lists every registered skin.
        /// </summary>
        public List<SkinContainer> Skins { get; } = new List<SkinContainer> { new SkinContainer("DevExpress Style") };
        public void RegisterAssembly(System.Reflection.Assembly assembly) { }
        /// <summary>
        /// Returns an empty skin, so GetSystemColor passes each color through unchanged and Colors
        /// is empty; DevExpress returns the active skin, whose colors replace the system ones.
        /// </summary>
        public Skin GetSkin(SkinProductId productId, object provider) => new Skin();
    }

    public partial class SkinContainer
    {
        public SkinContainer(string skinName) { SkinName = skinName; }
        public string SkinName { get; }
    }

    public enum SkinProductId { Common, Editors, Grid, Bars, Ribbon, Docking, Tab, Form }

    public partial class Skin
    {
        public Color GetSystemColor(Color color) => color;
        public Color[] Colors => new Color[0];
    }

    public static partial class SkinRegistration
    {
        public static void Register() { }
    }
}

namespace DevExpress.UserSkins
{
    public static partial class BonusSkins { public static void Register() { } }
}

namespace DevExpress.Utils.Menu
{
    /// <summary>An item of a context menu the grid shows.</summary>
    public partial class DXMenuItem
    {
        public DXMenuItem() { }
        public DXMenuItem(string caption) { Caption = caption; }
        public DXMenuItem(string caption, EventHandler click) : this(caption) { if (click != null) Click += click; }
        public DXMenuItem(string caption, EventHandler click, Image image) : this(caption, click) { Image = image; }
        public string Caption { get; set; }
        public bool Enabled { get; set; } = true;
        public bool Visible { get; set; } = true;
        public bool BeginGroup { get; set; }
        public object Tag { get; set; }
        public Image Image { get; set; }
        public Keys Shortcut { get; set; }
        public DXMenuItemPriority MenuItemPriority { get; set; }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public DXMenuItemImageOptions ImageOptions { get; } = new DXMenuItemImageOptions();
        public DXSubMenuItem Collection { get; internal set; }
        public event EventHandler Click;
        public void GenerateClickEvent() => Click?.Invoke(this, EventArgs.Empty);
        public void PerformClick() => GenerateClickEvent();
    }

    public partial class DXMenuItemImageOptions { public Image Image { get; set; } public object SvgImage { get; set; } }

    public enum DXMenuItemPriority { Low, Normal, High }

    public partial class DXMenuCheckItem : DXMenuItem
    {
        public DXMenuCheckItem() { }
        public DXMenuCheckItem(string caption) : base(caption) { }
        public DXMenuCheckItem(string caption, bool check) : base(caption) { Checked = check; }
        public DXMenuCheckItem(string caption, bool check, Image image, EventHandler checkedChanged) : base(caption, null, image) { Checked = check; if (checkedChanged != null) CheckedChanged += checkedChanged; }
        /// <summary>
        /// Setting Checked raises no CheckedChanged here, and clicking does not toggle it;
        /// DevExpress toggles the check on click and raises CheckedChanged.
        /// </summary>
        public bool Checked { get; set; }
        public event EventHandler CheckedChanged;
    }

    public partial class DXMenuItemCollection : List<DXMenuItem>
    {
        public new DXMenuItem Add(DXMenuItem item) { base.Add(item); return item; }
        public void AddRange(DXMenuItem[] items) => base.AddRange(items);
        public DXMenuItem this[string caption] => this.FirstOrDefault(i => i.Caption == caption);
    }

    public partial class DXSubMenuItem : DXMenuItem
    {
        public DXSubMenuItem() { }
        public DXSubMenuItem(string caption) : base(caption) { }
        public DXMenuItemCollection Items { get; } = new DXMenuItemCollection();
        public event EventHandler BeforePopup;
        public event EventHandler CloseUp;
    }

    public partial class DXPopupMenu : DXSubMenuItem
    {
        public DXPopupMenu() { }
        public DXPopupMenu(string caption) : base(caption) { }
        public MenuViewType MenuViewType { get; set; }
    }

    public enum MenuViewType { Menu, RibbonMiniToolbar, Toolbar }

    public static partial class MenuManagerHelper
    {
        public static object GetMenuManager(object lookAndFeel) => null;
        public static object GetMenuManager(object lookAndFeel, Control control) => null;
    }
}

namespace DevExpress.Utils.Layout
{
    public partial class TablePanel : Panel, ISupportInitialize
    {
        public List<TablePanelColumn> Columns { get; } = new List<TablePanelColumn>();
        public List<TablePanelRow> Rows { get; } = new List<TablePanelRow>();
        /// <summary>
        /// The cell, row and column setters store nothing, so controls keep their own bounds;
        /// DevExpress places them in the table's rows and columns.
        /// </summary>
        public void SetCell(Control control, int row, int column) { }
        public void SetColumn(Control control, int column) { }
        public void SetRow(Control control, int row) { }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public enum TablePanelEntityStyle { AutoSize, Absolute, Relative }

    public partial class TablePanelColumn
    {
        public TablePanelColumn() { }
        public TablePanelColumn(TablePanelEntityStyle style, float width) { Style = style; Width = width; }
        public TablePanelEntityStyle Style { get; set; }
        public float Width { get; set; }
        public bool Visible { get; set; } = true;
    }

    public partial class TablePanelRow
    {
        public TablePanelRow() { }
        public TablePanelRow(TablePanelEntityStyle style, float height) { Style = style; Height = height; }
        public TablePanelEntityStyle Style { get; set; }
        public float Height { get; set; }
        public bool Visible { get; set; } = true;
    }

    public partial class StackPanel : FlowLayoutPanel, ISupportInitialize
    {
        /// <summary>
        /// LayoutDirection is not mapped to FlowDirection here, so children flow left to right
        /// whatever it is set to; DevExpress arranges them in the chosen direction.
        /// </summary>
        public StackPanelLayoutDirection LayoutDirection { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public enum StackPanelLayoutDirection { LeftToRight, RightToLeft, TopDown, BottomUp }
}

namespace DevExpress.Utils.Drawing
{
    /// <summary>Drawing surface handed to custom draw handlers.</summary>
    public partial class GraphicsCache : IDisposable
    {
        public GraphicsCache(Graphics graphics) { Graphics = graphics; }
        public GraphicsCache(PaintEventArgs e) { Graphics = e?.Graphics; }
        public Graphics Graphics { get; }
        /// <summary>
        /// Each call creates a new brush, pen or font that the caller then owns, and Dispose frees
        /// nothing; DevExpress keeps these in the cache and releases them when the cache is
        /// disposed.
        /// </summary>
        public Brush GetSolidBrush(Color color) => new SolidBrush(color);
        public Brush GetGradientBrush(Rectangle rect, Color startColor, Color endColor, System.Drawing.Drawing2D.LinearGradientMode mode) => new System.Drawing.Drawing2D.LinearGradientBrush(rect.Width > 0 && rect.Height > 0 ? rect : new Rectangle(rect.Location, new Size(1, 1)), startColor, endColor, mode);
        public Pen GetPen(Color color) => new Pen(color);
        public Pen GetPen(Color color, int width) => new Pen(color, width);
        public Font GetFont(Font font, FontStyle style) => new Font(font, style);
        public void FillRectangle(Brush brush, Rectangle rect) => Graphics?.FillRectangle(brush, rect);
        public void FillRectangle(Color color, Rectangle rect) { using (var b = new SolidBrush(color)) Graphics?.FillRectangle(b, rect); }
        public void DrawRectangle(Pen pen, Rectangle rect) => Graphics?.DrawRectangle(pen, rect);
        public void DrawString(string text, Font font, Brush brush, Rectangle rect, StringFormat format) => Graphics?.DrawString(text, font, brush, rect, format);
        public void DrawString(string text, Font font, Brush brush, Rectangle rect) => Graphics?.DrawString(text, font, brush, rect);
        public void DrawImage(Image image, Rectangle rect) => Graphics?.DrawImage(image, rect);
        public SizeF CalcTextSize(string text, Font font) => Graphics?.MeasureString(text, font) ?? SizeF.Empty;
        public void Dispose() { }
    }

    /// <summary>Paints one element; DefaultAppearance is the appearance it starts from.</summary>
    public partial class ObjectPainter
    {
        public AppearanceObject DefaultAppearance { get; set; } = new AppearanceObject();
        public virtual void DrawObject(ObjectInfoArgs e) { }
        public virtual Rectangle CalcObjectMinBounds(ObjectInfoArgs e) => Rectangle.Empty;
        public static void DrawObject(GraphicsCache cache, ObjectPainter painter, ObjectInfoArgs e) => painter?.DrawObject(e);
    }

    public enum ObjectState { Normal = 0, Hot = 1, Pressed = 2, Disabled = 4, Selected = 8 }

    public partial class ObjectInfoArgs
    {
        public ObjectInfoArgs() { }
        public ObjectInfoArgs(GraphicsCache cache) { Cache = cache; }
        public GraphicsCache Cache { get; set; }
        public Graphics Graphics => Cache?.Graphics;
        public Rectangle Bounds { get; set; }
        public ObjectState State { get; set; }
    }

    public partial class StyleObjectInfoArgs : ObjectInfoArgs
    {
        public AppearanceObject Appearance { get; set; } = new AppearanceObject();
    }

    public partial class HeaderObjectInfoArgs : StyleObjectInfoArgs
    {
        public string Caption { get; set; }
        public Rectangle CaptionRect { get; set; }
    }

    public partial class FooterCellInfoArgs : StyleObjectInfoArgs
    {
        public string DisplayText { get; set; }
        public object Value { get; set; }
    }
}

namespace DevExpress.Utils.Serializing
{
    public partial class XtraSerializableProperty : Attribute
    {
        public XtraSerializableProperty() { }
        public XtraSerializableProperty(XtraSerializationVisibility visibility) { Visibility = visibility; }
        public XtraSerializableProperty(XtraSerializationVisibility visibility, bool useCreateItem) { Visibility = visibility; }
        public XtraSerializationVisibility Visibility { get; }
    }
    public enum XtraSerializationVisibility { Hidden, Visible, Content, Collection, Reference, SimpleCollection, NameCollection }
}

namespace DevExpress.Utils.Serializing.Helpers
{
    public partial class XtraPropertyInfo
    {
        public XtraPropertyInfo() { }
        public XtraPropertyInfo(string name, Type propertyType, object value) { Name = name; PropertyType = propertyType; Value = value; }
        public string Name { get; set; }
        public Type PropertyType { get; set; }
        public object Value { get; set; }
        public bool IsKey { get; set; }
    }
}

namespace DevExpress.Utils.Extensions
{
    public static partial class ControlTextExtensions
    {
        public static bool IsNullOrEmptyText(this Control control) => control == null || string.IsNullOrEmpty(control.Text);
    }
}

namespace DevExpress.XtraSplashScreen
{
    /// <summary>Shows a splash image or wait form while the application starts.</summary>
    public partial class SplashScreenManager : Component
    {
        static SplashScreenManager defaultManager;
        static Form splashForm;

        public SplashScreenManager() { }
        /// <summary>
        /// The fade flags are ignored in this stub, here and in the static Show methods; DevExpress
        /// fades the splash in and out when asked.
        /// </summary>
        public SplashScreenManager(Form parentForm, Type splashFormType, bool useFadeIn, bool useFadeOut) { ParentForm = parentForm; ActiveSplashFormTypeInfo = splashFormType; }
        public SplashScreenManager(IContainer container) { container?.Add(this); }

        public static SplashScreenManager Default => defaultManager;
        public Form ParentForm { get; set; }
        public Type ActiveSplashFormTypeInfo { get; set; }
        public bool IsSplashFormVisible { get; private set; }
        public static bool IsSplashFormVisibleStatic => splashForm != null && !splashForm.IsDisposed;
        public int ClosingDelay { get; set; }

        public static void ShowImage(Image image) => ShowImage(image, false, false, null);
        public static void ShowImage(Image image, bool useFadeIn, bool useFadeOut) => ShowImage(image, useFadeIn, useFadeOut, null);

        /// <summary>Shows the image in a borderless window; the painter, when given, draws over it.</summary>
        public static void ShowImage(Image image, bool useFadeIn, bool useFadeOut, ICustomImagePainter painter)
        {
            HideImage();
            defaultManager = defaultManager ?? new SplashScreenManager();
            defaultManager.IsSplashFormVisible = true;
            defaultManager.painter = painter;
            try
            {
                var form = new SplashImageForm(image, painter)
                {
                    FormBorderStyle = FormBorderStyle.None,
                    StartPosition = FormStartPosition.CenterScreen,
                    ShowInTaskbar = false,
                    TopMost = true,
                };
                if (image != null) form.ClientSize = image.Size;
                splashForm = form;
                form.Show();
                form.Refresh();
            }
            catch (Exception) { splashForm = null; }
        }

        public static void HideImage() => HideImage(0);
        public static void HideImage(int fadeOutDelay)
        {
            try { if (splashForm != null && !splashForm.IsDisposed) splashForm.Close(); } catch (Exception) { }
            splashForm = null;
            if (defaultManager != null) defaultManager.IsSplashFormVisible = false;
        }

        ICustomImagePainter painter;

        public void Invalidate()
        {
            try { if (splashForm != null && !splashForm.IsDisposed) { splashForm.Invalidate(); splashForm.Update(); } } catch (Exception) { }
        }

        public static void ShowForm(Type type) => ShowForm(null, type, false, false, false);
        public static void ShowForm(Form parentForm, Type type) => ShowForm(parentForm, type, false, false, false);
        public static void ShowForm(Form parentForm, Type type, bool useFadeIn, bool useFadeOut) => ShowForm(parentForm, type, useFadeIn, useFadeOut, false);
        /// <summary>
        /// The form is created and shown on the calling thread, and an open form is closed rather
        /// than raising an error even when throwExceptionIfAlreadyOpened is set; DevExpress runs
        /// splash forms on a separate thread and throws in that case.
        /// </summary>
        public static void ShowForm(Form parentForm, Type type, bool useFadeIn, bool useFadeOut, bool throwExceptionIfAlreadyOpened)
        {
            CloseForm(false);
            defaultManager = defaultManager ?? new SplashScreenManager();
            defaultManager.ParentForm = parentForm;
            defaultManager.ActiveSplashFormTypeInfo = type;
            defaultManager.IsSplashFormVisible = true;
            try
            {
                if (type != null && typeof(Form).IsAssignableFrom(type))
                {
                    splashForm = (Form)Activator.CreateInstance(type);
                    splashForm.StartPosition = FormStartPosition.CenterScreen;
                    splashForm.Show();
                    splashForm.Refresh();
                }
            }
            catch (Exception) { splashForm = null; }
        }

        public static void ShowDefaultWaitForm() => ShowForm(null, typeof(WaitForm), false, false, false);
        public static void ShowDefaultWaitForm(string caption, string description)
        {
            ShowDefaultWaitForm();
            if (splashForm is WaitForm w) { w.SetCaption(caption); w.SetDescription(description); }
        }

        public static void CloseForm() => CloseForm(false);
        /// <summary>
        /// The flag is ignored: closing when no form is open throws nothing here, unlike DevExpress
        /// when the flag is true.
        /// </summary>
        public static void CloseForm(bool throwExceptionIfAlreadyClosed)
        {
            try { if (splashForm != null && !splashForm.IsDisposed) splashForm.Close(); } catch (Exception) { }
            splashForm = null;
            if (defaultManager != null) defaultManager.IsSplashFormVisible = false;
        }
        /// <summary>
        /// closingDelay and parentForm are ignored in this stub.
        /// </summary>
        public static void CloseForm(bool throwExceptionIfAlreadyClosed, int closingDelay, Form parentForm) => CloseForm(throwExceptionIfAlreadyClosed);

        public void ShowWaitForm() => ShowForm(ParentForm, ActiveSplashFormTypeInfo ?? typeof(WaitForm));
        public void CloseWaitForm() => CloseForm(false);
        public void SetWaitFormCaption(string caption) { if (splashForm is WaitForm w) w.SetCaption(caption); }
        public void SetWaitFormDescription(string description) { if (splashForm is WaitForm w) w.SetDescription(description); }
        public void SendCommand(Enum cmd, object arg) { if (splashForm is WaitForm w) w.ProcessCommand(cmd, arg); }
    }

    /// <summary>Draws over the splash image.</summary>
    public interface ICustomImagePainter
    {
        void Draw(DevExpress.Utils.Drawing.GraphicsCache cache, Rectangle bounds);
    }

    public partial class SplashImageForm : Form
    {
        readonly Image image;
        readonly ICustomImagePainter painter;
        public SplashImageForm(Image image, ICustomImagePainter painter) { this.image = image; this.painter = painter; DoubleBuffered = true; }
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (image != null) e.Graphics.DrawImage(image, ClientRectangle);
            try { painter?.Draw(new DevExpress.Utils.Drawing.GraphicsCache(e.Graphics), ClientRectangle); } catch (Exception) { }
        }
    }

    public partial class SplashFormBase : DevExpress.XtraEditors.XtraForm
    {
        public virtual void ProcessCommand(Enum cmd, object arg) { }
    }

    public partial class SplashScreen : SplashFormBase { }

    public partial class WaitForm : SplashFormBase
    {
        readonly Label caption = new Label { Dock = DockStyle.Top, Height = 24, TextAlign = ContentAlignment.MiddleCenter };
        readonly Label description = new Label { Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter };
        public WaitForm()
        {
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            ShowInTaskbar = false;
            Size = new Size(260, 90);
            Controls.Add(description);
            Controls.Add(caption);
            caption.Text = "Please Wait";
            description.Text = "Loading ...";
        }
        public virtual void SetCaption(string text) => caption.Text = text;
        public virtual void SetDescription(string text) => description.Text = text;
    }

    public partial class ProgressPanel : Control
    {
        public string Caption { get; set; }
        public string Description { get; set; }
        public bool ShowCaption { get; set; } = true;
        public bool ShowDescription { get; set; } = true;
    }
}

namespace DevExpress.XtraWaitForm
{
    public partial class ProgressPanel : DevExpress.XtraSplashScreen.ProgressPanel { }
}

namespace DevExpress.XtraTab
{
    public partial class XtraTabPage : TabPage
    {
        public XtraTabPage() { }
        public XtraTabPage(string text) : base(text) { }
        /// <summary>
        /// PageVisible and PageEnabled are only stored; the tab stays shown and selectable, whereas
        /// DevExpress hides or disables it.
        /// </summary>
        public bool PageVisible { get; set; } = true;
        public bool PageEnabled { get; set; } = true;
        public Image Image { get; set; }
        public string Tooltip { get; set; }
    }

    public partial class XtraTabControl : TabControl, ISupportInitialize
    {
        public XtraTabPage SelectedTabPage { get => SelectedTab as XtraTabPage; set => SelectedTab = value; }
        public int SelectedTabPageIndex { get => SelectedIndex; set => SelectedIndex = value; }
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel(null);
        public DefaultBoolean ShowTabHeader { get; set; }
        public TabHeaderLocation HeaderLocation { get; set; }
        public event TabPageChangedEventHandler SelectedPageChanged;
        /// <summary>
        /// SelectedPageChanging is never raised in this stub, so Cancel has no effect; DevExpress
        /// raises it before the page changes.
        /// </summary>
        public event TabPageChangingEventHandler SelectedPageChanging;
        public void BeginInit() { }
        public void EndInit() { }
        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            // PrevPage is always null here; DevExpress passes the page that was selected before.
            SelectedPageChanged?.Invoke(this, new TabPageChangedEventArgs(null, SelectedTabPage));
        }
    }

    public enum TabHeaderLocation { Top, Left, Bottom, Right }

    public delegate void TabPageChangedEventHandler(object sender, TabPageChangedEventArgs e);
    public partial class TabPageChangedEventArgs : EventArgs
    {
        public TabPageChangedEventArgs(XtraTabPage prevPage, XtraTabPage page) { PrevPage = prevPage; Page = page; }
        public XtraTabPage PrevPage { get; }
        public XtraTabPage Page { get; }
    }

    public delegate void TabPageChangingEventHandler(object sender, TabPageChangingEventArgs e);
    public partial class TabPageChangingEventArgs : TabPageChangedEventArgs
    {
        public TabPageChangingEventArgs(XtraTabPage prevPage, XtraTabPage page) : base(prevPage, page) { }
        public bool Cancel { get; set; }
    }
}

namespace DevExpress.XtraTreeList
{
    public partial class TreeList : Control, ISupportInitialize
    {
        /// <summary>
        /// Setting DataSource builds no nodes, and ExpandAll, CollapseAll and RefreshDataSource do
        /// nothing; DevExpress creates the nodes from the key and parent fields.
        /// </summary>
        public object DataSource { get; set; }
        public string KeyFieldName { get; set; } = "ID";
        public string ParentFieldName { get; set; } = "ParentID";
        public DevExpress.XtraTreeList.Nodes.TreeListNodes Nodes { get; } = new DevExpress.XtraTreeList.Nodes.TreeListNodes();
        public DevExpress.XtraTreeList.Nodes.TreeListNode FocusedNode { get; set; }
        public DevExpress.XtraTreeList.Columns.TreeListColumnCollection Columns { get; } = new DevExpress.XtraTreeList.Columns.TreeListColumnCollection();
        public void ExpandAll() { }
        public void CollapseAll() { }
        public void BeginInit() { }
        public void EndInit() { }
        public void BeginUpdate() { }
        public void EndUpdate() { }
        public void RefreshDataSource() { }
        public event EventHandler FocusedNodeChanged;
    }
}

namespace DevExpress.XtraTreeList.Nodes
{
    public partial class TreeListNode
    {
        public TreeListNode ParentNode { get; set; }
        public TreeListNodes Nodes { get; } = new TreeListNodes();
        public bool Expanded { get; set; }
        public bool Checked { get; set; }
        public object Tag { get; set; }
        public int Id { get; set; }
        public bool HasChildren => Nodes.Count > 0;
        readonly Dictionary<object, object> values = new Dictionary<object, object>();
        public object GetValue(object column) => column != null && values.TryGetValue(column is DevExpress.XtraTreeList.Columns.TreeListColumn c ? c.FieldName : column, out var v) ? v : null;
        public void SetValue(object column, object value) { if (column != null) values[column is DevExpress.XtraTreeList.Columns.TreeListColumn c ? c.FieldName : column] = value; }
        public string GetDisplayText(object column) => Convert.ToString(GetValue(column));
    }

    public partial class TreeListNodes : List<TreeListNode> { }
}

namespace DevExpress.XtraTreeList.Columns
{
    public partial class TreeListColumn
    {
        public string FieldName { get; set; }
        public string Caption { get; set; }
        public bool Visible { get; set; } = true;
        public int VisibleIndex { get; set; }
        public int Width { get; set; } = 75;
    }

    public partial class TreeListColumnCollection : List<TreeListColumn>
    {
        public TreeListColumn this[string fieldName] => this.FirstOrDefault(c => c.FieldName == fieldName);
        public TreeListColumn AddField(string fieldName) { var c = new TreeListColumn { FieldName = fieldName, Caption = fieldName }; Add(c); return c; }
    }
}

namespace DevExpress.XtraVerticalGrid
{
    public partial class VGridControl : Control, ISupportInitialize
    {
        public object DataSource { get; set; }
        /// <summary>
        /// Neither DataSource nor SelectedObject creates rows here, and RetrieveFields does
        /// nothing; DevExpress builds a row for each field or property.
        /// </summary>
        public object SelectedObject { get; set; }
        public int FocusedRecord { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
        public void RetrieveFields() { }
    }

    public partial class PropertyGridControl : VGridControl { }
}

namespace DevExpress.XtraCharts
{
    public partial class Series
    {
        public Series() { }
        public Series(string name) { Name = name; }
        public string Name { get; set; }
        public string ArgumentDataMember { get; set; }
        /// <summary>
        /// Binding a series to DataSource fills no Points in this stub; DevExpress generates points
        /// from the data members.
        /// </summary>
        public object DataSource { get; set; }
        public List<SeriesPoint> Points { get; } = new List<SeriesPoint>();
        public bool Visible { get; set; } = true;
    }

    public partial class SeriesPoint
    {
        public SeriesPoint() { }
        public SeriesPoint(object argument, params double[] values) { Argument = argument; Values = values; }
        public object Argument { get; set; }
        public double[] Values { get; set; }
    }

    public partial class ChartControl : Control, ISupportInitialize
    {
        public object DataSource { get; set; }
        public List<Series> Series { get; } = new List<Series>();
        public string SeriesDataMember { get; set; }
        public object Diagram { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
        public void RefreshData() { }
    }
}

namespace DevExpress.XtraRichEdit
{
    public partial class RichEditControl : Control
    {
        /// <summary>
        /// HtmlText and RtfText are separate stored strings here; DevExpress converts the one
        /// document, so setting one changes what the other returns.
        /// </summary>
        public string HtmlText { get; set; }
        public string RtfText { get; set; }
        public bool ReadOnly { get; set; }
    }
}

namespace DevExpress.XtraSpellChecker
{
    public partial class SpellChecker : Component
    {
        public System.Globalization.CultureInfo Culture { get; set; }
        /// <summary>
        /// Check does nothing, so no spelling errors are found or shown; DevExpress checks the
        /// control's text and shows its spelling dialog.
        /// </summary>
        public void Check(Control control) { }
    }
}

namespace DevExpress.XtraDiagram
{
    public partial class DiagramControl : Control
    {
        public bool ReadOnly { get; set; }
    }
}
