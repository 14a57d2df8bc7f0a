// Stand-in for the DevExpress layout part (LayoutControl, its items and groups), written from
// this project's calls. LayoutControl is a ContainerControl that stacks its items, caption beside control.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraLayout.Utils;

namespace DevExpress.XtraLayout
{
    public partial class LayoutControlOptionsView
    {
        public bool HighlightFocusedItem { get; set; }
        public bool AllowHotTrack { get; set; }
        public bool AllowItemSkinning { get; set; } = true;
        public bool EnableTransparentBackColor { get; set; } = true;
        public bool DrawItemBorders { get; set; }
        public bool UseDefaultDragAndDropRendering { get; set; } = true;
        public bool ShareLookAndFeelWithChildren { get; set; } = true;
        public bool AlwaysScrollActiveControlIntoView { get; set; } = true;
        public DefaultBoolean IsReadOnly { get; set; }
        public bool UseParentAutoScaleFactor { get; set; }
        public bool RightToLeftMirroringApplied { get; set; }
    }

    public partial class LayoutControlOptionsFocus
    {
        public bool AllowFocusTabbedGroups { get; set; } = true;
        public bool AllowFocusReadonlyEditors { get; set; } = true;
        public bool AllowFocusGroups { get; set; } = true;
        public bool AllowFocusControlOnLabelClick { get; set; }
        public bool AllowFocusControlOnActivatedTabPage { get; set; }
        public bool MoveFocusRightToLeft { get; set; }
        public MoveFocusDirection MoveFocusDirection { get; set; }
        public bool ActivateSelectedControlOnGotFocus { get; set; } = true;
        public bool EnableAutoTabOrder { get; set; } = true;
    }

    public enum MoveFocusDirection { AcrossThenDown, DownThenAcross }

    public partial class LayoutControlOptionsItemText
    {
        public int TextToControlDistance { get; set; } = 5;
        public TextAlignMode TextAlignMode { get; set; }
    }

    public enum TextAlignMode { AlignInLayoutControl, AlignInGroups, AlignInGroupsRecursive, AutoSize, CustomSize }

    public partial class OptionsCustomizationForm
    {
        public bool ShowPropertyGrid { get; set; }
        public bool AllowHandleDeleteKey { get; set; } = true;
        public bool EnableUndoManager { get; set; } = true;
        public bool ShowLayoutTreeView { get; set; } = true;
        public bool ShowLoadButton { get; set; } = true;
        public bool ShowSaveButton { get; set; } = true;
    }

    /// <summary>Holds the editors of a detail form; its items name and place the controls.</summary>
    public partial class LayoutControl : ContainerControl, ISupportInitialize
    {
        public LayoutControl()
        {
            Root = new LayoutControlGroup { Owner = this, Name = "Root" };
            AutoScroll = true;
            DoubleBuffered = true;
        }

        public LayoutControlGroup Root { get; set; }
        public LayoutControlOptionsView OptionsView { get; } = new LayoutControlOptionsView();
        public LayoutControlOptionsFocus OptionsFocus { get; } = new LayoutControlOptionsFocus();
        public LayoutControlOptionsItemText OptionsItemText { get; } = new LayoutControlOptionsItemText();
        public OptionsCustomizationForm OptionsCustomizationForm { get; } = new OptionsCustomizationForm();
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel(null);
        public LayoutAppearanceCollection Appearance { get; } = new LayoutAppearanceCollection();
        public bool AllowCustomization { get; set; } = true;
        public bool AllowCustomizationMenu { get; set; } = true;
        public bool IsUpdateLocked { get; private set; }
        public object HiddenItems { get; } = new List<BaseLayoutItem>();
        public bool IsModified { get; set; }
        public BaseLayoutItem FocusedItem { get; set; }

        public IEnumerable<BaseLayoutItem> Items => Root == null ? Enumerable.Empty<BaseLayoutItem>() : Root.AllItems();

        public event EventHandler ItemAdded;
        public event EventHandler ItemRemoved;
        public event EventHandler Changed;
        public event EventHandler ShowCustomization;
        public event EventHandler HideCustomization;

        public void BeginUpdate() { IsUpdateLocked = true; SuspendLayout(); }
        public void EndUpdate() { IsUpdateLocked = false; ResumeLayout(); PerformLayout(); }
        public void BeginInit() { }
        public void EndInit() { }
        /// <summary>
        /// BestFit does nothing in this stub; DevExpress resizes the layout items to fit their
        /// content.
        /// </summary>
        public void BestFit() { }
        /// <summary>
        /// Showing and hiding the customization form do nothing in this stub, whereas DevExpress
        /// opens and closes the form in which users rearrange the layout.
        /// </summary>
        public void ShowCustomizationForm() { }
        public void HideCustomizationForm() { }
        /// <summary>
        /// The four layout save and restore methods are empty in this stub, so no file or stream is
        /// written or read, whereas DevExpress serializes and restores the item layout.
        /// </summary>
        public void SaveLayoutToXml(string xmlFile) { }
        public void RestoreLayoutFromXml(string xmlFile) { }
        public void SaveLayoutToStream(System.IO.Stream stream) { }
        public void RestoreLayoutFromStream(System.IO.Stream stream) { }
        public LayoutControlItem AddItem(string text, Control control)
        {
            if (control != null && !Controls.Contains(control)) Controls.Add(control);
            return Root.AddItem(text, control);
        }
        public LayoutControlItem AddItem(string text) => Root.AddItem(text, null);
        public LayoutControlGroup AddGroup(string text) => Root.AddGroup(text);
        public LayoutControlItem GetItemByControl(Control control) => Items.OfType<LayoutControlItem>().FirstOrDefault(i => ReferenceEquals(i.Control, control));
        public void Clear() { Root.Items.Clear(); Controls.Clear(); }
        public void ShowPrintPreview() { }

        const int RowGap = 4, LabelWidth = 140, DefaultRowHeight = 22;

        IEnumerable<LayoutControlItem> ShownItems() => Items.OfType<LayoutControlItem>().Where(i => i.Visible && i.Control != null && Controls.Contains(i.Control));

        /// <summary>Items are stacked one per row: caption, then the control filling the rest of the width.</summary>
        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            // This layout ignores groups, tab pages, item sizes, Padding, Spacing and TextSize:
            // each visible item with a control on this container becomes one row, with the caption
            // 140 pixels wide on the left (on the right when RightToLeft is Yes) and the control
            // filling the rest of the width, whereas DevExpress places items by the layout tree
            // and their own sizes. For example, at a client width of 500 with a caption, the
            // control gets x 148 and width 348.
            if (IsUpdateLocked) return;
            bool rtl = RightToLeft == RightToLeft.Yes;
            int y = RowGap + AutoScrollPosition.Y;
            foreach (var item in ShownItems())
            {
                var control = item.Control;
                int labelWidth = item.TextVisible && !string.IsNullOrEmpty(item.Text) ? LabelWidth : 0;
                int height = control.Height > 0 && !(control is TextBoxBase) ? Math.Max(control.Height, DefaultRowHeight) : DefaultRowHeight;
                if (control is DevExpress.XtraEditors.BaseEdit) height = DefaultRowHeight;
                int width = Math.Max(20, ClientSize.Width - labelWidth - 3 * RowGap);
                int x = rtl ? RowGap : labelWidth + 2 * RowGap;
                control.SetBounds(x, y, width, height);
                item.Location = new Point(rtl ? ClientSize.Width - labelWidth - RowGap : RowGap, y);
                item.Size = new Size(labelWidth, height);
                y += height + RowGap;
            }
            AutoScrollMinSize = new Size(0, y - AutoScrollPosition.Y);
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            // Captions are drawn here with TextRenderer in the control's Font and ForeColor, and
            // the item's AppearanceItemCaption is ignored, unlike DevExpress, which applies it.
            base.OnPaint(e);
            foreach (var item in ShownItems())
            {
                if (!item.TextVisible || string.IsNullOrEmpty(item.Text) || item.Size.Width <= 0) continue;
                var flags = TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis | (RightToLeft == RightToLeft.Yes ? TextFormatFlags.Right | TextFormatFlags.RightToLeft : TextFormatFlags.Left);
                TextRenderer.DrawText(e.Graphics, item.Text, Font, new Rectangle(item.Location, item.Size), ForeColor, flags);
            }
        }
    }

    public partial class LayoutAppearanceCollection
    {
        public AppearanceObject Control { get; } = new AppearanceObject();
        public AppearanceObject ControlFocused { get; } = new AppearanceObject();
        public AppearanceObject ControlReadOnly { get; } = new AppearanceObject();
        public AppearanceObject ControlDisabled { get; } = new AppearanceObject();
        public AppearanceObject DisabledLayoutItem { get; } = new AppearanceObject();
        public AppearanceObject DisabledLayoutGroupCaption { get; } = new AppearanceObject();
    }

    public partial class BaseLayoutItem : Component
    {
        public string Name { get; set; } = "";
        public string Text { get; set; } = "";
        public string CustomizationFormText { get; set; }
        public bool TextVisible { get; set; } = true;
        public Size TextSize { get; set; }
        public LayoutVisibility Visibility { get; set; } = LayoutVisibility.Always;
        public bool Visible => Visibility != LayoutVisibility.Never;
        public Point Location { get; set; }
        public Size Size { get; set; }
        public Rectangle Bounds => new Rectangle(Location, Size);
        public int Width { get => Size.Width; set => Size = new Size(value, Size.Height); }
        public int Height { get => Size.Height; set => Size = new Size(Size.Width, value); }
        public object Tag { get; set; }
        public LayoutControlGroup Parent { get; set; }
        public LayoutControl Owner { get; set; }
        public AppearanceObject AppearanceItemCaption { get; } = new AppearanceObject();
        public BaseLayoutItemOptionsToolTip OptionsToolTip { get; } = new BaseLayoutItemOptionsToolTip();
        public System.Windows.Forms.Padding Padding { get; set; }
        public System.Windows.Forms.Padding Spacing { get; set; }
        public bool IsGroup => this is LayoutGroup;
        public bool Selected { get; set; }
        public bool Enabled { get; set; } = true;
    }


    public partial class BaseLayoutItemOptionsToolTip
    {
        public string ToolTip { get; set; }
        public string ToolTipTitle { get; set; }
    }

    public partial class LayoutControlItem : BaseLayoutItem
    {
        public LayoutControlItem() { }
        public LayoutControlItem(LayoutControl owner, Control control) { Owner = owner; Control = control; }
        public Control Control { get; set; }
        public SizeConstraintsType SizeConstraintsType { get; set; }
        public Size MinSize { get; set; }
        public Size MaxSize { get; set; }
        public bool ContentVisible { get; set; } = true;
        public ContentAlignment ControlAlignment { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public enum SizeConstraintsType { Default, SupportHorzAlignment, Custom }

    public partial class EmptySpaceItem : BaseLayoutItem { }
    public partial class SimpleSeparator : BaseLayoutItem { }
    public partial class SimpleLabelItem : BaseLayoutItem { }
    public partial class SplitterItem : BaseLayoutItem { }

    public partial class LayoutGroup : BaseLayoutItem
    {
        public LayoutGroupItemCollection Items { get; } = new LayoutGroupItemCollection();
        public bool GroupBordersVisible { get; set; } = true;
        public bool Expanded { get; set; } = true;
        public bool ExpandButtonVisible { get; set; }
        public DefaultBoolean EnableIndentsWithoutBorders { get; set; }
        public LayoutMode LayoutMode { get; set; }
        public AppearanceObject AppearanceGroup { get; } = new AppearanceObject();

        public LayoutControlItem AddItem(string text, Control control)
        {
            var item = new LayoutControlItem { Text = text, Control = control, Parent = this as LayoutControlGroup, Owner = Owner, Name = control?.Name ?? text };
            Items.Add(item);
            return item;
        }
        public LayoutControlItem AddItem() => AddItem("", null);
        public LayoutControlGroup AddGroup(string text)
        {
            var g = new LayoutControlGroup { Text = text, Parent = this as LayoutControlGroup, Owner = Owner, Name = text };
            Items.Add(g);
            return g;
        }
        public LayoutControlGroup AddGroup() => AddGroup("");
        public TabbedControlGroup AddTabbedGroup()
        {
            var g = new TabbedControlGroup { Parent = this as LayoutControlGroup, Owner = Owner };
            Items.Add(g);
            return g;
        }
        public IEnumerable<BaseLayoutItem> AllItems()
        {
            foreach (var i in Items)
            {
                yield return i;
                if (i is LayoutGroup g) foreach (var c in g.AllItems()) yield return c;
                if (i is TabbedGroup t) foreach (var p in t.TabPages) { yield return p; foreach (var c in p.AllItems()) yield return c; }
            }
        }
    }

    public enum LayoutMode { Regular, Flow, Table }

    public partial class LayoutControlGroup : LayoutGroup { }

    public partial class TabbedGroup : BaseLayoutItem
    {
        public List<LayoutGroup> TabPages { get; } = new List<LayoutGroup>();
        public LayoutGroup SelectedTabPage { get; set; }
        public int SelectedTabPageIndex { get; set; }
        public LayoutControlGroup AddTabPage(string text) { var p = new LayoutControlGroup { Text = text, Owner = Owner }; TabPages.Add(p); return p; }
        public event EventHandler SelectedPageChanged;
    }

    public partial class TabbedControlGroup : TabbedGroup { }

    public partial class LayoutGroupItemCollection : List<BaseLayoutItem>
    {
        public BaseLayoutItem FindByName(string name) => this.FirstOrDefault(i => i.Name == name);
        public void AddRange(BaseLayoutItem[] items) => base.AddRange(items);
    }

    public partial class DataLayoutControl : LayoutControl
    {
        public object DataSource { get; set; }
        /// <summary>
        /// RetrieveFields is empty in this stub, whereas DevExpress creates layout items for the
        /// fields of DataSource.
        /// </summary>
        public void RetrieveFields() { }
    }
}

namespace DevExpress.XtraLayout.Utils
{
    public enum LayoutVisibility { Always, Never, OnlyInCustomization, OnlyInRuntime }
    public enum LayoutType { Horizontal, Vertical }
    public enum InsertType { Left, Right, Top, Bottom }
}
