// Stand-in for the DevExpress editors part (XtraEditors, repository items, editor controls),
// written from this project's calls. Controls derive from the nearest Windows Forms type;
// properties are plain auto-properties and events are plain events.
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
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.Mask;
using DevExpress.XtraEditors.DXErrorProvider;
using DevExpress.LookAndFeel;

namespace DevExpress.XtraEditors
{
    public static partial class XtraMessageBox
    {
        public static bool AllowHtmlText { get; set; }
        /// <summary>
        /// Every overload in this stub forwards to the standard Windows Forms MessageBox, so no
        /// skinned dialog appears, unlike DevExpress XtraMessageBox. AllowHtmlText is stored but
        /// never read, so HTML tags in the text show as plain characters.
        /// </summary>
        public static DialogResult Show(string text) => MessageBox.Show(text);
        public static DialogResult Show(string text, string caption) => MessageBox.Show(text, caption);
        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons) => MessageBox.Show(text, caption, buttons);
        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon) => MessageBox.Show(text, caption, buttons, icon);
        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton) => MessageBox.Show(text, caption, buttons, icon, defaultButton);
        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton, MessageBoxOptions options) => MessageBox.Show(text, caption, buttons, icon, defaultButton, options);
        public static DialogResult Show(IWin32Window owner, string text) => MessageBox.Show(owner, text);
        public static DialogResult Show(IWin32Window owner, string text, string caption) => MessageBox.Show(owner, text, caption);
        public static DialogResult Show(IWin32Window owner, string text, string caption, MessageBoxButtons buttons) => MessageBox.Show(owner, text, caption, buttons);
        public static DialogResult Show(IWin32Window owner, string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon) => MessageBox.Show(owner, text, caption, buttons, icon);
        public static DialogResult Show(IWin32Window owner, string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton) => MessageBox.Show(owner, text, caption, buttons, icon, defaultButton);
        /// <summary>
        /// In this stub the lookAndFeel argument is ignored and a standard Windows message box
        /// opens, unlike DevExpress, which draws the dialog with the skin of the look and feel it
        /// is given.
        /// </summary>
        public static DialogResult Show(UserLookAndFeel lookAndFeel, string text) => MessageBox.Show(text);
        public static DialogResult Show(UserLookAndFeel lookAndFeel, string text, string caption) => MessageBox.Show(text, caption);
        public static DialogResult Show(UserLookAndFeel lookAndFeel, string text, string caption, MessageBoxButtons buttons) => MessageBox.Show(text, caption, buttons);
        public static DialogResult Show(UserLookAndFeel lookAndFeel, string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon) => MessageBox.Show(text, caption, buttons, icon);
    }

    public static partial class XtraInputBox
    {
        public static string Show(string prompt, string title, string defaultResponse)
        {
            using (var form = new Form { Text = title, FormBorderStyle = FormBorderStyle.FixedDialog, StartPosition = FormStartPosition.CenterScreen, ClientSize = new Size(360, 110), MinimizeBox = false, MaximizeBox = false })
            {
                var label = new Label { Text = prompt, Left = 10, Top = 10, Width = 340 };
                var box = new TextBox { Text = defaultResponse, Left = 10, Top = 36, Width = 340 };
                var ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Left = 194, Top = 72 };
                var cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Left = 275, Top = 72 };
                form.Controls.AddRange(new Control[] { label, box, ok, cancel });
                form.AcceptButton = ok; form.CancelButton = cancel;
                return form.ShowDialog() == DialogResult.OK ? box.Text : "";
            }
        }
    }

    public partial class XtraForm : Form
    {
        /// <summary>
        /// LookAndFeel, Appearance, AllowFormSkin and IconOptionsImage are only stored in this
        /// stub, and the form paints as a plain Windows Forms form, unlike DevExpress XtraForm,
        /// which draws its title bar and borders with the active skin.
        /// </summary>
        public XtraForm() { LookAndFeel = new UserLookAndFeel(this); }
        public UserLookAndFeel LookAndFeel { get; }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public bool AllowFormSkin { get; set; } = true;
        public bool ShowMdiChildCaptionInParentTitle { get; set; }
        public Image IconOptionsImage { get; set; }
    }

    public partial class XtraUserControl : UserControl
    {
        public XtraUserControl() { LookAndFeel = new UserLookAndFeel(this); }
        public UserLookAndFeel LookAndFeel { get; }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
    }

    public partial class XtraScrollableControl : ScrollableControl
    {
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel(null);
        public AppearanceObject Appearance { get; } = new AppearanceObject();
    }

    /// <summary>Base of the editors' controls.</summary>
    public partial class BaseControl : Control, ISupportInitialize
    {
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel(null);
        public BorderStyles BorderStyle { get; set; }
        public string ToolTip { get; set; }
        public string ToolTipTitle { get; set; }
        public object ToolTipController { get; set; }
        public virtual void BeginInit() { }
        public virtual void EndInit() { }
    }

    public enum BorderStyles { Default, NoBorder, Simple, Flat, HotFlat, UltraFlat, Style3D, Office2003 }

    public enum FindMode { Default, Always, FindClick }
    public enum WaitAnimationOptions { Default, Panel, Indicator }
    public enum ShowButtonModeEnum { Default, ShowAlways, ShowForFocusedRow, ShowForFocusedCell, ShowOnlyInEditor }

    public partial class BaseEdit : BaseControl
    {
        RepositoryItem properties;
        object editValue;

        public BaseEdit() { }

        protected virtual RepositoryItem CreateRepositoryItem() => new RepositoryItem();

        public RepositoryItem Properties
        {
            get
            {
                if (properties == null) { properties = CreateRepositoryItem(); properties.OwnerEdit = this; }
                return properties;
            }
        }

        public virtual string EditorTypeName => GetType().Name;

        /// <summary>An in-place editor shares the column's repository item when the types fit.</summary>
        internal void UseRepositoryItem(RepositoryItem item)
        {
            if (item != null && CreateRepositoryItem().GetType().IsInstanceOfType(item)) properties = item;
        }

        public event EventHandler EditValueChanged;
        public event ChangingEventHandler EditValueChanging;
        public event ConvertEditValueEventHandler ParseEditValue;
        public event ConvertEditValueEventHandler FormatEditValue;
        public event CustomDisplayTextEventHandler CustomDisplayText;
        public event BaseContainerValidateEditorEventHandler InvalidValue;
        public event EventHandler Modified;

        public virtual object EditValue
        {
            get => editValue;
            set
            {
                if (Equals(editValue, value)) return;
                var changing = new ChangingEventArgs(editValue, value);
                EditValueChanging?.Invoke(this, changing);
                Properties.RaiseEditValueChanging(this, changing);
                if (changing.Cancel) return;
                OldEditValue = editValue;
                editValue = changing.NewValue;
                IsModified = true;
                OnEditValueChanged();
            }
        }

        protected virtual void OnEditValueChanged()
        {
            base.Text = GetDisplayTextCore(editValue);
            EditValueChanged?.Invoke(this, EventArgs.Empty);
            Properties.RaiseEditValueChanged(this, EventArgs.Empty);
            Invalidate();
        }

        protected virtual string GetDisplayTextCore(object value) => Properties.GetDisplayText(value);

        public virtual object OldEditValue { get; protected set; }
        protected override Size DefaultSize => new Size(100, 22);
        internal void RaiseKeyDown(KeyEventArgs e) => OnKeyDown(e);
        internal void RaiseKeyUp(KeyEventArgs e) => OnKeyUp(e);
        public bool IsModified { get; set; }
        public string ErrorText { get; set; }
        public ErrorType ErrorIconAlignmentType { get; set; }
        public Image ErrorIcon { get; set; }
        public bool InplaceType { get; set; }
        public bool ReadOnly { get => Properties.ReadOnly; set => Properties.ReadOnly = value; }
        public bool EnterMoveNextControl { get; set; }

        public override string Text
        {
            get => GetDisplayTextCore(EditValue);
            set => EditValue = value;
        }

        /// <summary>
        /// In this stub DoValidate always returns true without raising Validating or InvalidValue.
        /// In DevExpress it validates the current value and can return false.
        /// </summary>
        public virtual bool DoValidate() => true;
        public virtual void Reset() => EditValue = null;
        public virtual void SendKey(object message, KeyEventArgs e) { }
        /// <summary>
        /// SelectAll and DeselectAll do nothing in this stub, and SendKey ignores its key, unlike
        /// DevExpress, where SelectAll selects the editor's text and SendKey passes the key to the
        /// editor.
        /// </summary>
        public virtual void SelectAll() { }
        public virtual void DeselectAll() { }
        public virtual void RefreshEditValue() => OnEditValueChanged();

        /// <summary>
        /// This stub paints the editor with Windows Forms drawing: a flat border, a combo button
        /// for popup editors and the display text. DevExpress paints editors with the active skin
        /// instead.
        /// </summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var rect = ClientRectangle;
            if (this is TextEdit)
            {
                e.Graphics.FillRectangle(ReadOnly || !Enabled ? SystemBrushes.Control : SystemBrushes.Window, rect);
                ControlPaint.DrawBorder(e.Graphics, rect, SystemColors.ControlDark, ButtonBorderStyle.Solid);
                if (this is PopupBaseEdit && rect.Width > 40)
                {
                    var button = new Rectangle(RightToLeft == RightToLeft.Yes ? rect.Left + 1 : rect.Right - 18, rect.Top + 1, 17, rect.Height - 2);
                    ControlPaint.DrawComboButton(e.Graphics, button, ButtonState.Flat);
                    rect = RightToLeft == RightToLeft.Yes ? new Rectangle(rect.Left + 18, rect.Top, rect.Width - 18, rect.Height) : new Rectangle(rect.Left, rect.Top, rect.Width - 18, rect.Height);
                }
                rect.Inflate(-3, 0);
            }
            var flags = TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis | (RightToLeft == RightToLeft.Yes ? TextFormatFlags.Right | TextFormatFlags.RightToLeft : TextFormatFlags.Left);
            TextRenderer.DrawText(e.Graphics, Text ?? "", Font, rect, ForeColor, flags);
        }
    }

    public partial class TextEdit : BaseEdit
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemTextEdit();
        public new RepositoryItemTextEdit Properties => (RepositoryItemTextEdit)base.Properties;
        /// <summary>
        /// In this stub SelectionStart, SelectionLength and SelectedText are plain stored values
        /// that are not tied to the text. In DevExpress they read and change the selection in the
        /// edit box.
        /// </summary>
        public int SelectionStart { get; set; }
        public int SelectionLength { get; set; }
        public string SelectedText { get; set; }
        public int MaxLength { get => Properties.MaxLength; set => Properties.MaxLength = value; }
        /// <summary>
        /// In this stub Paste, Copy, Cut and Undo have empty bodies and CanUndo is always false,
        /// unlike DevExpress TextEdit, which works with the clipboard and keeps an undo buffer.
        /// </summary>
        public virtual void Paste() { }
        public virtual void Copy() { }
        public virtual void Cut() { }
        public virtual void Undo() { }
        public bool CanUndo => false;
        /// <summary>
        /// In this stub MaskBox returns the editor itself, unlike DevExpress, where it is the
        /// separate inner text box that holds the typed text.
        /// </summary>
        public Control MaskBox => this;
    }

    public partial class ButtonEdit : TextEdit
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemButtonEdit();
        public new RepositoryItemButtonEdit Properties => (RepositoryItemButtonEdit)base.Properties;
        public event ButtonPressedEventHandler ButtonClick;
        public event ButtonPressedEventHandler ButtonPressed;
        public void PerformClick(EditorButton button)
        {
            var args = new ButtonPressedEventArgs(button);
            ButtonClick?.Invoke(this, args);
            Properties.RaiseButtonClick(this, args);
        }
    }

    public partial class PopupBaseEdit : ButtonEdit
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemPopupBase();
        public new RepositoryItemPopupBase Properties => (RepositoryItemPopupBase)base.Properties;
        public bool IsPopupOpen { get; private set; }
        public event EventHandler Popup;
        public event CancelEventHandler QueryPopUp;
        public event CloseUpEventHandler CloseUp;
        public event EventHandler Closed;
        /// <summary>
        /// In this stub ShowPopup only raises QueryPopUp and Popup and sets IsPopupOpen, so no
        /// drop-down window opens, unlike DevExpress, which shows the popup form. The repository
        /// item's own Popup, QueryPopUp, CloseUp and Closed events are never raised here.
        /// </summary>
        public virtual void ShowPopup()
        {
            var c = new CancelEventArgs();
            QueryPopUp?.Invoke(this, c);
            if (c.Cancel) return;
            IsPopupOpen = true;
            Popup?.Invoke(this, EventArgs.Empty);
        }
        public virtual void ClosePopup()
        {
            if (!IsPopupOpen) return;
            IsPopupOpen = false;
            CloseUp?.Invoke(this, new CloseUpEventArgs(EditValue));
            Closed?.Invoke(this, EventArgs.Empty);
        }
        /// <summary>
        /// In this stub CancelPopup does the same as ClosePopup, so CloseUp reports AcceptValue
        /// true. In DevExpress, canceling closes the popup without accepting its value.
        /// </summary>
        public void CancelPopup() => ClosePopup();
    }

    public partial class DateEdit : PopupBaseEdit
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemDateEdit();
        public new RepositoryItemDateEdit Properties => (RepositoryItemDateEdit)base.Properties;
        public DateTime DateTime
        {
            get => EditValue is DateTime d ? d : (EditValue != null && DateTime.TryParse(EditValue.ToString(), out var p) ? p : DateTime.MinValue);
            set => EditValue = value;
        }
        public DateTime? DateTimeOffset => EditValue as DateTime?;
    }

    public partial class TimeEdit : ButtonEdit
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemTimeEdit();
        public new RepositoryItemTimeEdit Properties => (RepositoryItemTimeEdit)base.Properties;
        public DateTime Time { get => EditValue is DateTime d ? d : DateTime.MinValue; set => EditValue = value; }
    }

    /// <summary>A number typed in its box (also on a plain form); EditValue is the number (of ValueType) once it parses.</summary>
    public partial class SpinEdit : ButtonEdit
    {
        readonly TextBox input = new TextBox { TextAlign = HorizontalAlignment.Right };
        readonly DevExpress.ExpressApp.Win.Editors.InputLink link;
        public SpinEdit()
        {
            link = new DevExpress.ExpressApp.Win.Editors.InputLink(this, input, () => DevExpress.ExpressApp.Win.Editors.EditFormat.Number(input.Text, ValueType), v => input.Text = DevExpress.ExpressApp.Win.Editors.EditFormat.Text(v));
            input.TextChanged += (s, e) => link.InputChanged();
            input.Leave += (s, e) => link.ValueChanged(EditValue);
        }
        public Type ValueType { get; set; } = typeof(decimal);
        public TextBox InputControl => input;
        protected override void OnEditValueChanged() { base.OnEditValueChanged(); if (link != null) link.ValueChanged(EditValue); }
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemSpinEdit();
        public new RepositoryItemSpinEdit Properties => (RepositoryItemSpinEdit)base.Properties;
        public decimal Value
        {
            get { try { return EditValue == null || EditValue is DBNull ? 0m : Convert.ToDecimal(EditValue, CultureInfo.CurrentCulture); } catch { return 0m; } }
            set => EditValue = value;
        }
    }

    public partial class CalcEdit : PopupBaseEdit
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemCalcEdit();
        public new RepositoryItemCalcEdit Properties => (RepositoryItemCalcEdit)base.Properties;
        public decimal Value
        {
            get { try { return EditValue == null || EditValue is DBNull ? 0m : Convert.ToDecimal(EditValue, CultureInfo.CurrentCulture); } catch { return 0m; } }
            set => EditValue = value;
        }
    }

    public partial class MemoEdit : TextEdit
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemMemoEdit();
        public new RepositoryItemMemoEdit Properties => (RepositoryItemMemoEdit)base.Properties;
        /// <summary>
        /// In this stub Lines splits only on '\n', so text set with Windows line breaks keeps a
        /// trailing '\r' on every line but the last. DevExpress MemoEdit returns the lines without
        /// line-break characters.
        /// </summary>
        public string[] Lines { get => (Text ?? "").Split('\n'); set => Text = string.Join(Environment.NewLine, value ?? new string[0]); }
    }

    public partial class ComboBoxEdit : PopupBaseEdit
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemComboBox();
        public new RepositoryItemComboBox Properties => (RepositoryItemComboBox)base.Properties;
        public int SelectedIndex
        {
            get => Properties.Items.IndexOf(EditValue);
            set => EditValue = value >= 0 && value < Properties.Items.Count ? Properties.Items[value] : null;
        }
        public object SelectedItem { get => EditValue; set => EditValue = value; }
        public event EventHandler SelectedIndexChanged;
        public event EventHandler SelectedValueChanged;
        protected override void OnEditValueChanged()
        {
            base.OnEditValueChanged();
            SelectedIndexChanged?.Invoke(this, EventArgs.Empty);
            SelectedValueChanged?.Invoke(this, EventArgs.Empty);
        }
    }

    public partial class ImageComboBoxEdit : ComboBoxEdit
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemImageComboBox();
        public new RepositoryItemImageComboBox Properties => (RepositoryItemImageComboBox)base.Properties;
    }

    public partial class MRUEdit : ComboBoxEdit { }

    public partial class LookUpEditBase : PopupBaseEdit
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemLookUpEditBase();
        public new RepositoryItemLookUpEditBase Properties => (RepositoryItemLookUpEditBase)base.Properties;
    }

    /// <summary>Holds its data source, display member and value member on Properties; EditValue is the key.</summary>
    public partial class LookUpEdit : LookUpEditBase
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemLookUpEdit();
        public new RepositoryItemLookUpEdit Properties => (RepositoryItemLookUpEdit)base.Properties;
        public int ItemIndex
        {
            get => Properties.GetIndexByKeyValue(EditValue);
            set => EditValue = Properties.GetKeyValue(value);
        }
        public object GetSelectedDataRow() => Properties.GetDataSourceRowByKeyValue(EditValue);
        public override string Text
        {
            get => base.Text;
            set => EditValue = Properties.GetKeyValueByDisplayValue(value) ?? (object)value;
        }
        public object GetColumnValue(string fieldName) => Properties.GetDataSourceValue(fieldName, ItemIndex);
        public object GetColumnValue(LookUpColumnInfo column) => GetColumnValue(column?.FieldName);
        public event EventHandler ListChanged;
        /// <summary>
        /// In this stub ListChanged and ProcessNewValue are never raised, so typed text that
        /// matches no row is never offered to a handler. In DevExpress ProcessNewValue lets a
        /// handler add such text as a new value.
        /// </summary>
        public event ProcessNewValueEventHandler ProcessNewValue;
    }

    public partial class GridLookUpEditBase : LookUpEditBase
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemGridLookUpEditBase();
        public new RepositoryItemGridLookUpEditBase Properties => (RepositoryItemGridLookUpEditBase)base.Properties;
        public object GetSelectedDataRow() => Properties.GetRowByKeyValue(EditValue);
    }

    public partial class GridLookUpEdit : GridLookUpEditBase
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemGridLookUpEdit();
        public new RepositoryItemGridLookUpEdit Properties => (RepositoryItemGridLookUpEdit)base.Properties;
    }

    public partial class SearchLookUpEdit : GridLookUpEditBase
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemSearchLookUpEdit();
        public new RepositoryItemSearchLookUpEdit Properties => (RepositoryItemSearchLookUpEdit)base.Properties;
    }

    /// <summary>EditValue is the checked items' values joined with the separator (", " by default).</summary>
    public partial class CheckedComboBoxEdit : PopupBaseEdit
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemCheckedComboBoxEdit();
        public new RepositoryItemCheckedComboBoxEdit Properties => (RepositoryItemCheckedComboBoxEdit)base.Properties;

        public override object EditValue
        {
            get => base.EditValue;
            set
            {
                base.EditValue = value;
                Properties.SetCheckedFromValue(value);
            }
        }

        public void SetEditValue(object value) => EditValue = value;
        public void CheckAll() { Properties.Items.SetAll(CheckState.Checked); RefreshFromItems(); }
        public void SetItemChecked(int index, bool check) { Properties.Items[index].CheckState = check ? CheckState.Checked : CheckState.Unchecked; RefreshFromItems(); }
        internal void RefreshFromItems() => base.EditValue = Properties.GetCheckedItemsValue();
        public override void RefreshEditValue() => RefreshFromItems();
        public IEnumerable<object> GetCheckedItems() => Properties.Items.Where(i => i.CheckState == CheckState.Checked).Select(i => i.Value);
    }

    public partial class CheckEdit : BaseEdit
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemCheckEdit();
        public new RepositoryItemCheckEdit Properties => (RepositoryItemCheckEdit)base.Properties;
        public event EventHandler CheckedChanged;
        public event EventHandler CheckStateChanged;
        public bool Checked
        {
            get => Equals(EditValue, Properties.ValueChecked) || (EditValue is bool b && b);
            set => EditValue = value ? Properties.ValueChecked : Properties.ValueUnchecked;
        }
        public CheckState CheckState
        {
            get => Checked ? CheckState.Checked : (EditValue == null || EditValue is DBNull ? CheckState.Indeterminate : CheckState.Unchecked);
            set => Checked = value == CheckState.Checked;
        }
        public void Toggle() => Checked = !Checked;
        protected override void OnClick(EventArgs e) { base.OnClick(e); if (!ReadOnly && Enabled) Toggle(); }
        protected override void OnPaint(PaintEventArgs e)
        {
            var glyph = new Rectangle(RightToLeft == RightToLeft.Yes ? Width - 16 : 1, Math.Max(0, (Height - 13) / 2), 13, 13);
            ControlPaint.DrawCheckBox(e.Graphics, glyph, (Checked ? ButtonState.Checked : ButtonState.Normal) | ButtonState.Flat);
            var text = new Rectangle(RightToLeft == RightToLeft.Yes ? 0 : 18, 0, Math.Max(0, Width - 18), Height);
            TextRenderer.DrawText(e.Graphics, Properties.Caption ?? "", Font, text, ForeColor, TextFormatFlags.VerticalCenter | (RightToLeft == RightToLeft.Yes ? TextFormatFlags.Right | TextFormatFlags.RightToLeft : TextFormatFlags.Left));
        }
        protected override void OnEditValueChanged()
        {
            base.OnEditValueChanged();
            CheckedChanged?.Invoke(this, EventArgs.Empty);
            CheckStateChanged?.Invoke(this, EventArgs.Empty);
        }
        protected override string GetDisplayTextCore(object value) => Properties.Caption;
    }

    public partial class ToggleSwitch : BaseEdit
    {
        public bool IsOn { get => EditValue is bool b && b; set => EditValue = value; }
        /// <summary>
        /// In this stub clicking does not change IsOn and Toggled is never raised. Properties is
        /// also a plain RepositoryItem rather than a toggle switch item. DevExpress ToggleSwitch
        /// flips its state on click and raises Toggled.
        /// </summary>
        public event EventHandler Toggled;
    }

    public partial class RadioGroup : BaseEdit
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemRadioGroup();
        public new RepositoryItemRadioGroup Properties => (RepositoryItemRadioGroup)base.Properties;
        public int SelectedIndex
        {
            get { for (int i = 0; i < Properties.Items.Count; i++) if (Equals(Properties.Items[i].Value, EditValue)) return i; return -1; }
            set => EditValue = value >= 0 && value < Properties.Items.Count ? Properties.Items[value].Value : null;
        }
        /// <summary>
        /// In this stub SelectedIndexChanged is never raised and no radio buttons are drawn or
        /// clickable, unlike DevExpress RadioGroup, which shows its items and raises the event when
        /// the selection changes.
        /// </summary>
        public event EventHandler SelectedIndexChanged;
    }

    public partial class PictureEdit : BaseEdit
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemPictureEdit();
        public new RepositoryItemPictureEdit Properties => (RepositoryItemPictureEdit)base.Properties;
        public Image Image { get => EditValue as Image; set => EditValue = value; }
        /// <summary>
        /// LoadImage has an empty body in this stub, unlike DevExpress, where it opens a file
        /// dialog and loads the chosen picture.
        /// </summary>
        public void LoadImage() { }
    }

    public partial class ImageEdit : PopupBaseEdit
    {
        public Image Image { get => EditValue as Image; set => EditValue = value; }
    }

    public partial class HyperLinkEdit : ButtonEdit
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemHyperLinkEdit();
        public new RepositoryItemHyperLinkEdit Properties => (RepositoryItemHyperLinkEdit)base.Properties;
        public event OpenLinkEventHandler OpenLink;
    }

    public partial class ColorEdit : PopupBaseEdit
    {
        public Color Color { get => EditValue is Color c ? c : Color.Empty; set => EditValue = value; }
    }

    public partial class TrackBarControl : BaseEdit
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemTrackBar();
        public new RepositoryItemTrackBar Properties => (RepositoryItemTrackBar)base.Properties;
        public int Value { get => EditValue == null ? 0 : Convert.ToInt32(EditValue); set => EditValue = value; }
    }

    public partial class BaseStyleControl : BaseControl
    {
        public AppearanceObject Appearance { get; } = new AppearanceObject();
    }

    public partial class ProgressBarBaseControl : BaseEdit
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemProgressBar();
        public new RepositoryItemProgressBar Properties => (RepositoryItemProgressBar)base.Properties;
    }

    public partial class ProgressBarControl : ProgressBarBaseControl
    {
        public int Position
        {
            get => EditValue == null ? Properties.Minimum : Convert.ToInt32(EditValue);
            set => EditValue = Math.Max(Properties.Minimum, Math.Min(Properties.Maximum, value));
        }
        public void PerformStep() => Position = Position + Properties.Step;
        public void Increment(int value) => Position = Position + value;
        public event EventHandler PositionChanged;
        protected override void OnEditValueChanged() { base.OnEditValueChanged(); PositionChanged?.Invoke(this, EventArgs.Empty); }
        protected override string GetDisplayTextCore(object value)
        {
            if (!Properties.ShowTitle) return "";
            int range = Math.Max(1, Properties.Maximum - Properties.Minimum);
            int pos = value == null ? Properties.Minimum : Convert.ToInt32(value);
            return Properties.PercentView ? ((pos - Properties.Minimum) * 100 / range) + "%" : pos.ToString();
        }
    }

    public partial class MarqueeProgressBarControl : ProgressBarBaseControl
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemMarqueeProgressBar();
        public new RepositoryItemMarqueeProgressBar Properties => (RepositoryItemMarqueeProgressBar)base.Properties;
    }

    public partial class SimpleButton : Button, ISupportInitialize
    {
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public AppearanceObject AppearanceHovered { get; } = new AppearanceObject();
        public AppearanceObject AppearancePressed { get; } = new AppearanceObject();
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel(null);
        public SimpleButtonImageOptions ImageOptions { get; } = new SimpleButtonImageOptions();
        public ImageLocation ImageLocation { get; set; }
        public bool AllowFocus { get; set; } = true;
        public object ToolTip { get; set; }
        public BorderStyles ButtonStyle { get; set; }
        /// <summary>
        /// In this stub SimpleButton is a plain Windows Forms Button, and its Appearance,
        /// LookAndFeel and ImageOptions are stored but never used for drawing. DevExpress paints
        /// these buttons with the skin and the given image.
        /// </summary>
        public void BeginInit() { }
        public void EndInit() { }
    }

    public partial class DropDownButton : SimpleButton
    {
        public object DropDownControl { get; set; }
        public bool ActAsDropDown { get; set; }
    }

    public partial class CheckButton : SimpleButton
    {
        /// <summary>
        /// In this stub Checked is a plain property: clicking does not toggle it and CheckedChanged
        /// is never raised, unlike DevExpress CheckButton, which toggles Checked on each click.
        /// </summary>
        public bool Checked { get; set; }
        public event EventHandler CheckedChanged;
    }

    public partial class SimpleButtonImageOptions
    {
        public Image Image { get; set; }
        public ImageLocation Location { get; set; }
        public object ImageList { get; set; }
        public int ImageIndex { get; set; } = -1;
        public object SvgImage { get; set; }
    }

    public enum ImageLocation { Default, TopCenter, TopLeft, TopRight, MiddleCenter, MiddleLeft, MiddleRight, BottomCenter, BottomLeft, BottomRight }

    public partial class LabelControl : Label
    {
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public LabelAutoSizeMode AutoSizeMode { get; set; }
        public bool AllowHtmlString { get; set; }
        public LabelLineOrientation LineOrientation { get; set; }
        public bool LineVisible { get; set; }
        public LabelLineStyle LineLocation { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public enum LabelAutoSizeMode { Default, None, Horizontal, Vertical }
    public enum LabelLineOrientation { Default, Horizontal, Vertical }
    public enum LabelLineStyle { Default, Center, Top, Bottom, Left, Right }

    public partial class HyperlinkLabelControl : LabelControl
    {
        public event HyperlinkClickEventHandler HyperlinkClick;
    }

    public delegate void HyperlinkClickEventHandler(object sender, HyperlinkClickEventArgs e);
    public partial class HyperlinkClickEventArgs : EventArgs
    {
        public string Link { get; set; }
        public string Text { get; set; }
    }

    public partial class PanelControl : Panel, ISupportInitialize
    {
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel(null);
        public new BorderStyles BorderStyle { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public partial class GroupControl : PanelControl
    {
        public AppearanceObject AppearanceCaption { get; } = new AppearanceObject();
        public bool ShowCaption { get; set; } = true;
    }

    public partial class SplitGroupPanel : PanelControl { }

    public partial class SplitContainerControl : SplitContainer, ISupportInitialize
    {
        /// <summary>
        /// In this stub Panel1Control and Panel2Control are new panels that are never placed inside
        /// the splitter's panels. Horizontal and PanelVisibility are only stored and do not change
        /// the layout, unlike DevExpress SplitContainerControl.
        /// </summary>
        public SplitGroupPanel Panel1Control { get; } = new SplitGroupPanel();
        public SplitGroupPanel Panel2Control { get; } = new SplitGroupPanel();
        public bool Horizontal { get; set; } = true;
        /// <summary>
        /// In this stub any exception from setting SplitterDistance, such as a value out of range
        /// for the current size, is swallowed and the old position stays.
        /// </summary>
        public int SplitterPosition { get => SplitterDistance; set { try { SplitterDistance = value; } catch (Exception) { } } }
        public SplitPanelVisibility PanelVisibility { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public enum SplitFixedPanel { None, Panel1, Panel2 }
    public enum SplitPanelVisibility { Both, Panel1, Panel2 }

    public partial class SeparatorControl : Control { public int LineThickness { get; set; } = 1; }

    public partial class BaseListBoxControl : ListBox, ISupportInitialize
    {
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel(null);
        public bool HotTrackItems { get; set; }
        public HorzAlignment HorzAlignmentItems { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
        public new object SelectedValue { get => base.SelectedValue; set { try { base.SelectedValue = value; } catch (Exception) { } } }
        public object GetItemValue(int index) => index < 0 || index >= Items.Count ? null : FilterItemValue(Items[index]);
        object FilterItemValue(object item) => string.IsNullOrEmpty(ValueMember) ? item : FilterItemOnProperty(item, ValueMember);
    }

    public partial class ListBoxControl : BaseListBoxControl { }

    public partial class CheckedListBoxControl : BaseListBoxControl
    {
        public event ItemCheckEventHandler ItemCheck;
        public event ItemCheckingEventHandler ItemChecking;
        public bool CheckOnClick { get; set; }
        /// <summary>
        /// In this stub SetItemChecked, CheckAll and UnCheckAll have empty bodies, so nothing is
        /// ever checked and ItemCheck and ItemChecking are never raised. In DevExpress
        /// CheckedListBoxControl these methods change the items' check states.
        /// </summary>
        public void SetItemChecked(int index, bool value) { }
        public void CheckAll() { }
        public void UnCheckAll() { }
    }

    public delegate void ItemCheckingEventHandler(object sender, ItemCheckingEventArgs e);
    public partial class ItemCheckingEventArgs : CancelEventArgs
    {
        public int Index { get; set; }
        public CheckState NewValue { get; set; }
        public CheckState OldValue { get; set; }
    }

    public partial class ImageListBoxControl : BaseListBoxControl { }

    public partial class PopupContainerControl : PanelControl
    {
        public PopupContainerEdit OwnerEdit { get; set; }
    }

    public partial class PopupContainerEdit : PopupBaseEdit
    {
        protected override RepositoryItem CreateRepositoryItem() => new RepositoryItemPopupContainerEdit();
        public new RepositoryItemPopupContainerEdit Properties => (RepositoryItemPopupContainerEdit)base.Properties;
    }

    public partial class FilterControl : Control
    {
        public object FilterCriteria { get; set; }
        public object SourceControl { get; set; }
        public string FilterString { get; set; }
    }

    public partial class DefaultToolTipController : Component
    {
        public object DefaultController { get; set; }
    }

    public partial class WindowsFormsSettings
    {
        public static Font DefaultFont { get; set; }
        public static DefaultBoolean AllowHoverAnimation { get; set; }
        /// <summary>
        /// In this stub EnableFormSkins, EnableMdiFormSkins, SetDPIAware and ForceDirectXPaint do
        /// nothing, and setting DefaultFont changes no control. In DevExpress these settings turn
        /// on form skinning, DPI awareness and DirectX painting for the whole application.
        /// </summary>
        public static void EnableFormSkins() { }
        public static void EnableMdiFormSkins() { }
        public static void SetDPIAware() { }
        public static void ForceDirectXPaint() { }
        public static DefaultBoolean RightToLeft { get; set; }
    }
}

namespace DevExpress.XtraEditors.Mask
{
    public enum MaskType { None, DateTime, DateTimeAdvancingCaret, Numeric, RegEx, Regular, Simple, Custom, TimeSpan, DateOnly, TimeOnly }
    public enum AutoCompleteType { Default, None, Strong, Optimistic }

    public partial class MaskProperties
    {
        public MaskType MaskType { get; set; }
        public string EditMask { get; set; } = "";
        public bool UseMaskAsDisplayFormat { get; set; }
        public bool IgnoreMaskBlank { get; set; } = true;
        public bool SaveLiteral { get; set; } = true;
        public bool ShowPlaceHolders { get; set; } = true;
        public char PlaceHolder { get; set; } = '_';
        public bool BeepOnError { get; set; }
        public AutoCompleteType AutoComplete { get; set; }
        public CultureInfo Culture { get; set; }
        /// <summary>
        /// This stub's Assign copies six settings only, so PlaceHolder, BeepOnError, AutoComplete
        /// and Culture keep their old values. DevExpress copies every mask setting.
        /// </summary>
        public void Assign(MaskProperties source)
        {
            if (source == null) return;
            MaskType = source.MaskType; EditMask = source.EditMask; UseMaskAsDisplayFormat = source.UseMaskAsDisplayFormat;
            IgnoreMaskBlank = source.IgnoreMaskBlank; SaveLiteral = source.SaveLiteral; ShowPlaceHolders = source.ShowPlaceHolders;
        }
    }
}

namespace DevExpress.XtraEditors.DXErrorProvider
{
    public enum ErrorType { None, Default, Information, Warning, Critical, User1, User2, User3, User4, User5, User6, User7, User8, User9 }

    public partial class DXErrorProvider : Component
    {
        /// <summary>
        /// In this stub errors are only kept in this dictionary: no error icon or tooltip appears
        /// beside a control, and SetIconAlignment ignores its arguments. DevExpress DXErrorProvider
        /// shows an icon next to each control that has an error.
        /// </summary>
        readonly Dictionary<Control, KeyValuePair<string, ErrorType>> errors = new Dictionary<Control, KeyValuePair<string, ErrorType>>();
        public DXErrorProvider() { }
        public DXErrorProvider(IContainer container) { container?.Add(this); }
        public ContainerControl ContainerControl { get; set; }
        public object DataSource { get; set; }
        public string DataMember { get; set; }
        public void SetError(Control control, string errorText) => SetError(control, errorText, ErrorType.Default);
        public void SetError(Control control, string errorText, ErrorType errorType)
        {
            if (control == null) return;
            if (string.IsNullOrEmpty(errorText)) errors.Remove(control); else errors[control] = new KeyValuePair<string, ErrorType>(errorText, errorType);
        }
        public string GetError(Control control) => control != null && errors.TryGetValue(control, out var v) ? v.Key : "";
        public ErrorType GetErrorType(Control control) => control != null && errors.TryGetValue(control, out var v) ? v.Value : ErrorType.None;
        public bool HasErrors => errors.Count > 0;
        public void ClearErrors() => errors.Clear();
        public void SetIconAlignment(Control control, ErrorIconAlignment value) { }
    }
}

namespace DevExpress.XtraEditors.Filtering
{
    public partial class FilterColumn { public string FieldName { get; set; } public string ColumnCaption { get; set; } }
    public partial class FilterColumnCollection : List<FilterColumn> { }
}

namespace DevExpress.XtraEditors.Popup
{
    public partial class PopupBaseForm : Form { }
    public partial class PopupLookUpEditForm : PopupBaseForm { }
}

namespace DevExpress.XtraEditors.ViewInfo
{
    public partial class BaseEditViewInfo
    {
        public BaseEditViewInfo() { }
        public BaseEditViewInfo(RepositoryItem item) { Item = item; }
        public RepositoryItem Item { get; set; }
        public Rectangle Bounds { get; set; }
        public object EditValue { get; set; }
        public string DisplayText { get; set; }
        public AppearanceObject PaintAppearance { get; } = new AppearanceObject();
    }

    public partial class TextEditViewInfo : BaseEditViewInfo
    {
        public TextEditViewInfo() { }
        public TextEditViewInfo(RepositoryItem item) : base(item) { }
    }

    public partial class CheckObjectInfoArgs
    {
        public Rectangle GlyphRect { get; set; }
        public Rectangle Bounds { get; set; }
        public CheckState CheckState { get; set; }
        public string Caption { get; set; }
    }

    public partial class CheckEditViewInfo : BaseEditViewInfo
    {
        public CheckEditViewInfo() { }
        public CheckEditViewInfo(RepositoryItem item) : base(item) { }
        public CheckObjectInfoArgs CheckInfo { get; } = new CheckObjectInfoArgs();
    }
}

namespace DevExpress.XtraEditors.Controls
{
    public delegate void ChangingEventHandler(object sender, ChangingEventArgs e);
    public partial class ChangingEventArgs : CancelEventArgs
    {
        public ChangingEventArgs(object oldValue, object newValue) { OldValue = oldValue; NewValue = newValue; }
        public ChangingEventArgs(object oldValue, object newValue, bool cancel) : this(oldValue, newValue) { Cancel = cancel; }
        public object OldValue { get; }
        public object NewValue { get; set; }
    }

    public delegate void CustomDisplayTextEventHandler(object sender, CustomDisplayTextEventArgs e);
    public partial class CustomDisplayTextEventArgs : EventArgs
    {
        public CustomDisplayTextEventArgs() { }
        public CustomDisplayTextEventArgs(object value, string displayText) { Value = value; DisplayText = displayText; }
        public object Value { get; set; }
        public string DisplayText { get; set; }
    }

    public delegate void ConvertEditValueEventHandler(object sender, ConvertEditValueEventArgs e);
    public partial class ConvertEditValueEventArgs : EventArgs
    {
        public ConvertEditValueEventArgs() { }
        public ConvertEditValueEventArgs(object value) { Value = value; }
        public object Value { get; set; }
        public bool Handled { get; set; }
    }

    public delegate void BaseContainerValidateEditorEventHandler(object sender, BaseContainerValidateEditorEventArgs e);
    public partial class BaseContainerValidateEditorEventArgs : EventArgs
    {
        public BaseContainerValidateEditorEventArgs(object value) { Value = value; }
        public object Value { get; set; }
        public bool Valid { get; set; } = true;
        public string ErrorText { get; set; }
    }

    public delegate void InvalidValueExceptionEventHandler(object sender, InvalidValueExceptionEventArgs e);
    public partial class ExceptionEventArgs : EventArgs
    {
        public ExceptionEventArgs() { }
        public ExceptionEventArgs(string errorText, Exception exception) { ErrorText = errorText; Exception = exception; }
        public string ErrorText { get; set; }
        public Exception Exception { get; set; }
        public string WindowCaption { get; set; }
        public string WindowText { get; set; }
        public ExceptionMode ExceptionMode { get; set; } = ExceptionMode.DisplayError;
    }
    public partial class InvalidValueExceptionEventArgs : ExceptionEventArgs
    {
        public InvalidValueExceptionEventArgs() { }
        public InvalidValueExceptionEventArgs(string errorText, Exception exception, object value) : base(errorText, exception) { Value = value; }
        public object Value { get; set; }
    }

    public enum ExceptionMode { DisplayError, ThrowException, NoAction, Ignore }
    public enum CheckStyles { Standard, Radio, UserDefined, Style1, Style2, Style3, Style4, Style5, Style6, Style7, Style8, Style9, Style10, Style11, Style12, Style13, Style14, Style15, Style16 }
    public enum TextEditStyles { Standard, DisableTextEditor, HideTextEditor }
    public enum ButtonPredefines { Glyph, Close, Right, Left, Up, Down, Ellipsis, Combo, Undo, Redo, OK, Plus, Minus, Delete, DropDown, Search, Clear, Separator }
    public enum PopupFilterMode { Default, StartsWith, Contains }
    public enum BestFitMode { None, BestFit, BestFitResizePopup }
    public enum SearchMode { OnlyInPopup, AutoComplete, AutoFilter, AutoSearch }
    public enum ProgressViewStyle { Broken, Solid }
    public enum ShowDropDown { SingleClick, DoubleClick, Never }
    public enum EditValueChangedFiringMode { Default, Buffered }
    public enum HighlightStyle { Default, Standard, Skinned }
    public enum PictureSizeMode { Clip, Stretch, Zoom, Squeeze, StretchHorizontal, StretchVertical }
    public enum ResizeMode { Default, FrameResize, LiveResize }
    public enum StyleIndeterminate { Unchecked, Checked, Inactive, InactiveChecked, Grayed }

    public delegate void ButtonPressedEventHandler(object sender, ButtonPressedEventArgs e);
    public partial class ButtonPressedEventArgs : EventArgs
    {
        public ButtonPressedEventArgs(EditorButton button) { Button = button; }
        public EditorButton Button { get; }
    }

    public partial class EditorButton
    {
        public EditorButton() { }
        public EditorButton(ButtonPredefines kind) { Kind = kind; }
        public EditorButton(ButtonPredefines kind, string caption) { Kind = kind; Caption = caption; }
        public ButtonPredefines Kind { get; set; }
        public string Caption { get; set; }
        public bool Visible { get; set; } = true;
        public bool Enabled { get; set; } = true;
        public object Tag { get; set; }
        public string ToolTip { get; set; }
        public Image Image { get; set; }
        public bool IsLeft { get; set; }
        public int Width { get; set; } = -1;
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public EditorButtonImageOptions ImageOptions { get; } = new EditorButtonImageOptions();
    }

    public partial class EditorButtonImageOptions { public Image Image { get; set; } public object SvgImage { get; set; } }

    public partial class EditorButtonCollection : List<EditorButton>
    {
        public new EditorButton Add(EditorButton button) { base.Add(button); return button; }
        public void AddRange(EditorButton[] buttons) => base.AddRange(buttons);
    }

    public delegate void CloseUpEventHandler(object sender, CloseUpEventArgs e);
    public partial class CloseUpEventArgs : EventArgs
    {
        public CloseUpEventArgs(object value) { Value = value; AcceptValue = true; }
        public CloseUpEventArgs(object value, bool acceptValue) { Value = value; AcceptValue = acceptValue; }
        public object Value { get; set; }
        public bool AcceptValue { get; set; }
    }

    public delegate void ProcessNewValueEventHandler(object sender, ProcessNewValueEventArgs e);
    public partial class ProcessNewValueEventArgs : EventArgs
    {
        public ProcessNewValueEventArgs(object displayValue) { DisplayValue = displayValue; }
        public object DisplayValue { get; set; }
        public bool Handled { get; set; }
    }

    public delegate void OpenLinkEventHandler(object sender, OpenLinkEventArgs e);
    public partial class OpenLinkEventArgs : EventArgs
    {
        public OpenLinkEventArgs(object editValue) { EditValue = editValue; }
        public object EditValue { get; set; }
        public bool Handled { get; set; }
    }


    public partial class LookUpColumnInfo
    {
        public LookUpColumnInfo() { }
        public LookUpColumnInfo(string fieldName) { FieldName = fieldName; Caption = fieldName; }
        public LookUpColumnInfo(string fieldName, string caption) { FieldName = fieldName; Caption = caption; }
        public LookUpColumnInfo(string fieldName, string caption, int width) : this(fieldName, caption) { Width = width; }
        public LookUpColumnInfo(string fieldName, int width) : this(fieldName) { Width = width; }
        public LookUpColumnInfo(string fieldName, int width, string caption) : this(fieldName, caption) { Width = width; }
        public string FieldName { get; set; }
        public string Caption { get; set; }
        public int Width { get; set; } = 20;
        public bool Visible { get; set; } = true;
        public FormatType FormatType { get; set; }
        public string FormatString { get; set; }
        public HorzAlignment Alignment { get; set; }
        public DevExpress.Data.ColumnSortOrder SortOrder { get; set; }
    }

    public partial class LookUpColumnInfoCollection : List<LookUpColumnInfo>
    {
        public LookUpColumnInfo this[string fieldName] => this.FirstOrDefault(c => string.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase));
        public void AddRange(LookUpColumnInfo[] columns) => base.AddRange(columns);
        public int VisibleCount => this.Count(c => c.Visible);
    }

    public partial class ComboBoxItemCollection : List<object>
    {
        public void AddRange(object[] items) => base.AddRange(items);
        public void BeginUpdate() { }
        public void EndUpdate() { }
        public void AddRange(ICollection items) { foreach (var i in items) Add(i); }
    }

    public partial class ComboBoxItem
    {
        public ComboBoxItem() { }
        public ComboBoxItem(object value) { Value = value; }
        public object Value { get; set; }
        public override string ToString() => Value?.ToString() ?? "";
    }

    public partial class ListBoxItem
    {
        public ListBoxItem() { }
        public ListBoxItem(object value) { Value = value; }
        public ListBoxItem(object value, object tag) { Value = value; Tag = tag; }
        public object Value { get; set; }
        public object Tag { get; set; }
        public override string ToString() => Value?.ToString() ?? "";
    }

    public partial class CheckedListBoxItem : ListBoxItem
    {
        public CheckedListBoxItem() { }
        public CheckedListBoxItem(object value) : base(value) { }
        public CheckedListBoxItem(object value, bool isChecked) : base(value) { CheckState = isChecked ? CheckState.Checked : CheckState.Unchecked; }
        public CheckedListBoxItem(object value, string description) : base(value) { Description = description; }
        public CheckedListBoxItem(object value, string description, CheckState checkState) : this(value, description) { CheckState = checkState; }
        public CheckedListBoxItem(object value, string description, CheckState checkState, bool enabled) : this(value, description, checkState) { Enabled = enabled; }
        public CheckedListBoxItem(object value, CheckState checkState) : base(value) { CheckState = checkState; }
        public string Description { get; set; }
        public CheckState CheckState { get; set; }
        public bool Enabled { get; set; } = true;
        public override string ToString() => Description ?? base.ToString();
    }

    public partial class CheckedListBoxItemCollection : List<CheckedListBoxItem>
    {
        public CheckedListBoxItem Add(object value) { var i = value as CheckedListBoxItem ?? new CheckedListBoxItem(value); base.Add(i); return i; }
        public CheckedListBoxItem Add(object value, bool isChecked) { var i = new CheckedListBoxItem(value, isChecked); base.Add(i); return i; }
        public CheckedListBoxItem Add(object value, string description) { var i = new CheckedListBoxItem(value, description); base.Add(i); return i; }
        public CheckedListBoxItem Add(object value, CheckState state, bool enabled) { var i = new CheckedListBoxItem(value, state) { Enabled = enabled }; base.Add(i); return i; }
        public CheckedListBoxItem Add(object value, string description, CheckState state, bool enabled) { var i = new CheckedListBoxItem(value, description, state, enabled); base.Add(i); return i; }
        public void AddRange(CheckedListBoxItem[] items) => base.AddRange(items);
        public CheckedListBoxItem FindItemByValue(object value) => this.FirstOrDefault(i => Equals(i.Value, value) || (i.Value != null && value != null && i.Value.ToString() == value.ToString()));
        public void BeginUpdate() { }
        public void EndUpdate() { }
        internal void SetAll(CheckState state) { foreach (var i in this) i.CheckState = state; }
        public List<object> GetCheckedValues() => this.Where(i => i.CheckState == CheckState.Checked).Select(i => i.Value).ToList();
    }

    public partial class ImageComboBoxItem : ComboBoxItem
    {
        public ImageComboBoxItem() { }
        public ImageComboBoxItem(object value) : base(value) { }
        public ImageComboBoxItem(string description, object value) : base(value) { Description = description; }
        public ImageComboBoxItem(string description, object value, int imageIndex) : this(description, value) { ImageIndex = imageIndex; }
        public string Description { get; set; }
        public int ImageIndex { get; set; } = -1;
        public override string ToString() => Description ?? base.ToString();
    }

    public partial class ImageComboBoxItemCollection : List<ImageComboBoxItem>
    {
        public void AddRange(ImageComboBoxItem[] items) => base.AddRange(items);
        public void AddEnum(Type enumType) { foreach (var v in Enum.GetValues(enumType)) Add(new ImageComboBoxItem(v.ToString(), v)); }
        public void BeginUpdate() { }
        public void EndUpdate() { }
    }

    public partial class RadioGroupItem
    {
        public RadioGroupItem() { }
        public RadioGroupItem(object value, string description) { Value = value; Description = description; }
        public object Value { get; set; }
        public string Description { get; set; }
        public bool Enabled { get; set; } = true;
    }

    public partial class RadioGroupItemCollection : List<RadioGroupItem>
    {
        public void AddRange(RadioGroupItem[] items) => base.AddRange(items);
    }
}

namespace DevExpress.XtraEditors.Repository
{
    /// <summary>Settings of an editor; also the in-place editor a grid column uses.</summary>
    public partial class RepositoryItem : Component
    {
        public RepositoryItem() { }
        public BaseEdit OwnerEdit { get; set; }
        public string Name { get; set; }
        public object Tag { get; set; }
        public virtual string EditorTypeName => GetType().Name.Replace("RepositoryItem", "");
        public bool ReadOnly { get; set; }
        public bool Editable => !ReadOnly;
        public bool Enabled { get; set; } = true;
        public bool AutoHeight { get; set; } = true;
        public bool AllowFocused { get; set; } = true;
        public string NullText { get; set; } = "";
        public string NullValuePrompt { get; set; }
        public bool NullValuePromptShowForEmptyValue { get; set; }
        public DefaultBoolean AllowNullInput { get; set; }
        public BorderStyles BorderStyle { get; set; }
        public RightToLeft RightToLeft { get; set; }
        public FormatInfo DisplayFormat { get; } = new FormatInfo();
        public FormatInfo EditFormat { get; } = new FormatInfo();
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public AppearanceObject AppearanceDisabled { get; } = new AppearanceObject();
        public AppearanceObject AppearanceFocused { get; } = new AppearanceObject();
        public AppearanceObject AppearanceReadOnly { get; } = new AppearanceObject();
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel(null);
        public EditValueChangedFiringMode EditValueChangedFiringMode { get; set; }
        public int EditValueChangedDelay { get; set; }
        public ExportMode ExportMode { get; set; }

        public event EventHandler EditValueChanged;
        public event ChangingEventHandler EditValueChanging;
        public event EventHandler Click;
        public event EventHandler DoubleClick;
        public event KeyEventHandler KeyDown;
        public event KeyEventHandler KeyUp;
        public event KeyPressEventHandler KeyPress;
        public event EventHandler Enter;
        public event EventHandler Leave;
        public event CancelEventHandler Validating;
        public event ConvertEditValueEventHandler ParseEditValue;
        public event ConvertEditValueEventHandler FormatEditValue;
        public event CustomDisplayTextEventHandler CustomDisplayText;
        public event MouseEventHandler MouseDown;
        public event MouseEventHandler MouseUp;
        public event EventHandler Modified;

        internal bool HasCustomDisplayText => CustomDisplayText != null;
        internal void RaiseEditValueChanged(object sender, EventArgs e) => EditValueChanged?.Invoke(sender, e);
        internal void RaiseEditValueChanging(object sender, ChangingEventArgs e) => EditValueChanging?.Invoke(sender, e);
        public void RaiseClick(object sender, EventArgs e) => Click?.Invoke(sender, e);
        public void RaiseKeyDown(object sender, KeyEventArgs e) => KeyDown?.Invoke(sender, e);

        /// <summary>Text shown for a value: custom display text handler, then the display format.</summary>
        public virtual string GetDisplayText(object editValue) => GetDisplayText(DisplayFormat, editValue);

        /// <summary>
        /// In this stub the format argument is ignored and FormatValue always uses DisplayFormat.
        /// DevExpress formats the value with the FormatInfo passed in, so calls that pass
        /// EditFormat get edit-style text there.
        /// </summary>
        public virtual string GetDisplayText(FormatInfo format, object editValue)
        {
            string text = FormatValue(editValue);
            if (CustomDisplayText != null)
            {
                var args = new CustomDisplayTextEventArgs(editValue, text);
                CustomDisplayText(this, args);
                text = args.DisplayText;
            }
            return text;
        }

        protected virtual string FormatValue(object value)
        {
            if (value == null || value is DBNull) return NullText ?? "";
            var fmt = DisplayFormat?.FormatString;
            if (!string.IsNullOrEmpty(fmt) && value is IFormattable f)
            {
                try { return fmt.Contains("{") ? string.Format(fmt, value) : f.ToString(fmt, CultureInfo.CurrentCulture); }
                catch (FormatException) { }
            }
            return Convert.ToString(value, CultureInfo.CurrentCulture);
        }

        /// <summary>
        /// In this stub only ten item type names map to editors, and any other gives a TextEdit.
        /// For example, a RepositoryItemRadioGroup yields a TextEdit here; UseRepositoryItem then
        /// rejects the radio group item because it is not a RepositoryItemTextEdit, so the editor
        /// keeps its own settings. DevExpress creates the matching editor for every repository item
        /// type.
        /// </summary>
        public virtual BaseEdit CreateEditor()
        {
            var name = GetType().Name.Replace("RepositoryItem", "");
            BaseEdit edit;
            switch (name)
            {
                case "TextEdit": edit = new TextEdit(); break;
                case "ButtonEdit": edit = new ButtonEdit(); break;
                case "DateEdit": edit = new DateEdit(); break;
                case "SpinEdit": edit = new SpinEdit(); break;
                case "CheckEdit": edit = new CheckEdit(); break;
                case "LookUpEdit": edit = new LookUpEdit(); break;
                case "MemoEdit": edit = new MemoEdit(); break;
                case "ComboBox": edit = new ComboBoxEdit(); break;
                case "CheckedComboBoxEdit": edit = new CheckedComboBoxEdit(); break;
                case "CalcEdit": edit = new CalcEdit(); break;
                default: edit = new TextEdit(); break;
            }
            edit.InplaceType = true;
            edit.UseRepositoryItem(this);
            return edit;
        }

        /// <summary>
        /// In this stub Assign copies only ReadOnly, NullText, AutoHeight and the two formats' type
        /// and string, so Clone loses every other setting, such as Enabled or Appearance.
        /// DevExpress Assign copies all of the item's settings.
        /// </summary>
        public virtual void Assign(RepositoryItem item)
        {
            if (item == null) return;
            ReadOnly = item.ReadOnly; NullText = item.NullText; AutoHeight = item.AutoHeight;
            DisplayFormat.FormatType = item.DisplayFormat.FormatType; DisplayFormat.FormatString = item.DisplayFormat.FormatString;
            EditFormat.FormatType = item.EditFormat.FormatType; EditFormat.FormatString = item.EditFormat.FormatString;
        }

        public virtual void BeginInit() { }
        public virtual void EndInit() { }
        public virtual void BeginUpdate() { }
        public virtual void EndUpdate() { }
        public virtual RepositoryItem Clone() { var c = (RepositoryItem)Activator.CreateInstance(GetType()); c.Assign(this); return c; }
    }

    public enum ExportMode { Default, Value, DisplayText }

    public partial class RepositoryItemTextEdit : RepositoryItem
    {
        public MaskProperties Mask { get; } = new MaskProperties();
        public int MaxLength { get; set; }
        public CharacterCasing CharacterCasing { get; set; }
        public char PasswordChar { get; set; }
        public bool UseSystemPasswordChar { get; set; }
        public bool ValidateOnEnterKey { get; set; }
        public bool HideSelection { get; set; } = true;
        public TextEditStyles TextEditStyle { get; set; }
        public DefaultBoolean UseReadOnlyAppearance { get; set; }
        public override void Assign(RepositoryItem item)
        {
            base.Assign(item);
            if (item is RepositoryItemTextEdit t) { Mask.Assign(t.Mask); MaxLength = t.MaxLength; CharacterCasing = t.CharacterCasing; }
        }
        protected override string FormatValue(object value)
        {
            if (Mask.UseMaskAsDisplayFormat && !string.IsNullOrEmpty(Mask.EditMask) && value is IFormattable f && !(value is DBNull))
            {
                try { return f.ToString(Mask.EditMask, CultureInfo.CurrentCulture); } catch (FormatException) { }
            }
            return base.FormatValue(value);
        }
    }

    public partial class RepositoryItemButtonEdit : RepositoryItemTextEdit
    {
        public RepositoryItemButtonEdit() { Buttons.Add(new EditorButton(ButtonPredefines.Ellipsis)); }
        public EditorButtonCollection Buttons { get; } = new EditorButtonCollection();
        public event ButtonPressedEventHandler ButtonClick;
        public event ButtonPressedEventHandler ButtonPressed;
        internal void RaiseButtonClick(object sender, ButtonPressedEventArgs e) => ButtonClick?.Invoke(sender, e);
        public BorderStyles ButtonsStyle { get; set; }
    }

    public partial class RepositoryItemPopupBase : RepositoryItemButtonEdit
    {
        public RepositoryItemPopupBase() { Buttons.Clear(); Buttons.Add(new EditorButton(ButtonPredefines.Combo)); }
        public ShowDropDown ShowDropDown { get; set; }
        public Size PopupFormSize { get; set; }
        public Size PopupFormMinSize { get; set; }
        public bool CloseOnOuterMouseClick { get; set; } = true;
        public bool ImmediatePopup { get; set; }
        public ResizeMode PopupResizeMode { get; set; }
        public bool ShowPopupShadow { get; set; } = true;
        public event EventHandler Popup;
        public event CancelEventHandler QueryPopUp;
        public event CloseUpEventHandler CloseUp;
        public event EventHandler Closed;
    }

    public partial class RepositoryItemDateEdit : RepositoryItemPopupBase
    {
        public RepositoryItemDateEdit() { DisplayFormat.FormatType = FormatType.DateTime; EditFormat.FormatType = FormatType.DateTime; }
        public DateTime MinValue { get; set; } = DateTime.MinValue;
        public DateTime MaxValue { get; set; } = DateTime.MaxValue;
        public DateTime NullDate { get; set; } = DateTime.MinValue;
        public DefaultBoolean ShowToday { get; set; }
        public bool ShowClear { get; set; } = true;
        public DefaultBoolean VistaDisplayMode { get; set; }
        public DefaultBoolean VistaEditTime { get; set; }
        public DefaultBoolean CalendarTimeEditing { get; set; }
        public object CalendarTimeProperties { get; set; }
        public DefaultBoolean ShowWeekNumbers { get; set; }
        public bool DateOnError { get; set; }
        public bool ShowOk { get; set; }
        protected override string FormatValue(object value)
        {
            if (value is DateTime d && !Mask.UseMaskAsDisplayFormat && string.IsNullOrEmpty(DisplayFormat.FormatString)) return d.ToShortDateString();
            return base.FormatValue(value);
        }
    }

    public partial class RepositoryItemTimeEdit : RepositoryItemButtonEdit
    {
        public RepositoryItemTimeEdit() { Buttons.Clear(); Buttons.Add(new EditorButton(ButtonPredefines.Combo)); }
    }

    public partial class RepositoryItemSpinEdit : RepositoryItemButtonEdit
    {
        public RepositoryItemSpinEdit() { Buttons.Clear(); }
        public decimal MinValue { get; set; }
        public decimal MaxValue { get; set; }
        public decimal Increment { get; set; } = 1m;
        public bool IsFloatValue { get; set; } = true;
        public bool AllowNullInput2b { get; set; }
        public SpinStyles SpinStyle { get; set; }
        public bool AllowMouseWheel { get; set; } = true;
    }

    public enum SpinStyles { Vertical, Horizontal }

    public partial class RepositoryItemCalcEdit : RepositoryItemPopupBase
    {
        public int Precision { get; set; } = 6;
        public bool ShowCloseButton { get; set; }
    }

    public partial class RepositoryItemMemoEdit : RepositoryItemTextEdit
    {
        public ScrollBars ScrollBars { get; set; } = ScrollBars.Vertical;
        public bool WordWrap { get; set; } = true;
        public bool AcceptsReturn { get; set; } = true;
        public bool AcceptsTab { get; set; }
        public int LinesCount { get; set; }
    }

    public partial class RepositoryItemMemoExEdit : RepositoryItemPopupBase
    {
        public ScrollBars ScrollBars { get; set; } = ScrollBars.Vertical;
        public bool ShowIcon { get; set; }
    }

    public partial class RepositoryItemComboBox : RepositoryItemPopupBase
    {
        public ComboBoxItemCollection Items { get; } = new ComboBoxItemCollection();
        public int DropDownRows { get; set; } = 7;
        public bool Sorted { get; set; }
        public bool AutoComplete { get; set; } = true;
        public event EventHandler SelectedIndexChanged;
        public event EventHandler SelectedValueChanged;
    }

    public partial class RepositoryItemMRUEdit : RepositoryItemComboBox { }

    public partial class RepositoryItemImageComboBox : RepositoryItemComboBox
    {
        public new ImageComboBoxItemCollection Items { get; } = new ImageComboBoxItemCollection();
        public object SmallImages { get; set; }
        public object LargeImages { get; set; }
        public HorzAlignment GlyphAlignment { get; set; }
        public override string GetDisplayText(object editValue)
        {
            var it = Items.FirstOrDefault(i => Equals(i.Value, editValue));
            return it != null ? it.Description : base.GetDisplayText(editValue);
        }
    }

    /// <summary>Shared part of the lookup editors: the data source, its key field and its shown field.</summary>
    public partial class RepositoryItemLookUpEditBase : RepositoryItemPopupBase
    {
        public object DataSource { get; set; }
        public string DisplayMember { get; set; } = "";
        public string ValueMember { get; set; } = "";
        public bool ShowHeader { get; set; } = true;
        public bool ShowFooter { get; set; } = true;
        public int PopupWidth { get; set; }
        public BestFitMode BestFitMode { get; set; }
        public SearchMode SearchMode { get; set; }
        public PopupFilterMode PopupFilterMode { get; set; }
        public int DropDownRows { get; set; } = 7;
        public bool CaseSensitiveSearch { get; set; }
        public HighlightStyle HighlightedItemStyle { get; set; }
        public event ProcessNewValueEventHandler ProcessNewValue;
        public event EventHandler ListChanged;

        /// <summary>The rows of the data source, as a list (a DataTable gives its DataView).</summary>
        public IList GetDataSourceList()
        {
            var ds = DataSource;
            if (ds == null) return null;
            try
            {
                if (ds is DataTable dt) return dt.DefaultView;
                if (ds is DataSet dset && dset.Tables.Count > 0) return dset.Tables[0].DefaultView;
                var list = ListBindingHelper.GetList(ds, null);
                if (list is IList l) return l;
                if (list is IEnumerable e) return e.Cast<object>().ToList();
            }
            catch (Exception) { }
            return null;
        }

        internal static object ReadMember(object row, string member)
        {
            if (row == null) return null;
            if (string.IsNullOrEmpty(member)) return row;
            if (row is DataRowView drv) return drv.Row.Table.Columns.Contains(member) ? drv[member] : null;
            if (row is DataRow dr) return dr.Table.Columns.Contains(member) ? dr[member] : null;
            object current = row;
            foreach (var part in member.Split('.'))
            {
                if (current == null) return null;
                var pd = TypeDescriptor.GetProperties(current).Find(part, true);
                if (pd == null) return null;
                current = pd.GetValue(current);
            }
            return current;
        }

        internal static bool KeysEqual(object a, object b)
        {
            if (a is DBNull) a = null;
            if (b is DBNull) b = null;
            if (Equals(a, b)) return true;
            if (a == null || b == null) return false;
            try
            {
                if (a is IConvertible && b is IConvertible)
                {
                    var converted = Convert.ChangeType(b, a.GetType(), CultureInfo.InvariantCulture);
                    if (Equals(a, converted)) return true;
                }
            }
            catch (Exception) { }
            return string.Equals(Convert.ToString(a, CultureInfo.InvariantCulture), Convert.ToString(b, CultureInfo.InvariantCulture));
        }

        public int GetIndexByKeyValue(object keyValue)
        {
            var list = GetDataSourceList();
            if (list == null) return -1;
            for (int i = 0; i < list.Count; i++)
                if (KeysEqual(ReadMember(list[i], ValueMember), keyValue)) return i;
            return -1;
        }

        public object GetKeyValue(int index)
        {
            var list = GetDataSourceList();
            return list == null || index < 0 || index >= list.Count ? null : ReadMember(list[index], ValueMember);
        }

        public object GetDataSourceRowByKeyValue(object keyValue)
        {
            var list = GetDataSourceList();
            int i = GetIndexByKeyValue(keyValue);
            return i < 0 ? null : list[i];
        }

        public object GetRowByKeyValue(object keyValue) => GetDataSourceRowByKeyValue(keyValue);

        public object GetDataSourceValue(string fieldName, int rowIndex)
        {
            var list = GetDataSourceList();
            return list == null || rowIndex < 0 || rowIndex >= list.Count ? null : ReadMember(list[rowIndex], fieldName);
        }

        public object GetDataSourceValue(LookUpColumnInfo column, int rowIndex) => GetDataSourceValue(column?.FieldName, rowIndex);

        public object GetDisplayValueByKeyValue(object keyValue)
        {
            int i = GetIndexByKeyValue(keyValue);
            if (i < 0) return null;
            return GetDataSourceValue(string.IsNullOrEmpty(DisplayMember) ? ValueMember : DisplayMember, i);
        }

        public object GetKeyValueByDisplayValue(object displayValue)
        {
            var list = GetDataSourceList();
            if (list == null) return null;
            foreach (var row in list)
                if (KeysEqual(ReadMember(row, DisplayMember), displayValue)) return ReadMember(row, ValueMember);
            return null;
        }

        public override string GetDisplayText(object editValue)
        {
            if (editValue == null || editValue is DBNull) return base.GetDisplayText(editValue);
            if (GetIndexByKeyValue(editValue) < 0) return base.GetDisplayText(editValue);
            var shown = GetDisplayValueByKeyValue(editValue);
            return base.GetDisplayText(shown ?? editValue);
        }
    }

    public partial class RepositoryItemLookUpEdit : RepositoryItemLookUpEditBase
    {
        public LookUpColumnInfoCollection Columns { get; } = new LookUpColumnInfoCollection();
        public int AutoSearchColumnIndex { get; set; }
        public DefaultBoolean AllowDropDownWhenReadOnly { get; set; }
        public int SortColumnIndex { get; set; }
        public void PopulateColumns()
        {
            Columns.Clear();
            var list = GetDataSourceList();
            var props = DevExpress.XtraGrid.GridControl.ItemPropertiesOf(list);
            foreach (PropertyDescriptor pd in props) Columns.Add(new LookUpColumnInfo(pd.Name, pd.DisplayName));
        }
        /// <summary>
        /// ForceInitialize has an empty body in this stub, unlike DevExpress, where it completes
        /// the item's initialization and loads the data source right away.
        /// </summary>
        public void ForceInitialize() { }
    }

    public partial class RepositoryItemGridLookUpEditBase : RepositoryItemLookUpEditBase
    {
        public DevExpress.XtraGrid.Views.Grid.GridView View { get; set; } = new DevExpress.XtraGrid.Views.Grid.GridView();
        public object PopupView { get => View; set => View = value as DevExpress.XtraGrid.Views.Grid.GridView; }
    }

    public partial class RepositoryItemGridLookUpEdit : RepositoryItemGridLookUpEditBase { }

    public partial class RepositoryItemSearchLookUpEdit : RepositoryItemGridLookUpEditBase { }

    /// <summary>Items with checks; the value is the checked items' values joined by SeparatorChar.</summary>
    public partial class RepositoryItemCheckedComboBoxEdit : RepositoryItemPopupBase
    {
        object dataSource;
        string displayMember = "", valueMember = "";
        bool itemsFromDataSource;

        public CheckedListBoxItemCollection Items { get; } = new CheckedListBoxItemCollection();
        public char SeparatorChar { get; set; } = ',';
        public object DataSource { get => dataSource; set { dataSource = value; ResetDataSourceItems(); } }
        public string DisplayMember { get => displayMember; set { displayMember = value ?? ""; ResetDataSourceItems(); } }
        public string ValueMember { get => valueMember; set { valueMember = value ?? ""; ResetDataSourceItems(); } }

        void ResetDataSourceItems()
        {
            if (itemsFromDataSource) { Items.Clear(); itemsFromDataSource = false; }
        }
        public bool SelectAllItemVisible { get; set; } = true;
        public string SelectAllItemCaption { get; set; }
        public bool ShowButtons { get; set; } = true;
        public bool ShowAllItemCaption { get; set; }
        public int DropDownRows { get; set; } = 7;
        public bool IncrementalSearch { get; set; }
        public DefaultBoolean AllowMultiSelect { get; set; }
        /// <summary>
        /// In this stub ItemCheck is never raised, even when the check states change through
        /// SetCheckedFromValue or CheckedComboBoxEdit.SetItemChecked.
        /// </summary>
        public event ItemCheckEventHandler ItemCheck;

        /// <summary>Fills Items from DataSource/ValueMember/DisplayMember (kept check states by value).</summary>
        public void SynchronizeItemsWithDataSource()
        {
            if (DataSource == null) return;
            itemsFromDataSource = true;
            var helper = new RepositoryItemLookUpEditBase { DataSource = DataSource, ValueMember = ValueMember, DisplayMember = DisplayMember };
            var list = helper.GetDataSourceList();
            if (list == null) return;
            var checkedValues = Items.GetCheckedValues();
            Items.Clear();
            foreach (var row in list)
            {
                var value = RepositoryItemLookUpEditBase.ReadMember(row, ValueMember);
                var text = Convert.ToString(RepositoryItemLookUpEditBase.ReadMember(row, string.IsNullOrEmpty(DisplayMember) ? ValueMember : DisplayMember), CultureInfo.CurrentCulture);
                bool isChecked = checkedValues.Any(v => RepositoryItemLookUpEditBase.KeysEqual(v, value));
                Items.Add(new CheckedListBoxItem(value, text, isChecked ? CheckState.Checked : CheckState.Unchecked));
            }
        }

        internal void EnsureItems()
        {
            if (Items.Count > 0 || DataSource == null) return;
            SynchronizeItemsWithDataSource();
            itemsFromDataSource = true;
            if (OwnerEdit != null && OwnerEdit.EditValue != null) SetCheckedFromValue(OwnerEdit.EditValue);
        }

        string[] SplitValue(object value)
        {
            if (value == null || value is DBNull) return new string[0];
            if (value is IEnumerable en && !(value is string)) return en.Cast<object>().Select(o => Convert.ToString(o, CultureInfo.InvariantCulture)).ToArray();
            return Convert.ToString(value, CultureInfo.InvariantCulture).Split(SeparatorChar).Select(s => s.Trim()).Where(s => s.Length > 0).ToArray();
        }

        internal void SetCheckedFromValue(object value)
        {
            EnsureItems();
            var parts = SplitValue(value);
            foreach (var item in Items)
                item.CheckState = parts.Any(p => RepositoryItemLookUpEditBase.KeysEqual(item.Value, p)) ? CheckState.Checked : CheckState.Unchecked;
        }

        internal object GetCheckedItemsValue()
        {
            var values = Items.Where(i => i.CheckState == CheckState.Checked).Select(i => Convert.ToString(i.Value, CultureInfo.InvariantCulture));
            return string.Join(SeparatorChar + " ", values);
        }

        public override string GetDisplayText(object editValue)
        {
            EnsureItems();
            var parts = SplitValue(editValue);
            if (parts.Length == 0) return base.GetDisplayText(editValue);
            var texts = parts.Select(p =>
            {
                var item = Items.FirstOrDefault(i => RepositoryItemLookUpEditBase.KeysEqual(i.Value, p));
                return item != null ? (item.Description ?? Convert.ToString(item.Value, CultureInfo.CurrentCulture)) : p;
            });
            return string.Join(SeparatorChar + " ", texts);
        }
    }

    public partial class RepositoryItemCheckEdit : RepositoryItem
    {
        public CheckStyles CheckStyle { get; set; }
        public object ValueChecked { get; set; } = true;
        public object ValueUnchecked { get; set; } = false;
        public object ValueGrayed { get; set; }
        public string Caption { get; set; } = "";
        public StyleIndeterminate NullStyle { get; set; }
        public HorzAlignment GlyphAlignment { get; set; }
        public bool AllowGrayed { get; set; }
        public int RadioGroupIndex { get; set; } = -1;
        public event EventHandler CheckedChanged;
        public event EventHandler CheckStateChanged;
        public override string GetDisplayText(object editValue) => Equals(editValue, ValueChecked) || (editValue is bool b && b) ? "Checked" : "Unchecked";
    }

    public partial class RepositoryItemToggleSwitch : RepositoryItemCheckEdit
    {
        public string OnText { get; set; }
        public string OffText { get; set; }
    }

    public partial class RepositoryItemRadioGroup : RepositoryItem
    {
        public RadioGroupItemCollection Items { get; } = new RadioGroupItemCollection();
        public int Columns { get; set; }
        public override string GetDisplayText(object editValue)
        {
            var it = Items.FirstOrDefault(i => Equals(i.Value, editValue));
            return it != null ? it.Description : base.GetDisplayText(editValue);
        }
    }

    public partial class RepositoryItemPictureEdit : RepositoryItem
    {
        public PictureSizeMode SizeMode { get; set; }
        public bool ShowMenu { get; set; } = true;
        public ContentAlignment PictureAlignment { get; set; }
        public bool ShowZoomSubMenu { get; set; }
        public override string GetDisplayText(object editValue) => "";
    }

    public partial class RepositoryItemImageEdit : RepositoryItemPopupBase
    {
        public PictureSizeMode SizeMode { get; set; }
    }

    public partial class RepositoryItemHyperLinkEdit : RepositoryItemButtonEdit
    {
        public string Caption { get; set; }
        public bool SingleClick { get; set; }
        public Color LinkColor { get; set; }
        public event OpenLinkEventHandler OpenLink;
    }

    public partial class RepositoryItemColorEdit : RepositoryItemPopupBase
    {
        public bool ShowSystemColors { get; set; } = true;
        public bool StoreColorAsInteger { get; set; }
    }

    public partial class RepositoryItemTrackBar : RepositoryItem
    {
        public int Minimum { get; set; }
        public int Maximum { get; set; } = 10;
        public int TickFrequency { get; set; } = 1;
        public int SmallChange { get; set; } = 1;
        public int LargeChange { get; set; } = 5;
    }

    public partial class RepositoryItemProgressBar : RepositoryItem
    {
        public int Minimum { get; set; }
        public int Maximum { get; set; } = 100;
        public int Step { get; set; } = 10;
        public bool PercentView { get; set; } = true;
        public bool ShowTitle { get; set; }
        public ProgressViewStyle ProgressViewStyle { get; set; }
        public ProgressKind ProgressKind { get; set; }
        public Color StartColor { get; set; }
        public Color EndColor { get; set; }
        public bool FlowAnimationEnabled { get; set; }
    }

    public enum ProgressKind { Horizontal, Vertical }

    public partial class RepositoryItemMarqueeProgressBar : RepositoryItemProgressBar
    {
        public int MarqueeAnimationSpeed { get; set; } = 100;
        public bool Stopped { get; set; }
    }

    public partial class RepositoryItemPopupContainerEdit : RepositoryItemPopupBase
    {
        public PopupContainerControl PopupControl { get; set; }
        public bool ShowPopupCloseButton { get; set; } = true;
    }

    public partial class RepositoryItemBlobBaseEdit : RepositoryItemPopupBase { }

    public partial class RepositoryItemRichTextEdit : RepositoryItem { }

    public partial class RepositoryItemCollection : List<RepositoryItem>
    {
        public void AddRange(RepositoryItem[] items) => base.AddRange(items);
        public RepositoryItem Add(string editorTypeName)
        {
            var t = typeof(RepositoryItem).Assembly.GetType("DevExpress.XtraEditors.Repository.RepositoryItem" + editorTypeName);
            var item = t != null ? (RepositoryItem)Activator.CreateInstance(t) : new RepositoryItemTextEdit();
            base.Add(item);
            return item;
        }
    }

    public partial class PersistentRepository : Component
    {
        public PersistentRepository() { }
        public PersistentRepository(IContainer container) { container?.Add(this); }
        public RepositoryItemCollection Items { get; } = new RepositoryItemCollection();
    }
}
