using System.Globalization;

namespace DraleRix.Generic
{
    /// <summary>
    /// Module to contain number functions.
    /// </summary>
    public class clsMath
    {
        /// <summary>
        /// True when the text is a number. Null and empty text are not numbers.
        /// </summary>
        public static bool IsNumber(string vstrValue)
        {
            double dblValue;

            if (string.IsNullOrWhiteSpace(vstrValue))
            {
                return false;
            }

            return double.TryParse(vstrValue, NumberStyles.Number, CultureInfo.CurrentCulture, out dblValue);
        }
    }
}
