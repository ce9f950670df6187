// Stand-in for DevComponents.DotNetBar.Validator: SuperValidator with required-field, range and
// custom validators; errors go to the ErrorProvider and the Highlighter frames the control.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;

namespace DevComponents.DotNetBar.Validator
{
    /// <summary>
    /// Imitates a form validator. SetValidator1 to SetValidator3 fill up to three slots per control
    /// and hook that control's Validating event the first time the control is seen. Validating a
    /// control finds the first failing validator in slot order, skipping empty slots. It then puts
    /// that validator's message in the ErrorProvider and its colour in the Highlighter, or clears
    /// both when none fails. ValidationType decides whether a control's own Validating event or the
    /// ContainerControl's Validating event starts the check. The Highlighter hooks each parent's
    /// Paint event once and draws a 2-pixel frame around marked, visible controls.
    /// </summary>
    public enum eValidationType { Manual, ValidatingEventOnContainer, ValidatingEventPerControl }
    public enum eHighlightColor { None, Red, Blue, Green, Orange }

    public delegate void ValidateValueEventHandler(object sender, ValidateValueEventArgs e);

    public class ValidateValueEventArgs : EventArgs
    {
        public ValidateValueEventArgs(Control controlToValidate) { ControlToValidate = controlToValidate; }
        public Control ControlToValidate { get; }
        public bool IsValid { get; set; } = true;
    }

    public abstract class ValidatorBase
    {
        public string ErrorMessage { get; set; } = "";
        public eHighlightColor HighlightColor { get; set; } = eHighlightColor.Red;
        public SuperValidator SuperValidator { get; internal set; }
        internal abstract bool Validate(Control control);
    }

    /// <summary>Valid when the control's text is not blank.</summary>
    public class RequiredFieldValidator : ValidatorBase
    {
        public RequiredFieldValidator() { }
        public RequiredFieldValidator(string errorMessage) { ErrorMessage = errorMessage; }
        internal override bool Validate(Control control) => !string.IsNullOrWhiteSpace(control.Text);
    }

    /// <summary>Valid when the control's number lies within MinimumValue and MaximumValue (either may be empty).</summary>
    public class RangeValidator : ValidatorBase
    {
        public string MinimumValue { get; set; } = "";
        public string MaximumValue { get; set; } = "";

        internal override bool Validate(Control control)
        {
            double value;
            if (control is NumericUpDown n) value = (double)n.Value;
            else if (!TryParse(control.Text, out value)) return false;
            return (!TryParse(MinimumValue, out double min) || value >= min) && (!TryParse(MaximumValue, out double max) || value <= max);
        }

        static bool TryParse(string s, out double d) =>
            double.TryParse(s, NumberStyles.Float, CultureInfo.CurrentCulture, out d) || double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out d);
    }

    /// <summary>Leaves the decision to the ValidateValue handler.</summary>
    public class CustomValidator : ValidatorBase
    {
        public event ValidateValueEventHandler ValidateValue;

        internal override bool Validate(Control control)
        {
            var e = new ValidateValueEventArgs(control);
            ValidateValue?.Invoke(this, e);
            return e.IsValid;
        }
    }

    /// <summary>Runs up to three validators per control: on Validate(), on each control's Validating
    /// (ValidatingEventPerControl) or on the container's Validating (ValidatingEventOnContainer).</summary>
    public class SuperValidator : Component
    {
        readonly Dictionary<Control, ValidatorBase[]> validators = new Dictionary<Control, ValidatorBase[]>();
        Control container;

        public ErrorProvider ErrorProvider { get; set; }
        public Highlighter Highlighter { get; set; }
        public string LicenseKey { get; set; }
        public eValidationType ValidationType { get; set; } = eValidationType.ValidatingEventPerControl;

        public Control ContainerControl
        {
            get => container;
            set
            {
                if (container != null) container.Validating -= ContainerValidating;
                container = value;
                if (container != null) container.Validating += ContainerValidating;
            }
        }

        public void SetValidator1(Control control, ValidatorBase validator) => Set(control, 0, validator);
        public void SetValidator2(Control control, ValidatorBase validator) => Set(control, 1, validator);
        public void SetValidator3(Control control, ValidatorBase validator) => Set(control, 2, validator);

        void Set(Control control, int slot, ValidatorBase validator)
        {
            if (!validators.TryGetValue(control, out var slots))
            {
                validators[control] = slots = new ValidatorBase[3];
                control.Validating += ControlValidating;
            }
            slots[slot] = validator;
            if (validator != null) validator.SuperValidator = this;
        }

        /// <summary>Validates every control; shows each error and returns whether all are valid.</summary>
        public bool Validate()
        {
            bool valid = true;
            foreach (var control in validators.Keys.ToList()) valid &= Validate(control);
            return valid;
        }

        bool Validate(Control control)
        {
            var failed = validators[control].FirstOrDefault(v => v != null && !v.Validate(control));
            ErrorProvider?.SetError(control, failed?.ErrorMessage ?? "");
            Highlighter?.SetHighlightColor(control, failed?.HighlightColor ?? eHighlightColor.None);
            return failed == null;
        }

        void ControlValidating(object sender, CancelEventArgs e)
        {
            if (ValidationType == eValidationType.ValidatingEventPerControl) Validate((Control)sender);
        }

        void ContainerValidating(object sender, CancelEventArgs e)
        {
            if (ValidationType == eValidationType.ValidatingEventOnContainer) Validate();
        }
    }

    /// <summary>Draws a coloured frame around marked controls on their parent.</summary>
    public class Highlighter : Component
    {
        readonly Dictionary<Control, eHighlightColor> marks = new Dictionary<Control, eHighlightColor>();
        readonly HashSet<Control> hooked = new HashSet<Control>();

        public Control ContainerControl { get; set; }
        public string LicenseKey { get; set; }

        public void SetHighlightColor(Control control, eHighlightColor color)
        {
            marks[control] = color;
            var parent = control.Parent;
            if (parent == null) return;
            if (hooked.Add(parent)) parent.Paint += PaintMarks;
            var r = control.Bounds; r.Inflate(3, 3);
            parent.Invalidate(r);
        }

        void PaintMarks(object sender, PaintEventArgs e)
        {
            foreach (var m in marks.Where(m => m.Key.Parent == sender && m.Key.Visible && m.Value != eHighlightColor.None))
            {
                var color = m.Value == eHighlightColor.Red ? Color.Red : m.Value == eHighlightColor.Blue ? Color.Blue : m.Value == eHighlightColor.Green ? Color.Green : Color.Orange;
                var r = m.Key.Bounds; r.Inflate(2, 2);
                using (var pen = new Pen(color, 2)) e.Graphics.DrawRectangle(pen, r);
            }
        }
    }
}
