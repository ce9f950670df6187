// Stand-in for DevComponents DotNetBar: enums, style property bags and the colour scheme
// that StyleManager sets and the panels, bars and ribbon paint with.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public enum eDotNetBarStyle { OfficeXP, Office2003, VS2005, Office2007, StyleManagerControlled, Office2010, Windows7, Metro }
    public enum eStyle { Office2007Blue, Office2007Silver, Office2007Black, Office2007VistaGlass, Office2010Silver, Office2010Blue, Office2010Black, Windows7Blue, VisualStudio2010Blue, Office2013, VisualStudio2012Light, VisualStudio2012Dark, OfficeMobile2014, Office2016, Metro }
    public enum eColorSchemePart { None, BarBackground, BarBackground2, BarDockedBorder, ItemText, PanelBackground, PanelBackground2, PanelBorder, PanelText }
    public enum eBarType { Toolbar, StatusBar, MenuBar }
    public enum eBorderSide { None = 0, Left = 1, Right = 2, Top = 4, Bottom = 8, All = 15 }
    public enum eBorderType { None, SingleLine, DoubleLine, Sunken, Raised, Etched }
    public enum eButtonColor { Orange, OrangeWithBackground, Blue, BlueWithBackground, Office2007WithBackground, Magenta, MagentaWithBackground }
    public enum eButtonStyle { Default, TextOnlyAlways, ImageAndText }
    public enum eButtonTextAlignment { Left, Center, Right }
    public enum eCornerType { Inherit, Square, Rounded, Diagonal }
    public enum eHorizontalItemsAlignment { Left, Center, Right }
    public enum eHotTrackingStyle { Default, Glow, Image, None }
    public enum eImagePosition { Left, Right, Top, Bottom }
    public enum eItemAlignment { Near, Center, Far }
    public enum eMenuVisibility { VisibleIfRecentlyUsed, VisibleAlways }
    public enum eOrientation { Horizontal, Vertical }
    public enum eTooltipColor { Default, System, Gray, Blue, Yellow, Green, Magenta, Red }
    public enum eStyleBorderType { None, Solid, Dash, Dot, DashDot, Double, Etched }
    public enum eStyleTextAlignment { Near, Center, Far }
    public enum eSliderLabelPosition { Left, Right, Top, Bottom }
    public enum eTitleImagePosition { Left, Center, Right }
    public enum eCheckBoxStyle { CheckBox, RadioButton }

    /// <summary>Keyboard shortcuts; each value is the WinForms key combination it stands for.</summary>
    public enum eShortcut
    {
        /// <summary>
        /// Only these twelve function keys and three Ctrl combinations exist in this stub, while
        /// the library's enum offers many more shortcuts.
        /// </summary>
        None = 0,
        F1 = Keys.F1, F2 = Keys.F2, F3 = Keys.F3, F4 = Keys.F4, F5 = Keys.F5, F6 = Keys.F6,
        F7 = Keys.F7, F8 = Keys.F8, F9 = Keys.F9, F10 = Keys.F10, F11 = Keys.F11, F12 = Keys.F12,
        CtrlO = Keys.Control | Keys.O, CtrlP = Keys.Control | Keys.P, CtrlS = Keys.Control | Keys.S
    }

    /// <summary>A colour given directly or as a part of the current colour scheme.</summary>
    public class ColorEx
    {
        public Color Color { get; set; } = Color.Empty;
        public eColorSchemePart ColorSchemePart { get; set; }
        public byte Alpha { get; set; } = 255;

        internal Color Resolve(Color fallback)
        {
            Color c = !Color.IsEmpty ? Color : ColorSchemePart != eColorSchemePart.None ? Rendering.ColorScheme.Get(ColorSchemePart) : fallback;
            return Alpha == 255 || c.IsEmpty ? c : Color.FromArgb(Alpha, c);
        }
    }

    /// <summary>Style of a PanelEx.</summary>
    public class ItemStyle
    {
        public StringAlignment Alignment { get; set; } = StringAlignment.Near;
        public ColorEx BackColor1 { get; } = new ColorEx();
        public ColorEx BackColor2 { get; } = new ColorEx();
        public ColorEx BorderColor { get; } = new ColorEx();
        public ColorEx ForeColor { get; } = new ColorEx();
        public eBorderType Border { get; set; }
        public int GradientAngle { get; set; } = 90;
    }

    /// <summary>Style of panels, group panels, labels, text boxes and inputs.</summary>
    public class ElementStyle
    {
        public string Class { get; set; } = "";
        public eCornerType CornerType { get; set; }
        public int CornerDiameter { get; set; }
        public Color BackColor { get; set; } = Color.Empty;
        public eColorSchemePart BackColorSchemePart { get; set; }
        public eColorSchemePart BackColor2SchemePart { get; set; }
        public int BackColorGradientAngle { get; set; }
        public eColorSchemePart BorderColorSchemePart { get; set; }
        public eColorSchemePart TextColorSchemePart { get; set; }
        public eStyleBorderType BorderLeft { get; set; }
        public eStyleBorderType BorderRight { get; set; }
        public eStyleBorderType BorderTop { get; set; }
        public eStyleBorderType BorderBottom { get; set; }
        public int BorderLeftWidth { get; set; }
        public int BorderRightWidth { get; set; }
        public int BorderTopWidth { get; set; }
        public int BorderBottomWidth { get; set; }
        public eStyleTextAlignment TextAlignment { get; set; }
        public eStyleTextAlignment TextLineAlignment { get; set; }
    }

    /// <summary>Texts of the ribbon's own menus.</summary>
    public class RibbonSystemText
    {
        public string MaximizeRibbonText { get; set; }
        public string MinimizeRibbonText { get; set; }
        public string QatAddItemText { get; set; }
        public string QatCustomizeMenuLabel { get; set; }
        public string QatCustomizeText { get; set; }
        public string QatDialogAddButton { get; set; }
        public string QatDialogCancelButton { get; set; }
        public string QatDialogCaption { get; set; }
        public string QatDialogCategoriesLabel { get; set; }
        public string QatDialogOkButton { get; set; }
        public string QatDialogPlacementCheckbox { get; set; }
        public string QatDialogRemoveButton { get; set; }
        public string QatPlaceAboveRibbonText { get; set; }
        public string QatPlaceBelowRibbonText { get; set; }
        public string QatRemoveItemText { get; set; }
    }
}

namespace DevComponents.DotNetBar.Metro.ColorTables
{
    /// <summary>Canvas and base colour for the Metro styles.</summary>
    public class MetroColorGeneratorParameters
    {
        public MetroColorGeneratorParameters(Color canvasColor, Color baseColor) { CanvasColor = canvasColor; BaseColor = baseColor; }
        public Color CanvasColor { get; }
        public Color BaseColor { get; }
    }
}

namespace DevComponents.DotNetBar.Rendering
{
    /// <summary>The current colour scheme: a base colour per eStyle, blended with the tint,
    /// from which the scheme parts are derived.</summary>
    internal static class ColorScheme
    {
        static readonly Color[] bases = {
            Color.FromArgb(101, 147, 207), Color.FromArgb(173, 178, 186), Color.FromArgb(83, 83, 83), Color.FromArgb(90, 110, 140),
            Color.FromArgb(184, 190, 200), Color.FromArgb(144, 177, 219), Color.FromArgb(70, 70, 70), Color.FromArgb(120, 160, 210),
            Color.FromArgb(44, 61, 90), Color.FromArgb(43, 87, 154), Color.FromArgb(204, 206, 219), Color.FromArgb(45, 45, 48),
            Color.FromArgb(0, 114, 198), Color.FromArgb(43, 87, 154), Color.FromArgb(43, 87, 154) };
        static Color baseColor = bases[(int)eStyle.Office2010Blue], canvas = Color.White;

        internal static void Set(eStyle style, Color tint, Metro.ColorTables.MetroColorGeneratorParameters metro)
        {
            Color b = style == eStyle.Metro && metro != null ? metro.BaseColor : bases[(int)style];
            canvas = style == eStyle.Metro && metro != null ? metro.CanvasColor : Color.White;
            baseColor = tint.IsEmpty || tint.A == 0 ? b : Mix(b, tint, 0.5);
            foreach (Form f in Application.OpenForms) f.Invalidate(true);
        }

        static Color Mix(Color a, Color b, double t) =>
            Color.FromArgb((int)(a.R + (b.R - a.R) * t), (int)(a.G + (b.G - a.G) * t), (int)(a.B + (b.B - a.B) * t));

        static bool Dark => baseColor.GetBrightness() < 0.3;

        internal static Color Get(eColorSchemePart part)
        {
            Color light = Dark ? Color.FromArgb(60, 60, 60) : canvas;
            switch (part)
            {
                case eColorSchemePart.BarBackground: return Mix(baseColor, light, 0.75);
                case eColorSchemePart.BarBackground2: return Mix(baseColor, light, 0.55);
                case eColorSchemePart.PanelBackground: return Mix(baseColor, light, 0.88);
                case eColorSchemePart.PanelBackground2: return Mix(baseColor, light, 0.7);
                case eColorSchemePart.BarDockedBorder:
                case eColorSchemePart.PanelBorder: return Mix(baseColor, Color.Black, 0.25);
                case eColorSchemePart.ItemText:
                case eColorSchemePart.PanelText: return Dark ? Color.WhiteSmoke : Mix(baseColor, Color.Black, 0.8);
                default: return Color.Empty;
            }
        }

        /// <summary>Fills r with the gradient between two scheme parts.</summary>
        internal static void Fill(Graphics g, Rectangle r, Color c1, Color c2, int angle)
        {
            if (r.Width <= 0 || r.Height <= 0) return;
            using (var br = new System.Drawing.Drawing2D.LinearGradientBrush(r, c1, c2.IsEmpty ? c1 : c2, angle))
                g.FillRectangle(br, r);
        }
    }
}
