// Stand-in for DevComponents.Editors: IntegerInput and DoubleInput on NumericUpDown, ComboItem.
using System;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;

namespace DevComponents.Editors
{
    /// <summary>
    /// Imitates numeric editors on top of the WinForms NumericUpDown: the typed Value, Increment
    /// and limit properties convert to and from its decimal values, Value setters clamp to the
    /// limits, and ShowUpDown hides each child control that is not a TextBox.
    /// </summary>
    public enum eInputFieldNavigation { None, Tab, Arrows, All }

    /// <summary>Settings of an input's button (here the free-text button's shortcut).</summary>
    public class InputButtonSettings
    {
        public eShortcut Shortcut { get; set; }
    }

    /// <summary>Common part of the numeric inputs: style and up/down buttons that can be hidden.</summary>
    public abstract class NumericInputBase : NumericUpDown
    {
        bool showUpDown = true;
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public InputButtonSettings ButtonFreeText { get; } = new InputButtonSettings();
        public bool FreeTextEntryMode { get; set; }

        public bool ShowUpDown
        {
            get => showUpDown;
            set { showUpDown = value; foreach (Control c in Controls) if (!(c is TextBox)) c.Visible = value; }
        }
    }

    public class IntegerInput : NumericInputBase
    {
        public IntegerInput() { Minimum = int.MinValue; Maximum = int.MaxValue; }
        public bool AutoOverwrite { get; set; }
        public new int Value { get => (int)base.Value; set => base.Value = Math.Max(Minimum, Math.Min(Maximum, value)); }
        public new int Increment { get => (int)base.Increment; set => base.Increment = value; }
        public int MinValue { get => (int)Minimum; set => Minimum = value; }
        public int MaxValue { get => (int)Maximum; set => Maximum = value; }
    }

    public class DoubleInput : NumericInputBase
    {
        const double Limit = 1e12;
        public DoubleInput() { Minimum = (decimal)-Limit; Maximum = (decimal)Limit; DecimalPlaces = 2; }
        public eInputFieldNavigation FieldNavigation { get; set; }
        public new double Value { get => (double)base.Value; set => base.Value = (decimal)Math.Max(-Limit, Math.Min(Limit, value)); }
        public new double Increment { get => (double)base.Increment; set => base.Increment = (decimal)value; }
    }

    /// <summary>A combo box entry shown by its Text.</summary>
    public class ComboItem
    {
        public string Text { get; set; }
        public override string ToString() => Text;
    }
}
