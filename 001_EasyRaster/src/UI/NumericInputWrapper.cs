/*
 * Restricts a WinForms control's keyboard input to numbers in the current culture by hooking its
 * KeyPress event in the constructor and discarding disallowed characters. Typing is filtered one
 * character at a time, while Validate checks the complete text afterwards and can report failure
 * in a message box. The ValueAs properties parse the text directly, so they throw when it does not
 * hold a valid number.
 */
using System;
using System.Globalization;
using System.Windows.Forms;

namespace EasyRaster.UI
{
    public class NumericInputWrapper
    {
        Control control;
        /// <summary>
        /// Read once per instance; the separator and sign checks in OnKeyPress use these captured
        /// settings.
        /// </summary>
        NumberFormatInfo numberFormatInfo = CultureInfo.CurrentCulture.NumberFormat;
        bool isDecimal = true;
        bool allowSpace = false;

        private bool allowCopyPaste = false;

        public bool AllowCopyPaste
        {
            get { return allowCopyPaste; }
            set { allowCopyPaste = value; }
        }

        public bool AllowSpace
        {
            get { return allowSpace; }
            set { allowSpace = value; }
        }

        public bool IsDecimal
        {
            get { return isDecimal; }
        }

        public double ValueAsDouble
        {
            // Parses with the current culture and throws FormatException on empty or invalid text,
            // so call Validate first.
            get { return double.Parse(control.Text); }
        }

        public float ValueAsFloat
        {
            get { return float.Parse(control.Text); }
        }

        public Int32 ValueAsInt
        {
            get { return Int32.Parse(control.Text); }
        }

        /// <summary>
        /// isDecimal chooses between double and Int32 rules for both key filtering and validation,
        /// and cannot change afterwards because IsDecimal has no setter.
        /// </summary>
        public NumericInputWrapper(Control control, bool isDecimal)
        {
            if (control == null)
                throw new ArgumentNullException("control");

            this.control = control;
            this.isDecimal = isDecimal;
            this.control.KeyPress += new KeyPressEventHandler(KeyPress);
        }

        /// <summary>
        /// Checks the whole text rather than single keys; showMessage decides whether a failure is
        /// reported to the user before false is returned.
        /// </summary>
        public bool Validate(bool showMessage)
        {
            if (isDecimal)
            {
                Double d = 0d;
                if (!Double.TryParse(control.Text, out d))
                {
                    if (showMessage)
                    {
                        MessageBox.Show("Die aktuelle Eingabe ist keine gültige Dezimalzahl!");
                    }
                    return false;
                }

                return true;
            }
            else
            {
                Int32 i32 = 0;
                if (!Int32.TryParse(control.Text, out i32))
                {
                    if (showMessage)
                    {
                        MessageBox.Show("Die aktuelle Eingabe ist keine gültige Ganzzahl!");
                    }
                    return false;
                }

                return true;
            }
        }

        /// <summary>
        /// Decides Ctrl/Alt keystrokes when AllowCopyPaste is true: the key passes only if the
        /// clipboard text parses as the expected type, so "12.5" is rejected in integer mode.
        /// </summary>
        private bool ValidateClipboardText()
        {
            String s = Clipboard.GetText();

            if (isDecimal)
            {
                Double d = 0d;
                return Double.TryParse(s, out d);
            }
            else
            {
                Int32 i32 = 0;
                return Int32.TryParse(s, out i32);
            }
        }

        private void KeyPress(object sender, KeyPressEventArgs e)
        {
            OnKeyPress(sender, e);
        }

        /// <summary>
        /// Setting e.Handled to true discards the character; the checks run in order and the first
        /// one that matches decides.
        /// </summary>
        private void OnKeyPress(object sender, KeyPressEventArgs e)
        {
            String decimalSeparator = numberFormatInfo.NumberDecimalSeparator;
            String negativeSign = numberFormatInfo.NegativeSign;

            String s = e.KeyChar.ToString();

            // Digits are OK
            if (Char.IsDigit(e.KeyChar))
            {
                e.Handled = false;
                return;
            }

            if (s.Equals(negativeSign))
            {
                if (control is TextBox)
                {
                    // - is OK only at beginning
                    e.Handled = !((control as TextBox).SelectionStart == 0);
                    return;
                }
                if (control is ComboBox)
                {
                    // - is OK only at beginning
                    e.Handled = !((control as ComboBox).SelectionStart == 0);
                    return;
                }
                // Controls other than TextBox and ComboBox give no caret position here, so the
                // minus sign is refused for them.
                e.Handled = true;
                return;
            }

            if (s.Equals(decimalSeparator))
            {
                // . or , are OK
                if (isDecimal)
                    e.Handled = control.Text.Contains(decimalSeparator);
                else
                    e.Handled = true;

                return;
            }

            if (e.KeyChar == (char)Keys.Back)
            {
                // Backspace is OK
                e.Handled = false;
                return;
            }


            // Ctrl or Alt combinations such as Ctrl+V arrive as control characters; they pass only
            // when copy-paste is allowed and the clipboard holds a valid number.
            if ((Control.ModifierKeys & (Keys.Control | Keys.Alt)) != 0)
            {
                if (allowCopyPaste)
                    e.Handled = !ValidateClipboardText();
                else
                    e.Handled = true;

                return;
            }

            if (e.KeyChar == (char)Keys.Space)
            {
                // Space allowed only when AllowSpace is true
                e.Handled = !allowSpace;
                return;
            }

            // Every remaining character, letters and other punctuation included, is discarded.
            e.Handled = true;
        }




    }
}
