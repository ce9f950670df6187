// Stand-in for DevComponents.DotNetBar.Controls: GroupPanel, CheckBoxX, ComboBoxEx, TextBoxX,
// Slider and Line on their Windows Forms counterparts.
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevComponents.DotNetBar.Rendering;

namespace DevComponents.DotNetBar.Controls
{
    /// <summary>A panel with a title band; child controls go into the area below the title.</summary>
    public class GroupPanel : Panel
    {
        const int TitleHeight = 20;
        readonly Panel content;

        public GroupPanel()
        {
            content = new Panel { BackColor = Color.Transparent };
            Controls.Add(content);
            PlaceContent();
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.SupportsTransparentBackColor, true);
        }

        public Color CanvasColor { get; set; }
        public eDotNetBarStyle ColorSchemeStyle { get; set; }
        public eTitleImagePosition TitleImagePosition { get; set; }
        public ElementStyle Style { get; } = new ElementStyle();
        public ElementStyle StyleMouseDown { get; } = new ElementStyle();
        public ElementStyle StyleMouseOver { get; } = new ElementStyle();

        public override bool AutoScroll
        {
            get => content?.AutoScroll ?? false;
            set { if (content != null) content.AutoScroll = value; }
        }

        // Sized at once (not docked), so that children anchored during a suspended layout keep their places.
        void PlaceContent() => content?.SetBounds(1, TitleHeight, Math.Max(0, Width - 2), Math.Max(0, Height - TitleHeight - 1));

        protected override void OnSizeChanged(EventArgs e) { base.OnSizeChanged(e); PlaceContent(); }

        protected override ControlCollection CreateControlsInstance() => new ContentCollection(this);

        sealed class ContentCollection : ControlCollection
        {
            readonly GroupPanel owner;
            public ContentCollection(GroupPanel owner) : base(owner) { this.owner = owner; }
            Panel Content => owner.content;
            public override void Add(Control value) { if (Content == null || value == Content) base.Add(value); else Content.Controls.Add(value); }
            public override void Remove(Control value) { if (Content != null && value?.Parent == Content) Content.Controls.Remove(value); else base.Remove(value); }
        }

        protected override void OnPaintBackground(PaintEventArgs e)
        {
            base.OnPaintBackground(e);
            Color c1 = ColorScheme.Get(Style.BackColorSchemePart), c2 = ColorScheme.Get(Style.BackColor2SchemePart);
            if (!c1.IsEmpty) ColorScheme.Fill(e.Graphics, ClientRectangle, c1, c2, Style.BackColorGradientAngle);
            Color border = ColorScheme.Get(Style.BorderColorSchemePart);
            using (var pen = new Pen(border.IsEmpty ? SystemColors.ControlDark : border)) e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1);
            Color text = ColorScheme.Get(Style.TextColorSchemePart);
            var flags = TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis | (Style.TextAlignment == eStyleTextAlignment.Center ? TextFormatFlags.HorizontalCenter : Style.TextAlignment == eStyleTextAlignment.Far ? TextFormatFlags.Right : TextFormatFlags.Left);
            TextRenderer.DrawText(e.Graphics, Text, Font, new Rectangle(4, 0, Width - 8, TitleHeight), text.IsEmpty ? ForeColor : text, flags);
        }

        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); Invalidate(); }
    }

    /// <summary>A CheckBox; in RadioButton style it unchecks its radio-style siblings before raising its own CheckedChanged.</summary>
    public class CheckBoxX : CheckBox
    {
        eCheckBoxStyle checkBoxStyle;

        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public eDotNetBarStyle Style { get; set; }
        bool Radio => checkBoxStyle == eCheckBoxStyle.RadioButton;

        public eCheckBoxStyle CheckBoxStyle
        {
            get => checkBoxStyle;
            set { checkBoxStyle = value; AutoCheck = !Radio; Invalidate(); }
        }

        protected override void OnClick(EventArgs e)
        {
            if (Radio && !Checked) Checked = true;
            base.OnClick(e);
        }

        protected override void OnCheckedChanged(EventArgs e)
        {
            if (Radio && Checked && Parent != null)
                foreach (var other in Parent.Controls.OfType<CheckBoxX>().Where(c => c != this && c.Radio && c.Checked).ToList())
                    other.Checked = false;
            base.OnCheckedChanged(e);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            if (!Radio) { base.OnPaint(e); return; }
            int y = (Height - 13) / 2;
            ControlPaint.DrawRadioButton(e.Graphics, 0, y, 13, 13, (Checked ? ButtonState.Checked : ButtonState.Normal) | (Enabled ? 0 : ButtonState.Inactive));
            TextRenderer.DrawText(e.Graphics, Text, Font, new Rectangle(17, 0, Width - 17, Height), Enabled ? ForeColor : SystemColors.GrayText, TextFormatFlags.VerticalCenter | TextFormatFlags.Left);
            if (Focused && ShowFocusCues) ControlPaint.DrawFocusRectangle(e.Graphics, new Rectangle(16, 1, Width - 17, Height - 2));
        }

        protected override void OnPaintBackground(PaintEventArgs e)
        {
            base.OnPaintBackground(e);
            if (!BackgroundStyle.BackColor.IsEmpty) using (var b = new SolidBrush(BackgroundStyle.BackColor)) e.Graphics.FillRectangle(b, ClientRectangle);
        }
    }

    /// <summary>A ComboBox that draws its items' text itself when DrawMode is owner-drawn.</summary>
    public class ComboBoxEx : ComboBox
    {
        public eDotNetBarStyle Style { get; set; }

        /// <summary>As in Windows, typed text that matches no item leaves no item selected.</summary>
        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            string text = Text;
            if (SelectedIndex >= 0 && FindStringExact(text) < 0) { SelectedIndex = -1; Text = text; }
        }

        protected override void OnDrawItem(DrawItemEventArgs e)
        {
            e.DrawBackground();
            if (e.Index >= 0 && e.Index < Items.Count)
            {
                bool selected = (e.State & DrawItemState.Selected) != 0;
                TextRenderer.DrawText(e.Graphics, GetItemText(Items[e.Index]), e.Font ?? Font, e.Bounds,
                    selected ? SystemColors.HighlightText : Enabled ? ForeColor : SystemColors.GrayText, TextFormatFlags.VerticalCenter | TextFormatFlags.Left | TextFormatFlags.NoPrefix);
            }
            e.DrawFocusRectangle();
            base.OnDrawItem(e);
        }
    }

    public class TextBoxX : TextBox
    {
        public ElementStyle Border { get; } = new ElementStyle();
    }

    /// <summary>A track bar (0..100) with its text as a label above or beside it.</summary>
    public class Slider : Control
    {
        readonly Label label = new Label { AutoSize = false, TextAlign = ContentAlignment.MiddleLeft, BackColor = Color.Transparent };
        readonly TrackBar bar = new TrackBar { AutoSize = false, TickStyle = TickStyle.None, Minimum = 0, Maximum = 100 };
        eSliderLabelPosition labelPosition;
        int labelWidth = 38;

        public Slider()
        {
            Controls.Add(label);
            Controls.Add(bar);
            bar.ValueChanged += (s, e) => ValueChanged?.Invoke(this, e);
        }

        public event EventHandler ValueChanged;
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public eDotNetBarStyle Style { get; set; }
        public int Value { get => bar.Value; set => bar.Value = Math.Max(bar.Minimum, Math.Min(bar.Maximum, value)); }
        public eSliderLabelPosition LabelPosition { get => labelPosition; set { labelPosition = value; PerformLayout(); } }
        public int LabelWidth { get => labelWidth; set { labelWidth = value; PerformLayout(); } }

        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); label.Text = Text; }

        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            if (labelPosition == eSliderLabelPosition.Top || labelPosition == eSliderLabelPosition.Bottom)
            {
                int h = Font.Height + 4, top = labelPosition == eSliderLabelPosition.Top ? 0 : Height - h;
                label.SetBounds(0, top, Width, h);
                bar.SetBounds(0, top == 0 ? h : 0, Width, Math.Max(0, Height - h));
            }
            else
            {
                int left = labelPosition == eSliderLabelPosition.Left ? 0 : Width - labelWidth;
                label.SetBounds(left, 0, labelWidth, Height);
                bar.SetBounds(left == 0 ? labelWidth : 0, 0, Math.Max(0, Width - labelWidth), Height);
            }
        }
    }

    /// <summary>A horizontal or vertical line in ForeColor.</summary>
    public class Line : Control
    {
        bool vertical;

        public Line() { SetStyle(ControlStyles.Selectable, false); SetStyle(ControlStyles.ResizeRedraw | ControlStyles.SupportsTransparentBackColor, true); }

        public bool VerticalLine { get => vertical; set { vertical = value; Invalidate(); } }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            using (var pen = new Pen(ForeColor))
                if (vertical) e.Graphics.DrawLine(pen, Width / 2, 0, Width / 2, Height);
                else e.Graphics.DrawLine(pen, 0, Height / 2, Width, Height / 2);
        }
    }
}
