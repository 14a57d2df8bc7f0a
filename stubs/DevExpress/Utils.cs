// Stand-in for the DevExpress.Utils namespace (the top-level namespace only: float points,
// alignment and format enums, appearance objects), written from this project's calls.
using System;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    /// <summary>A point with float coordinates, as the report designer writes control locations.</summary>
    [Serializable]
    public partial struct PointFloat
    {
        public PointFloat(float x, float y) { X = x; Y = y; }
        public PointFloat(PointF p) { X = p.X; Y = p.Y; }

        public float X { get; set; }
        public float Y { get; set; }
        public bool IsEmpty => X == 0f && Y == 0f;
        public static readonly PointFloat Empty = new PointFloat(0f, 0f);

        public PointF ToPointF() => new PointF(X, Y);
        public void Offset(float dx, float dy) { X += dx; Y += dy; }

        public static implicit operator PointF(PointFloat p) => new PointF(p.X, p.Y);
        public static implicit operator PointFloat(PointF p) => new PointFloat(p.X, p.Y);
        public static bool operator ==(PointFloat a, PointFloat b) => a.X == b.X && a.Y == b.Y;
        public static bool operator !=(PointFloat a, PointFloat b) => !(a == b);
        public override bool Equals(object obj) => obj is PointFloat p && p == this;
        public override int GetHashCode() => X.GetHashCode() ^ (Y.GetHashCode() * 397);
        public override string ToString() => string.Format(CultureInfo.InvariantCulture, "{{X={0}, Y={1}}}", X, Y);
    }

    /// <summary>Helpers for SizeF values.</summary>
    public static partial class SizeFHelper
    {
        public static SizeF Create(float width, float height) => new SizeF(width, height);
        public static Size ToSize(SizeF size) => Size.Round(size);
    }

    public enum FormatType { None, Numeric, DateTime, Custom }

    public enum HorzAlignment { Default, Near, Center, Far }

    public enum VertAlignment { Default, Top, Center, Bottom }

    public enum DefaultBoolean { True, False, Default }

    public enum WordWrap { Default, Wrap, NoWrap }

    public enum Trimming { Default, None, Character, Word, EllipsisCharacter, EllipsisWord, EllipsisPath }

    public enum HKeyPrefix { Default, None, Show, Hide }

    /// <summary>A format type and format string pair; GetDisplayText applies them to a value.</summary>
    public partial class FormatInfo
    {
        public FormatInfo() { }
        public FormatInfo(FormatType formatType, string formatString) { FormatType = formatType; FormatString = formatString; }

        public FormatType FormatType { get; set; } = FormatType.None;
        public string FormatString { get; set; } = "";
        public IFormatProvider Format { get; set; }
        public bool IsEmpty => FormatType == FormatType.None && string.IsNullOrEmpty(FormatString);

        public void Assign(FormatInfo info)
        {
            if (info == null) return;
            FormatType = info.FormatType; FormatString = info.FormatString; Format = info.Format;
        }

        public void Reset() { FormatType = FormatType.None; FormatString = ""; Format = null; }

        /// <summary>Formats a value: "{0:n2}"-style strings are used as composite formats, "n2"-style as plain ones.</summary>
        public virtual string GetDisplayText(object value)
        {
            if (value == null || value is DBNull) return "";
            if (FormatType == FormatType.None || string.IsNullOrEmpty(FormatString)) return Convert.ToString(value, CultureInfo.CurrentCulture);
            return ApplyFormat(FormatString, value, Format);
        }

        internal static string ApplyFormat(string format, object value, IFormatProvider provider = null)
        {
            if (value == null || value is DBNull) return "";
            if (string.IsNullOrEmpty(format)) return Convert.ToString(value, CultureInfo.CurrentCulture);
            try
            {
                if (format.Contains("{0")) return string.Format(provider ?? CultureInfo.CurrentCulture, format, value);
                if (value is IFormattable f) return f.ToString(format, provider ?? CultureInfo.CurrentCulture);
            }
            catch (FormatException) { }
            return Convert.ToString(value, CultureInfo.CurrentCulture);
        }
    }

    /// <summary>Text layout options of an appearance.</summary>
    public partial class TextOptions
    {
        public HorzAlignment HAlignment { get; set; } = HorzAlignment.Default;
        public VertAlignment VAlignment { get; set; } = VertAlignment.Default;
        public WordWrap WordWrap { get; set; } = WordWrap.Default;
        public Trimming Trimming { get; set; } = Trimming.Default;
        public HKeyPrefix HotkeyPrefix { get; set; } = HKeyPrefix.Default;
        public bool RightToLeft { get; set; }

        public void Assign(TextOptions other)
        {
            if (other == null) return;
            HAlignment = other.HAlignment; VAlignment = other.VAlignment; WordWrap = other.WordWrap;
            Trimming = other.Trimming; HotkeyPrefix = other.HotkeyPrefix; RightToLeft = other.RightToLeft;
        }

        /// <summary>
        /// Only alignment, NoWrap and right-to-left reach the StringFormat here. DevExpress
        /// TextOptions also applies Trimming and HotkeyPrefix to the format; this stub ignores
        /// both.
        /// </summary>
        public StringFormat GetStringFormat()
        {
            var sf = new StringFormat();
            sf.Alignment = HAlignment == HorzAlignment.Center ? StringAlignment.Center : HAlignment == HorzAlignment.Far ? StringAlignment.Far : StringAlignment.Near;
            sf.LineAlignment = VAlignment == VertAlignment.Center ? StringAlignment.Center : VAlignment == VertAlignment.Bottom ? StringAlignment.Far : StringAlignment.Near;
            if (WordWrap == WordWrap.NoWrap) sf.FormatFlags |= StringFormatFlags.NoWrap;
            if (RightToLeft) sf.FormatFlags |= StringFormatFlags.DirectionRightToLeft;
            return sf;
        }
    }

    /// <summary>Which appearance settings are in force.</summary>
    public partial class AppearanceOptions
    {
        public bool UseBackColor { get; set; }
        public bool UseForeColor { get; set; }
        public bool UseBorderColor { get; set; }
        public bool UseFont { get; set; }
        public bool UseTextOptions { get; set; }
        public bool UseImage { get; set; }
        public bool UseTextAlignment { get; set; }

        public void Assign(AppearanceOptions other)
        {
            if (other == null) return;
            UseBackColor = other.UseBackColor; UseForeColor = other.UseForeColor; UseBorderColor = other.UseBorderColor;
            UseFont = other.UseFont; UseTextOptions = other.UseTextOptions; UseImage = other.UseImage; UseTextAlignment = other.UseTextAlignment;
        }
    }

    /// <summary>Colors, font and text options of a visual element.</summary>
    public partial class AppearanceObject : IDisposable
    {
        static Font defaultFont;

        /// <summary>The font every appearance starts from; the application may replace it at start-up.</summary>
        public static Font DefaultFont
        {
            get { return defaultFont ?? (defaultFont = Control.DefaultFont); }
            set { defaultFont = value; }
        }

        Color backColor, backColor2, foreColor, borderColor;
        Font font;

        public AppearanceObject() { }
        public AppearanceObject(string name) { Name = name; }
        public AppearanceObject(AppearanceObject parent) { ParentAppearance = parent; }

        public string Name { get; set; }
        public AppearanceObject ParentAppearance { get; set; }
        public AppearanceOptions Options { get; } = new AppearanceOptions();
        public TextOptions TextOptions { get; } = new TextOptions();
        public System.Drawing.Drawing2D.LinearGradientMode GradientMode { get; set; }
        public Image Image { get; set; }

        public Color BackColor { get { return backColor; } set { backColor = value; Options.UseBackColor = !value.IsEmpty; } }
        public Color BackColor2 { get { return backColor2; } set { backColor2 = value; } }
        public Color ForeColor { get { return foreColor; } set { foreColor = value; Options.UseForeColor = !value.IsEmpty; } }
        public Color BorderColor { get { return borderColor; } set { borderColor = value; Options.UseBorderColor = !value.IsEmpty; } }
        public Font Font
        {
            get { return font ?? ParentAppearance?.Font ?? DefaultFont; }
            set { font = value; Options.UseFont = value != null; }
        }

        /// <summary>Shortcuts to the text options' alignment.</summary>
        public HorzAlignment HAlignment { get { return TextOptions.HAlignment; } set { TextOptions.HAlignment = value; } }
        public VertAlignment VAlignment { get { return TextOptions.VAlignment; } set { TextOptions.VAlignment = value; } }

        public Font GetFont() => Font;
        public Color GetBackColor() => BackColor;
        public Color GetForeColor() => ForeColor.IsEmpty ? SystemColors.ControlText : ForeColor;
        public StringFormat GetStringFormat() => TextOptions.GetStringFormat();

        public void Assign(AppearanceObject source)
        {
            if (source == null) return;
            backColor = source.backColor; backColor2 = source.backColor2; foreColor = source.foreColor;
            borderColor = source.borderColor; font = source.font; Image = source.Image; GradientMode = source.GradientMode;
            Options.Assign(source.Options); TextOptions.Assign(source.TextOptions);
        }

        public void Reset()
        {
            backColor = backColor2 = foreColor = borderColor = Color.Empty; font = null; Image = null;
            Options.Assign(new AppearanceOptions()); TextOptions.Assign(new TextOptions());
        }

        public AppearanceObject Clone()
        {
            var a = new AppearanceObject(); a.Assign(this); a.Name = Name; a.ParentAppearance = ParentAppearance; return a;
        }

        /// <summary>
        /// These three methods do nothing in this stub. In DevExpress, BeginUpdate holds back the
        /// appearance's change notification until the matching EndUpdate, and CancelUpdate ends the
        /// batch without raising it.
        /// </summary>
        public void BeginUpdate() { }
        public void EndUpdate() { }
        public void CancelUpdate() { }

        /// <summary>Draws text with this appearance. The cache is either a Graphics or an object with a Graphics property.</summary>
        public void DrawString(object cache, string text, Rectangle bounds) => DrawString(cache, text, bounds, GetForeColor());

        /// <summary>
        /// DevExpress takes a GraphicsCache here. This stub accepts either a Graphics or any object
        /// with a readable Graphics property, found by reflection, and draws nothing when neither
        /// is found.
        /// </summary>
        public void DrawString(object cache, string text, Rectangle bounds, Color foreColor)
        {
            Graphics g = cache as Graphics;
            if (g == null && cache != null)
                g = cache.GetType().GetProperty("Graphics")?.GetValue(cache, null) as Graphics;
            if (g == null) return;
            using (var brush = new SolidBrush(foreColor))
            using (var sf = GetStringFormat())
                g.DrawString(text ?? "", Font, brush, bounds, sf);
        }

        /// <summary>
        /// Fills with the solid BackColor only. BackColor2 and GradientMode, which DevExpress uses
        /// for a gradient fill, are not read here.
        /// </summary>
        public void FillRectangle(object cache, Rectangle bounds)
        {
            Graphics g = cache as Graphics;
            if (g == null && cache != null)
                g = cache.GetType().GetProperty("Graphics")?.GetValue(cache, null) as Graphics;
            if (g == null || BackColor.IsEmpty) return;
            using (var brush = new SolidBrush(BackColor)) g.FillRectangle(brush, bounds);
        }

        public void Dispose() { }
    }

    /// <summary>Mouse arguments that a handler can mark as handled.</summary>
    public partial class DXMouseEventArgs : MouseEventArgs
    {
        public DXMouseEventArgs(MouseButtons buttons, int clicks, int x, int y, int delta) : base(buttons, clicks, x, y, delta) { }
        public DXMouseEventArgs(MouseButtons buttons, int clicks, int x, int y, int delta, bool handled) : base(buttons, clicks, x, y, delta) { Handled = handled; }

        public bool Handled { get; set; }
        public bool IsHMouseWheel { get; set; }

        /// <summary>Returns the same object when it already is one, otherwise a copy whose Handled is false.</summary>
        public static DXMouseEventArgs GetMouseArgs(MouseEventArgs e)
        {
            if (e is DXMouseEventArgs dx) return dx;
            if (e == null) return new DXMouseEventArgs(MouseButtons.None, 0, 0, 0, 0);
            return new DXMouseEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta);
        }

        public static DXMouseEventArgs GetMouseArgs(Control control, EventArgs e)
        {
            if (e is MouseEventArgs me) return GetMouseArgs(me);
            var p = control != null ? control.PointToClient(Control.MousePosition) : Control.MousePosition;
            return new DXMouseEventArgs(Control.MouseButtons, 0, p.X, p.Y, 0);
        }
    }
}
