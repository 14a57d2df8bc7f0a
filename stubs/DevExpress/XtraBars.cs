// Stand-in for the DevExpress bars part (bar manager and items, ribbon, alert windows),
// written from this project's calls. AlertControl shows a small plain Form.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraBars
{
    public delegate void ItemClickEventHandler(object sender, ItemClickEventArgs e);
    public partial class ItemClickEventArgs : EventArgs
    {
        public ItemClickEventArgs(BarItem item, BarItemLink link) { Item = item; Link = link; }
        public BarItem Item { get; }
        public BarItemLink Link { get; }
    }

    public partial class BarItemLink
    {
        public BarItemLink(BarItem item) { Item = item; }
        public BarItem Item { get; }
        public bool BeginGroup { get; set; }
        public bool Visible { get; set; } = true;
    }

    public enum BarItemVisibility { Always, Never, OnlyInCustomizing, OnlyInRuntime }
    public enum BarItemPaintStyle { Standard, Caption, CaptionInMenu, CaptionGlyph }
    public enum BarDockStyle { None, Left, Top, Right, Bottom, Standalone }

    public partial class BarItem : Component
    {
        public string Name { get; set; }
        public string Caption { get; set; }
        public string Hint { get; set; }
        public bool Enabled { get; set; } = true;
        public BarItemVisibility Visibility { get; set; }
        public object Tag { get; set; }
        public int Id { get; set; }
        public Image Glyph { get; set; }
        public Image LargeGlyph { get; set; }
        public BarItemPaintStyle PaintStyle { get; set; }
        public BarManager Manager { get; set; }
        public AppearanceObject ItemAppearance { get; } = new AppearanceObject();
        public event ItemClickEventHandler ItemClick;
        public event ItemClickEventHandler ItemDoubleClick;
        public void PerformClick() => ItemClick?.Invoke(this, new ItemClickEventArgs(this, new BarItemLink(this)));
    }

    public partial class BarButtonItem : BarItem
    {
        public BarButtonItem() { }
        public BarButtonItem(BarManager manager, string caption) { Manager = manager; Caption = caption; }
        public BarButtonStyle ButtonStyle { get; set; }
        public bool Down { get; set; }
        public object DropDownControl { get; set; }
    }

    public enum BarButtonStyle { Default, Check, DropDown, CheckDropDown }

    public partial class BarCheckItem : BarItem
    {
        /// <summary>
        /// Setting Checked raises no CheckedChanged in this stub, unlike DevExpress, where a change
        /// of the checked state raises that event.
        /// </summary>
        public bool Checked { get; set; }
        public event ItemClickEventHandler CheckedChanged;
    }

    public partial class BarStaticItem : BarItem { }

    public partial class BarSubItem : BarItem
    {
        public List<BarItemLink> ItemLinks { get; } = new List<BarItemLink>();
        public BarItemLink AddItem(BarItem item) { var l = new BarItemLink(item); ItemLinks.Add(l); return l; }
    }

    public partial class BarEditItem : BarItem
    {
        public DevExpress.XtraEditors.Repository.RepositoryItem Edit { get; set; }
        /// <summary>
        /// Setting EditValue raises no EditValueChanged in this stub, unlike DevExpress, where a
        /// change of the edit value raises that event.
        /// </summary>
        public object EditValue { get; set; }
        public int Width { get; set; }
        public event EventHandler EditValueChanged;
    }

    public partial class Bar
    {
        public Bar() { }
        public Bar(BarManager manager, string name) { Manager = manager; BarName = name; }
        public BarManager Manager { get; set; }
        public string BarName { get; set; }
        public string Text { get; set; }
        public BarDockStyle DockStyle { get; set; }
        public bool Visible { get; set; } = true;
        public List<BarItemLink> ItemLinks { get; } = new List<BarItemLink>();
        public BarItemLink AddItem(BarItem item) { var l = new BarItemLink(item); ItemLinks.Add(l); return l; }
        public void AddItems(BarItem[] items) { foreach (var i in items) AddItem(i); }
    }

    public partial class BarManager : Component
    {
        public BarManager() { }
        public BarManager(IContainer container) { container?.Add(this); }
        public Control Form { get; set; }
        public List<Bar> Bars { get; } = new List<Bar>();
        public List<BarItem> Items { get; } = new List<BarItem>();
        public Bar MainMenu { get; set; }
        public Bar StatusBar { get; set; }
        public int MaxItemId { get; set; }
        public bool AllowCustomization { get; set; } = true;
        public event ItemClickEventHandler ItemClick;
        /// <summary>
        /// BeginUpdate and EndUpdate do nothing here, whereas DevExpress holds off layout and
        /// repainting of the bars until the matching EndUpdate.
        /// </summary>
        public void BeginUpdate() { }
        public void EndUpdate() { }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public partial class BarAndDockingController : Component { }

    public partial class PopupMenu : Component
    {
        public PopupMenu() { }
        public PopupMenu(BarManager manager) { Manager = manager; }
        public PopupMenu(IContainer container) { container?.Add(this); }
        public BarManager Manager { get; set; }
        public List<BarItemLink> ItemLinks { get; } = new List<BarItemLink>();
        public BarItemLink AddItem(BarItem item) { var l = new BarItemLink(item); ItemLinks.Add(l); return l; }
        public void AddItems(BarItem[] items) { foreach (var i in items) AddItem(i); }
        /// <summary>
        /// ShowPopup and HidePopup are empty, and BeforePopup and CloseUp are never raised in this
        /// stub; DevExpress shows the menu at the given screen point and raises those events around
        /// it.
        /// </summary>
        public void ShowPopup(Point point) { }
        public void HidePopup() { }
        public void ClearLinks() => ItemLinks.Clear();
        public event CancelEventHandler BeforePopup;
        public event EventHandler CloseUp;
    }

}

namespace DevExpress.XtraBars.Ribbon
{
    public partial class RibbonControl : Control
    {
        /// <summary>
        /// The ribbon only keeps these lists and draws nothing in this stub, unlike DevExpress,
        /// which paints pages, groups and item links.
        /// </summary>
        public List<RibbonPage> Pages { get; } = new List<RibbonPage>();
        public List<DevExpress.XtraBars.BarItem> Items { get; } = new List<DevExpress.XtraBars.BarItem>();
        public RibbonPage SelectedPage { get; set; }
        public bool Minimized { get; set; }
        public RibbonControlStyle RibbonStyle { get; set; }
        public object ApplicationButtonDropDownControl { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public enum RibbonControlStyle { Default, Office2007, Office2010, Office2013, Office2019, MacOffice, TabletOffice, OfficeUniversal }

    public partial class RibbonPage : Component
    {
        public RibbonPage() { }
        public RibbonPage(string text) { Text = text; }
        public string Text { get; set; }
        public string Name { get; set; }
        public bool Visible { get; set; } = true;
        public List<RibbonPageGroup> Groups { get; } = new List<RibbonPageGroup>();
    }

    public partial class RibbonPageGroup : Component
    {
        public RibbonPageGroup() { }
        public RibbonPageGroup(string text) { Text = text; }
        public string Text { get; set; }
        public string Name { get; set; }
        public bool ShowCaptionButton { get; set; } = true;
        public List<DevExpress.XtraBars.BarItemLink> ItemLinks { get; } = new List<DevExpress.XtraBars.BarItemLink>();
    }

    public partial class RibbonForm : DevExpress.XtraEditors.XtraForm
    {
        public RibbonControl Ribbon { get; set; }
        public RibbonStatusBar StatusBar { get; set; }
    }

    public partial class RibbonStatusBar : Control
    {
        public RibbonControl Ribbon { get; set; }
    }
}

namespace DevExpress.XtraBars.Alerter
{
    public enum AlertFormLocation { TopLeft, TopRight, BottomLeft, BottomRight }
    public enum AlertFormShowingEffect { FadeIn, SlideHorizontal, SlideVertical, MoveHorizontal, MoveVertical }
    public enum AlertFormControlBoxPosition { Default, Top, Right }
    public enum AlertFormDisplaySpeed { Slow, Moderate, Fast }

    /// <summary>The text, caption and image of one alert.</summary>
    public partial class AlertInfo
    {
        public AlertInfo(string caption, string text) { Caption = caption; Text = text; }
        public AlertInfo(string caption, string text, string hotTrackedText) : this(caption, text) { HotTrackedText = hotTrackedText; }
        public AlertInfo(string caption, string text, Image image) : this(caption, text) { Image = image; }
        public AlertInfo(string caption, string text, string hotTrackedText, Image image) : this(caption, text, hotTrackedText) { Image = image; }
        public AlertInfo(string caption, string text, string hotTrackedText, Image image, object tag) : this(caption, text, hotTrackedText, image) { Tag = tag; }
        public string Caption { get; set; }
        public string Text { get; set; }
        public string HotTrackedText { get; set; }
        public Image Image { get; set; }
        public object Tag { get; set; }
    }

    public partial class AlertButton
    {
        public AlertButton() { }
        public AlertButton(Image image) { Image = image; }
        public AlertButton(Image image, AlertButtonStyle style) { Image = image; Style = style; }
        public Image Image { get; set; }
        public string Name { get; set; }
        public string Hint { get; set; }
        public bool Down { get; set; }
        public bool Visible { get; set; } = true;
        public AlertButtonStyle Style { get; set; }
    }

    public enum AlertButtonStyle { Button, CheckButton }

    public partial class AlertButtonCollection : List<AlertButton>
    {
        public void AddRange(AlertButton[] buttons) => base.AddRange(buttons);
    }

    /// <summary>The window of one alert.</summary>
    public partial class AlertForm : Form
    {
        public AlertForm() { }
        public AlertForm(AlertInfo info) { Info = info; Text = info?.Caption; }
        public AlertInfo Info { get; set; }
        public double OpacityLevel { get => Opacity; set => Opacity = value; }
        public AlertControl AlertControl { get; set; }
        public AlertButtonCollection Buttons { get; } = new AlertButtonCollection();
    }

    public delegate void AlertClickEventHandler(object sender, AlertClickEventArgs e);
    public partial class AlertClickEventArgs : EventArgs
    {
        public AlertClickEventArgs(AlertInfo info, AlertForm form) { Info = info; AlertForm = form; }
        public AlertInfo Info { get; }
        public AlertForm AlertForm { get; }
    }

    public delegate void AlertButtonClickEventHandler(object sender, AlertButtonClickEventArgs e);
    public partial class AlertButtonClickEventArgs : EventArgs
    {
        public AlertButtonClickEventArgs(AlertButton button, AlertInfo info, AlertForm form) { Button = button; Info = info; AlertForm = form; }
        public AlertButton Button { get; }
        public string ButtonName => Button?.Name;
        public AlertInfo Info { get; }
        public AlertForm AlertForm { get; }
    }

    public delegate void AlertFormEventHandler(object sender, AlertFormEventArgs e);
    public partial class AlertFormEventArgs : EventArgs
    {
        public AlertFormEventArgs(AlertForm form) { AlertForm = form; }
        public AlertForm AlertForm { get; }
        public AlertInfo Info => AlertForm?.Info;
    }

    public delegate void AlertFormLoadEventHandler(object sender, AlertFormLoadEventArgs e);
    public partial class AlertFormLoadEventArgs : AlertFormEventArgs
    {
        public AlertFormLoadEventArgs(AlertForm form) : base(form) { }
    }

    public delegate void AlertFormClosingEventHandler(object sender, AlertFormClosingEventArgs e);
    public partial class AlertFormClosingEventArgs : AlertFormEventArgs
    {
        public AlertFormClosingEventArgs(AlertForm form) : base(form) { }
        public bool Cancel { get; set; }
        public CloseReason CloseReason { get; set; }
    }

    /// <summary>Shows alert windows near a corner of the screen.</summary>
    public partial class AlertControl : Component
    {
        public AlertControl() { }
        public AlertControl(IContainer container) { container?.Add(this); }
        public AlertFormLocation FormLocation { get; set; } = AlertFormLocation.BottomRight;
        /// <summary>
        /// FormShowingEffect, ControlBoxPosition and FormDisplaySpeed are stored but never read
        /// here, so the stub's window appears without the animation DevExpress applies.
        /// </summary>
        public AlertFormShowingEffect FormShowingEffect { get; set; }
        public AlertFormControlBoxPosition ControlBoxPosition { get; set; }
        public AlertFormDisplaySpeed FormDisplaySpeed { get; set; }
        public int AutoFormDelay { get; set; } = 7000;
        public bool AutoHeight { get; set; }
        public bool AllowHotTrack { get; set; } = true;
        public bool AllowHtmlText { get; set; }
        public bool ShowPinButton { get; set; } = true;
        public bool ShowCloseButton { get; set; } = true;
        public bool ShowToolTips { get; set; } = true;
        /// <summary>
        /// FormMaxCount is never read in this stub, whereas DevExpress limits how many alert
        /// windows are open at once.
        /// </summary>
        public int FormMaxCount { get; set; }
        public AppearanceObject AppearanceText { get; } = new AppearanceObject();
        public AppearanceObject AppearanceCaption { get; } = new AppearanceObject();
        public AppearanceObject AppearanceHotTrackedText { get; } = new AppearanceObject();
        public AlertButtonCollection Buttons { get; } = new AlertButtonCollection();
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel(null);
        public List<AlertForm> AlertFormList { get; } = new List<AlertForm>();

        public event AlertClickEventHandler AlertClick;
        public event AlertButtonClickEventHandler ButtonClick;
        public event AlertFormEventHandler BeforeFormShow;
        public event AlertFormLoadEventHandler FormLoad;
        /// <summary>
        /// FormClosing and ButtonClick are never raised by this stub, unlike DevExpress, which
        /// raises FormClosing before an alert closes and ButtonClick when an alert button is
        /// pressed.
        /// </summary>
        public event AlertFormClosingEventHandler FormClosing;
        public event AlertFormEventHandler FormClosed;

        public void Show(Form owner, string caption, string text) => Show(owner, new AlertInfo(caption, text));
        public void Show(Form owner, string caption, string text, Image image) => Show(owner, new AlertInfo(caption, text, image));
        public void Show(Form owner, string caption, string text, string hotTrackedText) => Show(owner, new AlertInfo(caption, text, hotTrackedText));
        public void Show(Form owner, string caption, string text, string hotTrackedText, Image image) => Show(owner, new AlertInfo(caption, text, hotTrackedText, image));
        public void Show(Form owner, string caption, string text, string hotTrackedText, Image image, object tag) => Show(owner, new AlertInfo(caption, text, hotTrackedText, image, tag));

        /// <summary>Opens a small window with the alert's caption and text; a click on the text raises AlertClick.</summary>
        public void Show(Form owner, AlertInfo info)
        {
            try { ShowCore(owner, info); }
            catch (Exception) { }
        }

        void ShowCore(Form owner, AlertInfo info)
        {
            var form = new AlertForm(info)
            {
                AlertControl = this,
                FormBorderStyle = FormBorderStyle.FixedToolWindow,
                ShowInTaskbar = false,
                StartPosition = FormStartPosition.Manual,
                Size = new Size(320, 110),
                TopMost = true,
            };
            var label = new Label { Dock = DockStyle.Fill, Text = info?.Text ?? "", TextAlign = ContentAlignment.MiddleCenter, Cursor = Cursors.Hand };
            label.Click += (s, e) => AlertClick?.Invoke(this, new AlertClickEventArgs(info, form));
            form.Controls.Add(label);
            var area = Screen.PrimaryScreen?.WorkingArea ?? new Rectangle(0, 0, 800, 600);
            int x = FormLocation == AlertFormLocation.TopLeft || FormLocation == AlertFormLocation.BottomLeft ? area.Left : area.Right - form.Width;
            int y = FormLocation == AlertFormLocation.TopLeft || FormLocation == AlertFormLocation.TopRight ? area.Top : area.Bottom - form.Height;
            form.Location = new Point(x, y);
            form.FormClosed += (s, e) => { AlertFormList.Remove(form); FormClosed?.Invoke(this, new AlertFormEventArgs(form)); };
            BeforeFormShow?.Invoke(this, new AlertFormEventArgs(form));
            FormLoad?.Invoke(this, new AlertFormLoadEventArgs(form));
            AlertFormList.Add(form);
            if (AutoFormDelay > 0)
            {
                var timer = new Timer { Interval = AutoFormDelay };
                timer.Tick += (s, e) => { timer.Stop(); timer.Dispose(); if (!form.IsDisposed) form.Close(); };
                timer.Start();
            }
            if (owner != null && !owner.IsDisposed) form.Show(owner); else form.Show();
        }
    }
}
