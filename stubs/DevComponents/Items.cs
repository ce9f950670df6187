// Stand-in for DevComponents DotNetBar items (BaseItem and the button, label, combo box, slider,
// progress, colour picker, container and tab items). Each item shows itself through a Windows
// Forms control that the ribbon bar, bar or container hosting it lays out.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevComponents.DotNetBar.Controls;

namespace DevComponents.DotNetBar
{
    /// <summary>Item list of a ribbon, bar, container or drop-down; tells its owner of every change.</summary>
    public class SubItemsCollection : Collection<BaseItem>
    {
        readonly Action changed;
        internal SubItemsCollection(Action changed) { this.changed = changed; }
        public void AddRange(BaseItem[] items) { foreach (var i in items) Items.Add(i); changed(); }
        protected override void InsertItem(int index, BaseItem item) { base.InsertItem(index, item); changed(); }
        protected override void SetItem(int index, BaseItem item) { base.SetItem(index, item); changed(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); changed(); }
        protected override void ClearItems() { base.ClearItems(); changed(); }
    }

    public class BaseItem
    {
        internal static readonly ToolTip Tips = new ToolTip();
        protected internal Control view;
        string text, tooltip;
        bool enabled = true, visible = true;
        SuperTooltipInfo superTip;

        public BaseItem() { SubItems = new SubItemsCollection(OnSubItemsChanged); }

        internal virtual Control View => view;
        public string Name { get; set; }
        public object Tag { get; set; }
        public bool CanCustomize { get; set; } = true;
        public bool BeginGroup { get; set; }
        public bool ShowSubItems { get; set; } = true;
        public int SubItemsExpandWidth { get; set; } = 12;
        public eItemAlignment ItemAlignment { get; set; }
        /// <summary>
        /// MenuVisibility is only stored here, so every visible sub-item always appears in the
        /// drop-down. In the library, VisibleIfRecentlyUsed lets a menu hide an item until it has
        /// been used.
        /// </summary>
        public eMenuVisibility MenuVisibility { get; set; }
        public SubItemsCollection SubItems { get; }
        public event EventHandler Click;

        public virtual string Text
        {
            get => text;
            set { text = value; if (View != null) View.Text = value; }
        }

        public bool Enabled
        {
            get => enabled;
            set { enabled = value; if (View != null) View.Enabled = value; }
        }

        public bool Visible
        {
            get => visible;
            set { visible = value; if (View != null) View.Visible = value; }
        }

        public string Tooltip
        {
            get => tooltip;
            set { tooltip = value; ApplyTip(); }
        }

        internal SuperTooltipInfo SuperTip { set { superTip = value; ApplyTip(); } }

        internal void ApplyTip()
        {
            if (View == null) return;
            string tip = superTip != null ? superTip.Text : tooltip;
            Tips.SetToolTip(View, tip);
            foreach (Control c in View.Controls) Tips.SetToolTip(c, tip);
        }

        internal void RaiseClick() { if (enabled) Click?.Invoke(this, EventArgs.Empty); }
        internal bool HasClickHandler => Click != null;
        internal virtual void OnSubItemsChanged() { }

        /// <summary>Puts the views of the visible items into host, spaced by spacing.</summary>
        internal static void Arrange(Control host, IEnumerable<BaseItem> items, int spacing)
        {
            host.SuspendLayout();
            host.Controls.Clear();
            foreach (var item in items)
            {
                if (item.View == null) continue;
                item.View.Margin = new Padding(spacing / 2, 1, spacing - spacing / 2, 1);
                item.View.Visible = item.visible;
                host.Controls.Add(item.View);
                item.ApplyTip();
            }
            host.ResumeLayout(true);
        }

        internal static FlowLayoutPanel NewFlow(FlowDirection direction) =>
            new FlowLayoutPanel { FlowDirection = direction, WrapContents = false, AutoSize = true, AutoSizeMode = AutoSizeMode.GrowAndShrink, BackColor = Color.Transparent, Margin = Padding.Empty, Padding = Padding.Empty };
    }

    /// <summary>The drop-down menu of an item's sub-items.</summary>
    internal static class Menus
    {
        static ContextMenuStrip menu;

        internal static void Show(Control at, IEnumerable<BaseItem> items)
        {
            menu?.Dispose();
            menu = new ContextMenuStrip();
            menu.Items.AddRange(Build(items).ToArray());
            if (menu.Items.Count > 0) menu.Show(at, new Point(0, at.Height));
        }

        /// <summary>
        /// Sub-items become plain ToolStrip entries. Any item that is neither a ButtonItem nor an
        /// ItemContainer shows only its text as a label. The library places the item itself, such
        /// as a combo box or slider, in its popup.
        /// </summary>
        static List<ToolStripItem> Build(IEnumerable<BaseItem> items)
        {
            var list = new List<ToolStripItem>();
            foreach (var item in items.Where(i => i.Visible))
            {
                if (item.BeginGroup && list.Count > 0) list.Add(new ToolStripSeparator());
                if (item is ItemContainer) { list.AddRange(Build(item.SubItems)); continue; }
                if (!(item is ButtonItem b)) { list.Add(new ToolStripLabel(item.Text)); continue; }
                var mi = new ToolStripMenuItem(b.Text, b.Image) { Checked = b.Checked, Enabled = b.Enabled, ToolTipText = b.Tooltip };
                mi.Click += (s, e) => b.RaiseClick();
                if (b.SubItems.Count > 0) mi.DropDownItems.AddRange(Build(b.SubItems).ToArray());
                list.Add(mi);
            }
            return list;
        }
    }

    /// <summary>Shortcut keys of a ButtonItem or ButtonX.</summary>
    public class ShortcutsCollection : Collection<eShortcut>
    {
        readonly Func<Control> host; readonly Func<bool> canFire; readonly Action fire;
        internal ShortcutsCollection(Func<Control> host, Func<bool> canFire, Action fire) { this.host = host; this.canFire = canFire; this.fire = fire; }
        protected override void InsertItem(int index, eShortcut item) { base.InsertItem(index, item); ShortcutFilter.Register(this); }

        /// <summary>Fires the owner of the first registered shortcut collection on form that holds key.</summary>
        internal static bool Process(Form form, Keys key)
        {
            foreach (var s in ShortcutFilter.Alive())
                if (s.Contains((eShortcut)key) && s.host()?.FindForm() == form && s.canFire()) { s.fire(); return true; }
            return false;
        }

        sealed class ShortcutFilter : IMessageFilter
        {
            static readonly List<WeakReference> all = new List<WeakReference>();

            internal static void Register(ShortcutsCollection s)
            {
                lock (all)
                {
                    if (all.Count == 0) Application.AddMessageFilter(new ShortcutFilter());
                    if (!all.Any(w => w.Target == s)) all.Add(new WeakReference(s));
                }
            }

            internal static List<ShortcutsCollection> Alive()
            {
                lock (all) { all.RemoveAll(w => !w.IsAlive); return all.Select(w => w.Target as ShortcutsCollection).Where(s => s != null).ToList(); }
            }

            public bool PreFilterMessage(ref Message m)
            {
                if (m.Msg != 0x100 && m.Msg != 0x104) return false; // WM_KEYDOWN, WM_SYSKEYDOWN
                Control c = Control.FromChildHandle(m.HWnd);
                Form form = c as Form ?? c?.FindForm();
                return form != null && Process(form, ((Keys)(int)(long)m.WParam & Keys.KeyCode) | Control.ModifierKeys);
            }
        }
    }

    public class PopupOpenEventArgs : EventArgs { }

    public class DotNetBarManager
    {
        public delegate void PopupOpenEventHandler(object sender, PopupOpenEventArgs e);
    }

    /// <summary>The button showing a ButtonItem: image and text, split arrow for the sub-items.</summary>
    internal class ItemButton : Button
    {
        readonly ButtonItem item;
        Point down = new Point(-1, -1);

        internal ItemButton(ButtonItem item)
        {
            this.item = item;
            FlatStyle = FlatStyle.Flat;
            FlatAppearance.BorderSize = 0;
            BackColor = Color.Transparent;
            AutoSize = true;
            AutoSizeMode = AutoSizeMode.GrowAndShrink;
            TextImageRelation = TextImageRelation.ImageBeforeText;
            Padding = new Padding(1);
            TabStop = false;
            SetStyle(ControlStyles.Selectable, false); // an item takes no focus, so the form's keys reach the form
        }

        internal bool HasPopup => item.ShowSubItems && item.SubItems.Any(i => i.Visible);

        protected override void OnMouseDown(MouseEventArgs e) { down = e.Location; base.OnMouseDown(e); }

        protected override void OnClick(EventArgs e)
        {
            Point p = down; down = new Point(-1, -1);
            base.OnClick(e);
            item.OnButtonClick(p.X >= 0 && p.X >= Width - item.SubItemsExpandWidth);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (item.Checked)
                using (var pen = new Pen(Rendering.ColorScheme.Get(eColorSchemePart.PanelBorder))) e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1);
            if (HasPopup)
            {
                int x = Width - item.SubItemsExpandWidth / 2 - 3, y = Height / 2 - 1;
                e.Graphics.FillPolygon(Enabled ? SystemBrushes.ControlText : SystemBrushes.GrayText, new[] { new Point(x, y), new Point(x + 6, y), new Point(x + 3, y + 3) });
            }
        }

        public override Size GetPreferredSize(Size proposedSize)
        {
            Size s = base.GetPreferredSize(proposedSize);
            return HasPopup ? new Size(s.Width + item.SubItemsExpandWidth, s.Height) : s;
        }
    }

    public class ButtonItem : BaseItem
    {
        readonly ItemButton button;
        bool isChecked;
        Image image;
        Size imageFixedSize;

        public ButtonItem() : this(null, null) { }

        public ButtonItem(string name, string text)
        {
            view = button = new ItemButton(this);
            Name = name;
            Text = text;
            Shortcuts = new ShortcutsCollection(() => View, () => Enabled && Visible, RaiseClick);
        }

        public event DotNetBarManager.PopupOpenEventHandler PopupOpen;
        public ShortcutsCollection Shortcuts { get; }
        /// <summary>
        /// ButtonStyle, ColorTable and the two image paddings are only stored in this stub. In the
        /// library they choose whether the image is shown, how the button is coloured and how far
        /// the image is padded.
        /// </summary>
        public eButtonStyle ButtonStyle { get; set; }
        public eButtonColor ColorTable { get; set; }
        public int ImagePaddingHorizontal { get; set; }
        public int ImagePaddingVertical { get; set; }

        public bool Checked
        {
            get => isChecked;
            set { isChecked = value; button.BackColor = value ? Rendering.ColorScheme.Get(eColorSchemePart.BarBackground2) : Color.Transparent; }
        }

        public Image Image
        {
            get => image;
            set { image = value; ShowImage(); }
        }

        public Size ImageFixedSize
        {
            get => imageFixedSize;
            set { imageFixedSize = value; ShowImage(); }
        }

        void ShowImage() =>
            button.Image = image == null || imageFixedSize.IsEmpty ? image : new Bitmap(image, imageFixedSize);

        eImagePosition imagePosition;
        public eImagePosition ImagePosition { get => imagePosition; set { imagePosition = value; ApplyLayout(); Text = Text; } }

        /// <summary>Under a top image a long text goes on two lines, broken at the space nearest its middle.</summary>
        public override string Text
        {
            get => base.Text;
            set
            {
                base.Text = value;
                if (imagePosition != eImagePosition.Top || value == null || value.Length <= 12 || value.Contains("\n")) return;
                int mid = value.Length / 2, left = value.LastIndexOf(' ', mid), right = value.IndexOf(' ', mid);
                int cut = left < 0 ? right : right < 0 || mid - left <= right - mid ? left : right;
                if (cut > 0) button.Text = value.Substring(0, cut) + "\n" + value.Substring(cut + 1);
            }
        }

        public Size FixedSize
        {
            get => button.AutoSize ? Size.Empty : button.Size;
            set { button.AutoSize = value.IsEmpty; if (!value.IsEmpty) button.Size = value; }
        }

        void ApplyLayout() => button.TextImageRelation = ButtonX.Relation(imagePosition);

        internal override void OnSubItemsChanged() { button.PerformLayout(); button.Invalidate(); }

        /// <summary>Opens the drop-down on the arrow (or anywhere when nobody handles Click), else raises Click.</summary>
        internal virtual void OnButtonClick(bool onArrow)
        {
            if (button.HasPopup && (onArrow || !HasClickHandler)) ShowPopup();
            else RaiseClick();
        }

        internal void ShowPopup()
        {
            PopupOpen?.Invoke(this, new PopupOpenEventArgs());
            Menus.Show(button, SubItems);
        }
    }

    public class ApplicationButton : ButtonItem
    {
        public bool AutoExpandOnClick { get; set; }
        public eHotTrackingStyle HotTrackingStyle { get; set; }

        /// <summary>
        /// With AutoExpandOnClick the sub-items open as the same plain context menu as any button.
        /// The library opens its own application menu here, and this stub ignores HotTrackingStyle.
        /// </summary>
        internal override void OnButtonClick(bool onArrow)
        {
            if (AutoExpandOnClick && SubItems.Count > 0) ShowPopup(); else base.OnButtonClick(onArrow);
        }
    }

    /// <summary>Shows a colour swatch; a click opens the colour dialog.</summary>
    public class ColorPickerDropDown : ButtonItem
    {
        Color selected = Color.Empty;
        public event EventHandler SelectedColorChanged;

        public Color SelectedColor
        {
            get => selected;
            set
            {
                if (selected == value) return;
                selected = value;
                var swatch = new Bitmap(16, 16);
                using (var g = Graphics.FromImage(swatch)) { g.Clear(value.IsEmpty ? Color.Transparent : value); g.DrawRectangle(Pens.Gray, 0, 0, 15, 15); }
                Image = swatch;
                SelectedColorChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        /// <summary>
        /// The library opens its own drop-down colour grid from this item. This stub goes straight
        /// to the system ColorDialog and treats a click on the arrow like a click anywhere else.
        /// </summary>
        internal override void OnButtonClick(bool onArrow)
        {
            if (!Enabled) return;
            using (var dlg = new ColorDialog { Color = selected.IsEmpty ? Color.White : selected })
                if (dlg.ShowDialog(View.FindForm()) == DialogResult.OK) SelectedColor = dlg.Color;
        }
    }

    public class RibbonTabItem : BaseItem
    {
        bool isChecked;
        internal RibbonControl Ribbon;

        public RibbonTabItem()
        {
            var b = new Button { FlatStyle = FlatStyle.Flat, AutoSize = true, TabStop = false, BackColor = Color.Transparent, Margin = Padding.Empty };
            b.FlatAppearance.BorderSize = 0;
            b.Click += (s, e) => Ribbon?.Select(this);
            view = b;
        }

        public RibbonPanel Panel { get; set; }

        public bool Checked
        {
            get => isChecked;
            set
            {
                if (value && Ribbon != null) { Ribbon.Select(this); return; }
                isChecked = value;
                view.BackColor = value ? Rendering.ColorScheme.Get(eColorSchemePart.PanelBackground) : Color.Transparent;
                view.Font = new Font(view.Font, value ? FontStyle.Bold : FontStyle.Regular);
            }
        }
    }

    public class LabelItem : BaseItem
    {
        public LabelItem() { view = new Label { AutoSize = true, TextAlign = ContentAlignment.MiddleLeft, BackColor = Color.Transparent }; }
        /// <summary>
        /// BorderSide, BorderType and Stretch are only stored in this stub. No border is drawn, and
        /// the label keeps its automatic size instead of stretching.
        /// </summary>
        public eBorderSide BorderSide { get; set; }
        public eBorderType BorderType { get; set; }
        public bool Stretch { get; set; }
        public Color ForeColor { get => view.ForeColor; set => view.ForeColor = value; }
        public int PaddingTop { get => view.Padding.Top; set => view.Padding = new Padding(view.Padding.Left, value, view.Padding.Right, view.Padding.Bottom); }
        public int PaddingBottom { get => view.Padding.Bottom; set => view.Padding = new Padding(view.Padding.Left, view.Padding.Top, view.Padding.Right, value); }
    }

    /// <summary>Hosts a real ComboBoxEx with an optional caption before it.</summary>
    public class ComboBoxItem : BaseItem
    {
        readonly Label caption = new Label { AutoSize = true, TextAlign = ContentAlignment.MiddleLeft, Visible = false, BackColor = Color.Transparent };
        bool alwaysShowCaption;

        public ComboBoxItem()
        {
            ComboBoxEx = new ComboBoxEx { DropDownStyle = ComboBoxStyle.DropDownList, Width = 100 };
            view = NewFlow(FlowDirection.LeftToRight);
            view.Controls.Add(caption);
            view.Controls.Add(ComboBoxEx);
            ComboBoxEx.SelectedIndexChanged += (s, e) => SelectedIndexChanged?.Invoke(this, e);
            ComboBoxEx.LostFocus += (s, e) => LostFocus?.Invoke(this, e);
        }

        public ComboBoxEx ComboBoxEx { get; }
        public event EventHandler SelectedIndexChanged;
        public event EventHandler LostFocus;
        public ComboBox.ObjectCollection Items => ComboBoxEx.Items;
        public object SelectedItem { get => ComboBoxEx.SelectedItem; set => ComboBoxEx.SelectedItem = value; }
        public override string Text { get => ComboBoxEx.Text; set => ComboBoxEx.Text = value; }
        public int ComboWidth { get => ComboBoxEx.Width; set => ComboBoxEx.Width = value; }
        public int DropDownHeight { get => ComboBoxEx.DropDownHeight; set => ComboBoxEx.DropDownHeight = value; }
        public ComboBoxStyle DropDownStyle { get => ComboBoxEx.DropDownStyle; set => ComboBoxEx.DropDownStyle = value; }
        public string Caption { get => caption.Text; set { caption.Text = value; ShowCaption(); } }
        public bool AlwaysShowCaption { get => alwaysShowCaption; set { alwaysShowCaption = value; ShowCaption(); } }
        void ShowCaption() => caption.Visible = alwaysShowCaption && !string.IsNullOrEmpty(caption.Text);
    }

    /// <summary>A track bar with its text before it.</summary>
    public class SliderItem : BaseItem
    {
        readonly Label label = new Label { AutoSize = true, TextAlign = ContentAlignment.MiddleLeft, BackColor = Color.Transparent };
        readonly TrackBar bar = new TrackBar { AutoSize = false, Size = new Size(110, 20), TickStyle = TickStyle.None, Minimum = 0, Maximum = 100 };

        public SliderItem()
        {
            view = NewFlow(FlowDirection.LeftToRight);
            view.Controls.Add(label);
            view.Controls.Add(bar);
            bar.ValueChanged += (s, e) => ValueChanged?.Invoke(this, e);
        }

        public event EventHandler ValueChanged;
        public bool TrackMarker { get; set; } = true;
        public override string Text { get => label.Text; set => label.Text = value; }
        public int Minimum { get => bar.Minimum; set => bar.Minimum = value; }
        public int Maximum { get => bar.Maximum; set => bar.Maximum = value; }
        public int Step { get => bar.SmallChange; set { bar.SmallChange = value; bar.LargeChange = value; } }
        public int Value { get => bar.Value; set => bar.Value = Math.Max(bar.Minimum, Math.Min(bar.Maximum, value)); }
    }

    public class ProgressBarItem : BaseItem
    {
        readonly ProgressBar bar = new ProgressBar { Size = new Size(100, 16) };
        public ProgressBarItem() { view = bar; }
        public ElementStyle BackStyle { get; } = new ElementStyle();
        public float ChunkGradientAngle { get; set; }
        public bool RecentlyUsed { get; set; }
        public int Width { get => bar.Width; set => bar.Width = value; }
        public int Value { get => bar.Value; set => bar.Value = Math.Max(bar.Minimum, Math.Min(bar.Maximum, value)); }
        public bool InvokeRequired => bar.InvokeRequired;
    }

    /// <summary>Lays its sub-items out in a row or column.</summary>
    public class ItemContainer : BaseItem
    {
        readonly FlowLayoutPanel flow = NewFlow(FlowDirection.LeftToRight);
        int itemSpacing;
        eOrientation orientation;

        public ItemContainer() { view = flow; }

        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public ElementStyle TitleStyle { get; } = new ElementStyle();
        /// <summary>
        /// HorizontalItemAlignment, ResizeItemsToFit, BackgroundStyle and TitleStyle are stored but
        /// never applied here. Items always start at the flow's leading edge at their own size,
        /// with no background or title drawn.
        /// </summary>
        public eHorizontalItemsAlignment HorizontalItemAlignment { get; set; }
        public bool ResizeItemsToFit { get; set; } = true;
        public Size MinimumSize { get => flow.MinimumSize; set => flow.MinimumSize = value; }
        public int ItemSpacing { get => itemSpacing; set { itemSpacing = value; OnSubItemsChanged(); } }

        public eOrientation LayoutOrientation
        {
            get => orientation;
            set { orientation = value; flow.FlowDirection = value == eOrientation.Vertical ? FlowDirection.TopDown : FlowDirection.LeftToRight; }
        }

        public Size FixedSize
        {
            get => flow.AutoSize ? Size.Empty : flow.Size;
            set { flow.AutoSize = value.IsEmpty; if (!value.IsEmpty) flow.Size = value; }
        }

        internal override void OnSubItemsChanged()
        {
            Arrange(flow, SubItems, itemSpacing);
        }
    }

    public class GalleryContainer : ItemContainer
    {
        /// <summary>
        /// These are only stored. This stub has no gallery popup, and its flow never wraps, so
        /// MultiLine puts no items on further rows as the library's gallery does.
        /// </summary>
        public bool EnableGalleryPopup { get; set; } = true;
        public bool MultiLine { get; set; } = true;
        public bool PopupUsesStandardScrollbars { get; set; } = true;
    }

    /// <summary>Shows any control among the items.</summary>
    public class ControlContainerItem : BaseItem
    {
        public ControlContainerItem() { view = new Panel { Size = Size.Empty, Margin = Padding.Empty }; }
        public bool AllowItemResize { get; set; }
        public Control Control { get; set; }
        internal override Control View => Control ?? view;
    }

    /// <summary>The quick access toolbar's customize entry: offers the toolbar's items as a menu.</summary>
    public class QatCustomizeItem : BaseItem
    {
        internal IEnumerable<BaseItem> QatItems = Enumerable.Empty<BaseItem>();

        public QatCustomizeItem()
        {
            var b = new Button { Text = "\u25BE", FlatStyle = FlatStyle.Flat, AutoSize = true, TabStop = false, BackColor = Color.Transparent };
            b.FlatAppearance.BorderSize = 0;
            // The menu lists the toolbar's items as ordinary entries. It lacks the library's
            // customize commands, such as placing the toolbar below the ribbon.
            b.Click += (s, e) => Menus.Show(b, QatItems.Where(i => i != this));
            view = b;
        }
    }

    public class SuperTooltipInfo
    {
        public SuperTooltipInfo(string headerText, string footerText, string bodyText, Image bodyImage, Image footerImage, eTooltipColor color)
        {
            HeaderText = headerText; FooterText = footerText; BodyText = bodyText; BodyImage = bodyImage; FooterImage = footerImage; Color = color;
        }

        public string HeaderText { get; }
        public string FooterText { get; }
        public string BodyText { get; }
        public Image BodyImage { get; }
        public Image FooterImage { get; }
        public eTooltipColor Color { get; }
        internal string Text => string.Join("\n\n", new[] { HeaderText, BodyText, FooterText }.Where(t => !string.IsNullOrEmpty(t)));
    }

    /// <summary>Shows header, body and footer of a SuperTooltipInfo as the tooltip of an item or control.</summary>
    public class SuperTooltip : Component
    {
        public string LicenseKey { get; set; }

        public void SetSuperTooltip(object target, SuperTooltipInfo info)
        {
            // The header, body and footer are joined into one plain-text tooltip, and the images
            // and colour are dropped. The library shows a styled popup with them instead.
            if (target is BaseItem item) item.SuperTip = info;
            else if (target is Control c) BaseItem.Tips.SetToolTip(c, info?.Text);
        }
    }
}
