using System;
using System.Linq.Expressions;
using System.Text.RegularExpressions;

namespace DraleRix.Generic
{
    /// <summary>
    /// Module to contain string functions.
    /// </summary>
    public class clsString
    {
        /// <summary>
        /// Splits at the first space. "Mary Ann Jo" gives "Mary" and "Ann Jo". A leading space
        /// gives an empty first forename. Always returns true and throws on null.
        /// </summary>
        public bool GetForenameSplit(string vstrForename, ref string rstrForename1, ref string rstrForename2)
        {
            bool blnReturn = true;

            if (vstrForename.Contains(" "))
            {
                rstrForename1 = vstrForename.Substring(0, vstrForename.IndexOf(@" "));
                rstrForename2 = vstrForename.Substring(vstrForename.IndexOf(@" ") + 1);
            }
            else
            {
                rstrForename1 = vstrForename;
                rstrForename2 = "";
            }
            return blnReturn;
        }

        /// <summary>
        /// Checks if a string is numeric.
        /// </summary>
        /// <param name="vstrToCheck">String being checked.</param>
        /// <returns>True if string provided is numeric, otherwise False.</returns>
        public bool IsNumeric(string vstrToCheck)
        {
            bool blnReturn = true;

            try
            {
                foreach (char chrCurr in vstrToCheck)
                {
                    // A '.' is accepted anywhere and any number of times, so "1.2.3" and "." both
                    // count as numeric. An empty string returns true.
                    if (!char.IsDigit(chrCurr) && chrCurr != '.')
                    {
                        blnReturn = false;
                        break; // exit FOR/NEXT
                    }
                }
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }

            return blnReturn;
        }

        /// <summary>
        /// Checks if a string is alphabetic.
        /// </summary>
        /// <param name="vstrToCheck">String being checked.</param>
        /// <returns>True if string provided is alphabetic, otherwise False.</returns>
        public bool IsAlpha(string vstrToCheck)
        {
            bool blnReturn = true;

            try
            {
                foreach (char chrCurr in vstrToCheck)
                {
                    // As in IsNumeric, dots pass and an empty string returns true.
                    if (!char.IsLetter(chrCurr) && chrCurr != '.')
                    {
                        blnReturn = false;
                        break; // exit FOR/NEXT
                    }
                }
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }

            return blnReturn;
        }

        /// <summary>
        /// Checks if a string is AlphaNumeric.
        /// </summary>
        /// <param name="vstrToCheck">String being checked.</param>
        /// <returns>True if string provided is Alphanumeric, otherwise False.</returns>
        public bool IsAlphaNumeric(string vstrToCheck)
        {
            bool blnReturn = true;

            try
            {
                foreach (char chrCurr in vstrToCheck)
                {
                    if (!char.IsLetterOrDigit(chrCurr) && chrCurr != '.')
                    {
                        blnReturn = false;
                        break; // exit FOR/NEXT
                    }
                }
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }

            return blnReturn;
        }

        /// <summary>
        /// Checks if a string is UpperCase.
        /// </summary>
        /// <param name="vstrToCheck">String being checked.</param>
        /// <returns>True if string provided is UpperCase, otherwise False.</returns>
        public bool IsUpper(string vstrToCheck)
        {
            bool blnReturn = true;

            try
            {
                foreach (char chrCurr in vstrToCheck)
                {
                    // Digits, spaces and symbols other than '.' make this false, so "ABC1" is not
                    // treated as uppercase.
                    if (!char.IsUpper(chrCurr) && chrCurr != '.')
                    {
                        blnReturn = false;
                        break; // exit FOR/NEXT
                    }
                }
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }

            return blnReturn;
        }

        /// <summary>
        /// Checks if a string is Lower Case.
        /// </summary>
        /// <param name="vstrToCheck">String being checked.</param>
        /// <returns>True if string provided is LowerCase, otherwise False.</returns>
        public bool IsLower(string vstrToCheck)
        {
            bool blnReturn = true;

            try
            {
                foreach (char chrCurr in vstrToCheck)
                {
                    if (!char.IsLower(chrCurr) && chrCurr != '.')
                    {
                        blnReturn = false;
                        break; // exit FOR/NEXT
                    }
                }
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }

            return blnReturn;
        }

        /// <summary>
        /// Return a number of characters from the right side of the text.
        /// </summary>
        /// <param name="vstrToCheck">Text being examined.</param>
        /// <param name="intLength">Number of characters to grab</param>
        public string Right(string vstrToCheck, int intLength)
        {
            string strReturn = "";

            try
            {
                // Throws ArgumentOutOfRangeException when intLength is greater than the string
                // length or negative.
                strReturn = vstrToCheck.Substring(vstrToCheck.Length - intLength, intLength);
            }
            catch (Exception)
            {
                throw;
            }

            return strReturn;
        }

        /// <summary>
        /// Return a number of characters from the left side of the text.
        /// </summary>
        /// <param name="vstrToCheck">Text being examined.</param>
        /// <param name="intLength">Number of characters to grab</param>
        public string Left(string vstrToCheck, int intLength)
        {
            string strReturn = "";

            try
            {
                // Throws when intLength is greater than the string length. Unlike TruncateString,
                // it does not clamp the length.
                strReturn = vstrToCheck.Substring(0,intLength);
            }
            catch (Exception)
            {
                throw;
            }

            return strReturn;
        }


        /// <summary>
        /// THis function gets the property name of an object
        /// </summary>
        /// <typeparam name="TModel">The model being examined.</typeparam>
        /// <typeparam name="TProperty">The property being examined</typeparam>
        /// <param name="property">The property name</param>
        /// <returns>A string value contaimning the propoerty.</returns>
        public string GetPropertyNameFromObject<TModel, TProperty>(Expression<Func<TModel, TProperty>> property)
        {
            MemberExpression body;

            try
            {
                // Only direct member access such as x => x.Name works. A boxed value-type property
                // wrapped in a Convert node, or a method call, makes this cast throw
                // InvalidCastException.
                body = (MemberExpression)property.Body;
            }
            catch (Exception exc)
            {

                throw exc;
            }

            return body.Member.Name;
        }

        /// <summary>
        /// This function masks a password with an asterisk for each character.
        /// </summary>
        /// <param name="vstrPassword">The password being masked.</param>
        /// <returns>A string of asterisks as long as the password.</returns>
        public string MaskPassword(string vstrPassword)
        {
            string strReturn = "";
            int intCount = 0;

            try
            {
                // A null password throws at .Length below. An empty one returns an empty string.
                if (vstrPassword != "")
                {
                    // loop through and add on * for each character
                    while (intCount < vstrPassword.Length)
                    {
                        intCount++;
                        strReturn = strReturn + "*";
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return strReturn;
        }

        public int GetNumberOfOccurances(string vstrSearched, string strSought)
        {
            int intReturn = 0;

            try
            {
                // strSought is read as a regular expression, not literal text, so "." matches
                // every character. Matches do not overlap.
                intReturn = Regex.Matches(vstrSearched, strSought).Count;
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return intReturn;
        }

        /// <summary>
        /// Truncate a string to ensure that the supplied max 
        /// length is not exceeded.
        /// </summary>
        /// <param name="vstr">The input string</param>
        /// <param name="vintMaxLength">The value to truncate the input string to</param>
        /// <returns>The truncated string</returns>
        public string TruncateString(string vstr, int vintMaxLength)
        {
            // Null and empty strings come back as they are. A negative vintMaxLength makes
            // Substring throw.
            if (String.IsNullOrEmpty(vstr))
                return vstr;
            return vstr.Length <= vintMaxLength ?
                   vstr :
                   vstr.Substring(0, vintMaxLength);
        }
    }
}
