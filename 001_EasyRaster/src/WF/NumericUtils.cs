namespace EasyRaster.WF
{
    /// <summary>
    /// Numeric utilities.
    /// </summary>
    public static class NumericUtils
    {
        /// <summary>
        /// Generates a string for an integer number.
        /// </summary>
        /// <param name="value">Integer number, e.g. 8.</param>
        /// <param name="countDigits">Minimum number of output Digits, e.g. 3.</param>
        public static string ToLeadingZeroFormat(int value, int countDigits)
        {
            // create e.g. "000" for 3 countDigits
            string format = new string('0', countDigits);
            // Pads to at least countDigits digits and never truncates. (8, 3) gives "008", (1234,
            // 3) gives "1234", and (-8, 3) gives "-008".
            return value.ToString(format);
        }

    }
}
