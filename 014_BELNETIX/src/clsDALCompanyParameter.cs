/*
 * Copies one company row into named parameters on a caller-supplied SqlCommand, ready for the
 * company insert or update stored procedure. The caller builds the command, then calls
 * SetParameter once with the row and the operation. The method adds the key as the operation
 * requires and then walks the columns in a fixed sequence, adding one typed parameter per column.
 * Each column is tested with IsNull before its typed property is read, and a substitute of the
 * matching SqlDbType goes in when the column is null. Nothing is kept between calls, and the
 * command's parameter collection is the only state this method touches.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblCompany procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALCompanyParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstCompany.tblCompanyRow vdrCompany, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            // Every Add below runs inside this try, so a failure at any column stops the walk
            // there. The parameters already added stay on rcmd, because nothing removes them on
            // the way out.
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key comes from lngPKCompany with no IsNull test. A typed DataSet
                    // accessor throws when its column holds DBNull, so an Update needs a row whose
                    // key is set.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCompany.lngPKCompany;
                }
                // Each column below follows one shape: IsNull with the column name as a string
                // literal, then the typed property. The string must match a tblCompany column
                // exactly, or DataRow.IsNull throws ArgumentException at run time rather than at
                // compile time.
                if (vdrCompany.IsNull("lngFKBankAccount"))
                {
                    // With lngFKBankAccount null, @lngFKBankAccount carries 0, so the procedure
                    // cannot tell a missing value from one that is really 0.
                    rcmd.Parameters.Add("@lngFKBankAccount", SqlDbType.Int).Value = 0;
                }
                else
                {
                    // The typed property is read only on this branch, after IsNull has returned
                    // false, which is what keeps the accessor from throwing on DBNull.
                    rcmd.Parameters.Add("@lngFKBankAccount", SqlDbType.Int).Value = vdrCompany.lngFKBankAccount;
                }
                // Parameter names carry the @ prefix and must match the names the procedure
                // declares. SQL Server rejects a call that passes a name the procedure does not
                // declare.
                if (vdrCompany.IsNull("lngFKLUPayFrequency"))
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = 0;
                }
                else
                {
                    // SqlDbType.Int is a 32-bit signed integer, so the value must lie between
                    // -2147483648 and 2147483647 when the command runs.
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vdrCompany.lngFKLUPayFrequency;
                }
                // A row holding 3 in lngFKLUBACSFileFormat sends 3. The same row with the column
                // set to DBNull sends 0 instead.
                if (vdrCompany.IsNull("lngFKLUBACSFileFormat"))
                {
                    rcmd.Parameters.Add("@lngFKLUBACSFileFormat", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUBACSFileFormat", SqlDbType.Int).Value = vdrCompany.lngFKLUBACSFileFormat;
                }
                // Each column gets exactly one Add, whichever branch runs, so the parameter count
                // for a given operation does not depend on what the row holds. Only the key
                // depends on the operation.
                if (vdrCompany.IsNull("lngFKContact"))
                {
                    rcmd.Parameters.Add("@lngFKContact", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKContact", SqlDbType.Int).Value = vdrCompany.lngFKContact;
                }
                // lngFKPayslipReport is never left unset on the command, so the procedure receives
                // a non-null int here even for a freshly created row.
                if (vdrCompany.IsNull("lngFKPayslipReport"))
                {
                    rcmd.Parameters.Add("@lngFKPayslipReport", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPayslipReport", SqlDbType.Int).Value = vdrCompany.lngFKPayslipReport;
                }
                // This is the first text column. No Size is given for NVarChar parameters, so
                // SqlClient takes the length from the string assigned, and nothing here checks it
                // against the length the procedure declares.
                if (vdrCompany.IsNull("strGLCode"))
                {
                    rcmd.Parameters.Add("@strGLCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    // strGLCode passes through as typed. No trimming or case change happens, so
                    // leading or trailing spaces in the row reach the procedure unchanged.
                    rcmd.Parameters.Add("@strGLCode", SqlDbType.NVarChar).Value = vdrCompany.strGLCode;
                }
                // The Company, Division, Department, Location and Event lengths come first, then
                // the positions in the same order. Each is an independent int.
                if (vdrCompany.IsNull("lngGLCodeCompanyLength"))
                {
                    rcmd.Parameters.Add("@lngGLCodeCompanyLength", SqlDbType.Int).Value = 0;
                }
                else
                {
                    // Example: lngGLCodeCompanyLength 4 sends 4. If that column is DBNull it sends
                    // 0, even when the matching position column further down holds a value.
                    rcmd.Parameters.Add("@lngGLCodeCompanyLength", SqlDbType.Int).Value = vdrCompany.lngGLCodeCompanyLength;
                }
                // Nothing here checks the length and position values against one another or
                // against the length of strGLCode. Each is sent exactly as the row holds it.
                if (vdrCompany.IsNull("lngGLCodeDivisionLength"))
                {
                    rcmd.Parameters.Add("@lngGLCodeDivisionLength", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeDivisionLength", SqlDbType.Int).Value = vdrCompany.lngGLCodeDivisionLength;
                }
                // A null lngGLCodeDepartmentLength becomes 0, regardless of whether blnDepartment
                // further down is true or false.
                if (vdrCompany.IsNull("lngGLCodeDepartmentLength"))
                {
                    rcmd.Parameters.Add("@lngGLCodeDepartmentLength", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeDepartmentLength", SqlDbType.Int).Value = vdrCompany.lngGLCodeDepartmentLength;
                }
                // lngGLCodeLocationLength is handled the same way as the other lengths. It has no
                // link in this code to blnLocation.
                if (vdrCompany.IsNull("lngGLCodeLocationLength"))
                {
                    rcmd.Parameters.Add("@lngGLCodeLocationLength", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeLocationLength", SqlDbType.Int).Value = vdrCompany.lngGLCodeLocationLength;
                }
                // The last of the lengths. A row with every length null sends five zeros.
                if (vdrCompany.IsNull("lngGLCodeEventLength"))
                {
                    rcmd.Parameters.Add("@lngGLCodeEventLength", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeEventLength", SqlDbType.Int).Value = vdrCompany.lngGLCodeEventLength;
                }
                // The positions repeat the null-to-0 rule, so a position stored as 0 and a null
                // position reach the procedure alike.
                if (vdrCompany.IsNull("lngGLCodeCompanyPosition"))
                {
                    rcmd.Parameters.Add("@lngGLCodeCompanyPosition", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeCompanyPosition", SqlDbType.Int).Value = vdrCompany.lngGLCodeCompanyPosition;
                }
                // lngGLCodeDivisionPosition is copied as held. Nothing here checks that positions
                // are distinct or in ascending order.
                if (vdrCompany.IsNull("lngGLCodeDivisionPosition"))
                {
                    rcmd.Parameters.Add("@lngGLCodeDivisionPosition", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeDivisionPosition", SqlDbType.Int).Value = vdrCompany.lngGLCodeDivisionPosition;
                }
                // A duplicate position value, for example 1 for both division and department, is
                // passed on as it is.
                if (vdrCompany.IsNull("lngGLCodeDepartmentPosition"))
                {
                    rcmd.Parameters.Add("@lngGLCodeDepartmentPosition", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeDepartmentPosition", SqlDbType.Int).Value = vdrCompany.lngGLCodeDepartmentPosition;
                }
                // lngGLCodeLocationPosition uses the same int pattern, with 0 for null.
                if (vdrCompany.IsNull("lngGLCodeLocationPosition"))
                {
                    rcmd.Parameters.Add("@lngGLCodeLocationPosition", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeLocationPosition", SqlDbType.Int).Value = vdrCompany.lngGLCodeLocationPosition;
                }
                // The last of the positions. As with the lengths, five nulls here send five zeros.
                if (vdrCompany.IsNull("lngGLCodeEventPosition"))
                {
                    rcmd.Parameters.Add("@lngGLCodeEventPosition", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeEventPosition", SqlDbType.Int).Value = vdrCompany.lngGLCodeEventPosition;
                }
                // An empty string in strVPCompanyRef and DBNull in strVPCompanyRef both arrive as
                // a zero-length NVarChar value.
                if (vdrCompany.IsNull("strVPCompanyRef"))
                {
                    rcmd.Parameters.Add("@strVPCompanyRef", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strVPCompanyRef", SqlDbType.NVarChar).Value = vdrCompany.strVPCompanyRef;
                }
                // Nothing here refuses a blank strCompanyName. A row with no name still produces a
                // parameter holding "".
                if (vdrCompany.IsNull("strCompanyName"))
                {
                    rcmd.Parameters.Add("@strCompanyName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCompanyName", SqlDbType.NVarChar).Value = vdrCompany.strCompanyName;
                }
                // The four address lines are handled one by one, so a row may leave any of them
                // null without affecting the others. Null address 2 with a set address 3 sends ""
                // then the text.
                if (vdrCompany.IsNull("strAddress1"))
                {
                    rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = vdrCompany.strAddress1;
                }
                // strAddress2 follows the same rule as strAddress1. A gap in the middle lines is
                // not closed up here.
                if (vdrCompany.IsNull("strAddress2"))
                {
                    rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = vdrCompany.strAddress2;
                }
                // strAddress3 is sent as stored.
                if (vdrCompany.IsNull("strAddress3"))
                {
                    rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = vdrCompany.strAddress3;
                }
                // strAddress4 is the last address line. The lines are not joined or reordered
                // before binding.
                if (vdrCompany.IsNull("strAddress4"))
                {
                    rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = vdrCompany.strAddress4;
                }
                // strPostcode is sent as stored, with no formatting, spacing or upper-casing
                // applied.
                if (vdrCompany.IsNull("strPostcode"))
                {
                    rcmd.Parameters.Add("@strPostcode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPostcode", SqlDbType.NVarChar).Value = vdrCompany.strPostcode;
                }
                // strCountry is plain text. No lookup or code conversion happens here.
                if (vdrCompany.IsNull("strCountry"))
                {
                    rcmd.Parameters.Add("@strCountry", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCountry", SqlDbType.NVarChar).Value = vdrCompany.strCountry;
                }
                // strPhoneNumber is passed as text, so punctuation and spaces in the number travel
                // unchanged.
                if (vdrCompany.IsNull("strPhoneNumber"))
                {
                    rcmd.Parameters.Add("@strPhoneNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPhoneNumber", SqlDbType.NVarChar).Value = vdrCompany.strPhoneNumber;
                }
                // Like every string here, strTaxRef is bound as a parameter value rather than
                // joined into SQL text, so quote characters in it travel as data.
                if (vdrCompany.IsNull("strTaxRef"))
                {
                    rcmd.Parameters.Add("@strTaxRef", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTaxRef", SqlDbType.NVarChar).Value = vdrCompany.strTaxRef;
                }
                // strAutoPayRef, strAutoPayAcNo and strAutoPayCustomerNumber are three independent
                // text columns. Any of them may be null alone.
                if (vdrCompany.IsNull("strAutoPayRef"))
                {
                    rcmd.Parameters.Add("@strAutoPayRef", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAutoPayRef", SqlDbType.NVarChar).Value = vdrCompany.strAutoPayRef;
                }
                // strAutoPayAcNo is kept as text rather than a number, so leading zeros in the row
                // are preserved when sent.
                if (vdrCompany.IsNull("strAutoPayAcNo"))
                {
                    rcmd.Parameters.Add("@strAutoPayAcNo", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAutoPayAcNo", SqlDbType.NVarChar).Value = vdrCompany.strAutoPayAcNo;
                }
                // strAutoPayCustomerNumber is also text. A null value becomes "", not "0".
                if (vdrCompany.IsNull("strAutoPayCustomerNumber"))
                {
                    rcmd.Parameters.Add("@strAutoPayCustomerNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAutoPayCustomerNumber", SqlDbType.NVarChar).Value = vdrCompany.strAutoPayCustomerNumber;
                }
                // This is the first Bit parameter. A null flag becomes false, so a flag that was
                // never set looks switched off to the procedure.
                if (vdrCompany.IsNull("blnDepartment"))
                {
                    rcmd.Parameters.Add("@blnDepartment", SqlDbType.Bit).Value = false;
                }
                else
                {
                    // The row's bool maps to a bit, with true sent as 1 and false as 0.
                    rcmd.Parameters.Add("@blnDepartment", SqlDbType.Bit).Value = vdrCompany.blnDepartment;
                }
                // blnDivision is independent of blnDepartment and blnLocation. Any combination of
                // the three may be sent.
                if (vdrCompany.IsNull("blnDivision"))
                {
                    rcmd.Parameters.Add("@blnDivision", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDivision", SqlDbType.Bit).Value = vdrCompany.blnDivision;
                }
                // blnLocation, when null, is sent as false, like the other two flags before it.
                if (vdrCompany.IsNull("blnLocation"))
                {
                    rcmd.Parameters.Add("@blnLocation", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnLocation", SqlDbType.Bit).Value = vdrCompany.blnLocation;
                }
                // The three lngViewBy values are ints, not bits, even though they sit beside the
                // bln flags. Each null becomes 0.
                if (vdrCompany.IsNull("lngViewByDepartment"))
                {
                    rcmd.Parameters.Add("@lngViewByDepartment", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngViewByDepartment", SqlDbType.Int).Value = vdrCompany.lngViewByDepartment;
                }
                // lngViewByDivision is sent as held. No check ties it to blnDivision being true.
                if (vdrCompany.IsNull("lngViewByDivision"))
                {
                    rcmd.Parameters.Add("@lngViewByDivision", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngViewByDivision", SqlDbType.Int).Value = vdrCompany.lngViewByDivision;
                }
                // lngViewByLocation uses the same int rule as the other two.
                if (vdrCompany.IsNull("lngViewByLocation"))
                {
                    rcmd.Parameters.Add("@lngViewByLocation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngViewByLocation", SqlDbType.Int).Value = vdrCompany.lngViewByLocation;
                }
                // lngNICMethod and lngCalculationType are coded ints. The method does not check
                // that a value is one the procedure expects; it only replaces null with 0.
                if (vdrCompany.IsNull("lngNICMethod"))
                {
                    rcmd.Parameters.Add("@lngNICMethod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngNICMethod", SqlDbType.Int).Value = vdrCompany.lngNICMethod;
                }
                // A row with lngCalculationType 2 sends 2, and with DBNull sends 0, which may
                // differ from any code the rest of the program uses for "unset".
                if (vdrCompany.IsNull("lngCalculationType"))
                {
                    rcmd.Parameters.Add("@lngCalculationType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngCalculationType", SqlDbType.Int).Value = vdrCompany.lngCalculationType;
                }
                // blnSERelief is sent as a bit. A null value becomes false.
                if (vdrCompany.IsNull("blnSERelief"))
                {
                    rcmd.Parameters.Add("@blnSERelief", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSERelief", SqlDbType.Bit).Value = vdrCompany.blnSERelief;
                }
                // blnForenamesOnPayslip and blnDisplayForenames are separate flags and are sent
                // independently, so both can be true or both false.
                if (vdrCompany.IsNull("blnForenamesOnPayslip"))
                {
                    rcmd.Parameters.Add("@blnForenamesOnPayslip", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnForenamesOnPayslip", SqlDbType.Bit).Value = vdrCompany.blnForenamesOnPayslip;
                }
                // blnDisplayForenames follows the same null-to-false rule.
                if (vdrCompany.IsNull("blnDisplayForenames"))
                {
                    rcmd.Parameters.Add("@blnDisplayForenames", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDisplayForenames", SqlDbType.Bit).Value = vdrCompany.blnDisplayForenames;
                }
                // blnShowPayMethod is copied from the row. Null becomes false.
                if (vdrCompany.IsNull("blnShowPayMethod"))
                {
                    rcmd.Parameters.Add("@blnShowPayMethod", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowPayMethod", SqlDbType.Bit).Value = vdrCompany.blnShowPayMethod;
                }
                // blnPrintZeroNetPay is sent as its bool, with null meaning false to the
                // procedure.
                if (vdrCompany.IsNull("blnPrintZeroNetPay"))
                {
                    rcmd.Parameters.Add("@blnPrintZeroNetPay", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPrintZeroNetPay", SqlDbType.Bit).Value = vdrCompany.blnPrintZeroNetPay;
                }
                // strEOYPermit is text. A null value arrives as "".
                if (vdrCompany.IsNull("strEOYPermit"))
                {
                    rcmd.Parameters.Add("@strEOYPermit", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYPermit", SqlDbType.NVarChar).Value = vdrCompany.strEOYPermit;
                }
                // This is the first Float parameter. SqlDbType.Float is an 8-byte floating point
                // value matching a .NET double. The integer 0 used for null is converted to float
                // when the command runs.
                if (vdrCompany.IsNull("dblRounding"))
                {
                    rcmd.Parameters.Add("@dblRounding", SqlDbType.Float).Value = 0;
                }
                else
                {
                    // dblRounding goes through as a double. For example, 0.01 in the row is sent
                    // as the nearest double to 0.01, not as an exact decimal.
                    rcmd.Parameters.Add("@dblRounding", SqlDbType.Float).Value = vdrCompany.dblRounding;
                }
                // lngStaffNoLength is an int. A null value becomes 0, and nothing here enforces a
                // minimum length.
                if (vdrCompany.IsNull("lngStaffNoLength"))
                {
                    rcmd.Parameters.Add("@lngStaffNoLength", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngStaffNoLength", SqlDbType.Int).Value = vdrCompany.lngStaffNoLength;
                }
                // blnPayPeriodsAccepted is sent as a bit, with null as false.
                if (vdrCompany.IsNull("blnPayPeriodsAccepted"))
                {
                    rcmd.Parameters.Add("@blnPayPeriodsAccepted", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPayPeriodsAccepted", SqlDbType.Bit).Value = vdrCompany.blnPayPeriodsAccepted;
                }
                // blnClosed null is sent as false, so to the procedure a company with no value
                // here looks open.
                if (vdrCompany.IsNull("blnClosed"))
                {
                    rcmd.Parameters.Add("@blnClosed", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnClosed", SqlDbType.Bit).Value = vdrCompany.blnClosed;
                }
                // blnLocked is sent independently of dtmLockedDate and strLockedBy further down. A
                // row can send true here with the default date and an empty name there.
                if (vdrCompany.IsNull("blnLocked"))
                {
                    rcmd.Parameters.Add("@blnLocked", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnLocked", SqlDbType.Bit).Value = vdrCompany.blnLocked;
                }
                // blnTaxCodesUplifted follows the bit rule.
                if (vdrCompany.IsNull("blnTaxCodesUplifted"))
                {
                    rcmd.Parameters.Add("@blnTaxCodesUplifted", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnTaxCodesUplifted", SqlDbType.Bit).Value = vdrCompany.blnTaxCodesUplifted;
                }
                // blnPrintSecurityPayslipBoxes null becomes false.
                if (vdrCompany.IsNull("blnPrintSecurityPayslipBoxes"))
                {
                    rcmd.Parameters.Add("@blnPrintSecurityPayslipBoxes", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPrintSecurityPayslipBoxes", SqlDbType.Bit).Value = vdrCompany.blnPrintSecurityPayslipBoxes;
                }
                // The three sort flags, by staff number, by staff name and by current tax period,
                // are sent independently. Nothing here makes them exclusive.
                if (vdrCompany.IsNull("blnSortByStaffNumber"))
                {
                    rcmd.Parameters.Add("@blnSortByStaffNumber", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSortByStaffNumber", SqlDbType.Bit).Value = vdrCompany.blnSortByStaffNumber;
                }
                // If both blnSortByStaffNumber and blnSortByStaffName are true in the row, both
                // are sent as 1.
                if (vdrCompany.IsNull("blnSortByStaffName"))
                {
                    rcmd.Parameters.Add("@blnSortByStaffName", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSortByStaffName", SqlDbType.Bit).Value = vdrCompany.blnSortByStaffName;
                }
                // blnSortByCurrentTaxPeriod uses the same null-to-false rule.
                if (vdrCompany.IsNull("blnSortByCurrentTaxPeriod"))
                {
                    rcmd.Parameters.Add("@blnSortByCurrentTaxPeriod", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSortByCurrentTaxPeriod", SqlDbType.Bit).Value = vdrCompany.blnSortByCurrentTaxPeriod;
                }
                // blnIncludeLeavers is sent as held. Null means false.
                if (vdrCompany.IsNull("blnIncludeLeavers"))
                {
                    rcmd.Parameters.Add("@blnIncludeLeavers", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnIncludeLeavers", SqlDbType.Bit).Value = vdrCompany.blnIncludeLeavers;
                }
                // blnAlwaysExpandDisplayTree is a bit like the others.
                if (vdrCompany.IsNull("blnAlwaysExpandDisplayTree"))
                {
                    rcmd.Parameters.Add("@blnAlwaysExpandDisplayTree", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAlwaysExpandDisplayTree", SqlDbType.Bit).Value = vdrCompany.blnAlwaysExpandDisplayTree;
                }
                // lngMigrationToNextTaxYear is an int rather than a flag, so values other than 0
                // and 1 pass straight through.
                if (vdrCompany.IsNull("lngMigrationToNextTaxYear"))
                {
                    rcmd.Parameters.Add("@lngMigrationToNextTaxYear", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMigrationToNextTaxYear", SqlDbType.Int).Value = vdrCompany.lngMigrationToNextTaxYear;
                }
                // blnSinglePayslipPerPage null becomes false.
                if (vdrCompany.IsNull("blnSinglePayslipPerPage"))
                {
                    rcmd.Parameters.Add("@blnSinglePayslipPerPage", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSinglePayslipPerPage", SqlDbType.Bit).Value = vdrCompany.blnSinglePayslipPerPage;
                }
                // blnShowBACSHeader is sent as a bit.
                if (vdrCompany.IsNull("blnShowBACSHeader"))
                {
                    rcmd.Parameters.Add("@blnShowBACSHeader", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowBACSHeader", SqlDbType.Bit).Value = vdrCompany.blnShowBACSHeader;
                }
                // lngSchemeType is sent independently of lngECONSchemeType further down. The two
                // are not compared.
                if (vdrCompany.IsNull("lngSchemeType"))
                {
                    rcmd.Parameters.Add("@lngSchemeType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngSchemeType", SqlDbType.Int).Value = vdrCompany.lngSchemeType;
                }
                // strECON and strECONSuffix are two separate text parameters. The suffix is not
                // appended to strECON here.
                if (vdrCompany.IsNull("strECON"))
                {
                    rcmd.Parameters.Add("@strECON", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strECON", SqlDbType.NVarChar).Value = vdrCompany.strECON;
                }
                // A null suffix arrives as "", even when strECON itself holds text.
                if (vdrCompany.IsNull("strECONSuffix"))
                {
                    rcmd.Parameters.Add("@strECONSuffix", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strECONSuffix", SqlDbType.NVarChar).Value = vdrCompany.strECONSuffix;
                }
                // lngECONSchemeType is an int. Null becomes 0.
                if (vdrCompany.IsNull("lngECONSchemeType"))
                {
                    rcmd.Parameters.Add("@lngECONSchemeType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngECONSchemeType", SqlDbType.Int).Value = vdrCompany.lngECONSchemeType;
                }
                // A null lock date becomes clsDefaultColumnValues.dtm_DEFAULT_VALUE. SQL datetime
                // accepts only 1753-01-01 to 9999-12-31, so both that default and any row date
                // must fall in this range or the call fails when executed.
                if (vdrCompany.IsNull("dtmLockedDate"))
                {
                    rcmd.Parameters.Add("@dtmLockedDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    // A DateTime from the row keeps its time part. SQL datetime stores it rounded
                    // to about a three-hundredth of a second.
                    rcmd.Parameters.Add("@dtmLockedDate", SqlDbType.DateTime).Value = vdrCompany.dtmLockedDate;
                }
                // strLockedBy is text and goes with nothing else; a null value becomes "" whatever
                // blnLocked holds.
                if (vdrCompany.IsNull("strLockedBy"))
                {
                    rcmd.Parameters.Add("@strLockedBy", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strLockedBy", SqlDbType.NVarChar).Value = vdrCompany.strLockedBy;
                }
                // dtmCreationDate is added on every save, so whatever date the row holds, or the
                // default date when null, is passed again on each Update as well as on Insert.
                if (vdrCompany.IsNull("dtmCreationDate"))
                {
                    rcmd.Parameters.Add("@dtmCreationDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmCreationDate", SqlDbType.DateTime).Value = vdrCompany.dtmCreationDate;
                }
                // This method does not stamp the current time. The procedure gets whatever
                // dtmModificationDate the caller left in the row, or the default date if none.
                if (vdrCompany.IsNull("dtmModificationDate"))
                {
                    rcmd.Parameters.Add("@dtmModificationDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmModificationDate", SqlDbType.DateTime).Value = vdrCompany.dtmModificationDate;
                }
                // strBACSDefaultPath is sent as plain text. Nothing here checks what the string
                // contains.
                if (vdrCompany.IsNull("strBACSDefaultPath"))
                {
                    rcmd.Parameters.Add("@strBACSDefaultPath", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strBACSDefaultPath", SqlDbType.NVarChar).Value = vdrCompany.strBACSDefaultPath;
                }
                // blnShowHolidayPay null is sent as false.
                if (vdrCompany.IsNull("blnShowHolidayPay"))
                {
                    rcmd.Parameters.Add("@blnShowHolidayPay", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowHolidayPay", SqlDbType.Bit).Value = vdrCompany.blnShowHolidayPay;
                }
                // blnShowEmployersPension follows the bit rule.
                if (vdrCompany.IsNull("blnShowEmployersPension"))
                {
                    rcmd.Parameters.Add("@blnShowEmployersPension", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowEmployersPension", SqlDbType.Bit).Value = vdrCompany.blnShowEmployersPension;
                }
                // blnPrintSalutation and blnSuppressTitles are separate flags and may both be true
                // in the row.
                if (vdrCompany.IsNull("blnPrintSalutation"))
                {
                    rcmd.Parameters.Add("@blnPrintSalutation", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPrintSalutation", SqlDbType.Bit).Value = vdrCompany.blnPrintSalutation;
                }
                // blnSuppressTitles null becomes false. It is separate from
                // blnSuppressTitleShading further down.
                if (vdrCompany.IsNull("blnSuppressTitles"))
                {
                    rcmd.Parameters.Add("@blnSuppressTitles", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSuppressTitles", SqlDbType.Bit).Value = vdrCompany.blnSuppressTitles;
                }
                // blnShowAddressOnPayrollLabels is sent as held.
                if (vdrCompany.IsNull("blnShowAddressOnPayrollLabels"))
                {
                    rcmd.Parameters.Add("@blnShowAddressOnPayrollLabels", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowAddressOnPayrollLabels", SqlDbType.Bit).Value = vdrCompany.blnShowAddressOnPayrollLabels;
                }
                // blnPayifNoHours null becomes false.
                if (vdrCompany.IsNull("blnPayifNoHours"))
                {
                    rcmd.Parameters.Add("@blnPayifNoHours", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPayifNoHours", SqlDbType.Bit).Value = vdrCompany.blnPayifNoHours;
                }
                // dblHolidayGPPer is a double. A null value becomes 0.0, the same as a rate stored
                // as zero.
                if (vdrCompany.IsNull("dblHolidayGPPer"))
                {
                    rcmd.Parameters.Add("@dblHolidayGPPer", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblHolidayGPPer", SqlDbType.Float).Value = vdrCompany.dblHolidayGPPer;
                }
                // With dblGrossPayLimit null, the procedure receives 0.0 and cannot tell it from a
                // value set to zero.
                if (vdrCompany.IsNull("dblGrossPayLimit"))
                {
                    rcmd.Parameters.Add("@dblGrossPayLimit", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblGrossPayLimit", SqlDbType.Float).Value = vdrCompany.dblGrossPayLimit;
                }
                // lngTreeViewDisplayOrder is an int. Several companies can send the same order
                // value, because nothing here checks uniqueness.
                if (vdrCompany.IsNull("lngTreeViewDisplayOrder"))
                {
                    rcmd.Parameters.Add("@lngTreeViewDisplayOrder", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTreeViewDisplayOrder", SqlDbType.Int).Value = vdrCompany.lngTreeViewDisplayOrder;
                }
                // blnShowHolidayCredits is sent as a bit.
                if (vdrCompany.IsNull("blnShowHolidayCredits"))
                {
                    rcmd.Parameters.Add("@blnShowHolidayCredits", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowHolidayCredits", SqlDbType.Bit).Value = vdrCompany.blnShowHolidayCredits;
                }
                // strRemittersNarrative and strBeneficiaryNarrative are independent strings.
                // Either may be null alone and becomes "".
                if (vdrCompany.IsNull("strRemittersNarrative"))
                {
                    rcmd.Parameters.Add("@strRemittersNarrative", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strRemittersNarrative", SqlDbType.NVarChar).Value = vdrCompany.strRemittersNarrative;
                }
                // strBeneficiaryNarrative is passed as typed, with no length cut applied here.
                if (vdrCompany.IsNull("strBeneficiaryNarrative"))
                {
                    rcmd.Parameters.Add("@strBeneficiaryNarrative", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strBeneficiaryNarrative", SqlDbType.NVarChar).Value = vdrCompany.strBeneficiaryNarrative;
                }
                // blnPageThrowSections null becomes false.
                if (vdrCompany.IsNull("blnPageThrowSections"))
                {
                    rcmd.Parameters.Add("@blnPageThrowSections", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPageThrowSections", SqlDbType.Bit).Value = vdrCompany.blnPageThrowSections;
                }
                // blnSupressSupercededP11 is sent under the parameter name exactly as spelled, so
                // that spelling must match the procedure's declaration.
                if (vdrCompany.IsNull("blnSupressSupercededP11"))
                {
                    rcmd.Parameters.Add("@blnSupressSupercededP11", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSupressSupercededP11", SqlDbType.Bit).Value = vdrCompany.blnSupressSupercededP11;
                }
                // blnParallelRun is a bit. Null is false.
                if (vdrCompany.IsNull("blnParallelRun"))
                {
                    rcmd.Parameters.Add("@blnParallelRun", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnParallelRun", SqlDbType.Bit).Value = vdrCompany.blnParallelRun;
                }
                // blnBacsReportIncOpenedEmp follows the same rule.
                if (vdrCompany.IsNull("blnBacsReportIncOpenedEmp"))
                {
                    rcmd.Parameters.Add("@blnBacsReportIncOpenedEmp", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBacsReportIncOpenedEmp", SqlDbType.Bit).Value = vdrCompany.blnBacsReportIncOpenedEmp;
                }
                // dtmGoLiveDate uses the same default-date substitute as the other date columns
                // when null.
                if (vdrCompany.IsNull("dtmGoLiveDate"))
                {
                    rcmd.Parameters.Add("@dtmGoLiveDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmGoLiveDate", SqlDbType.DateTime).Value = vdrCompany.dtmGoLiveDate;
                }
                // lngFKTaxDistrict null is sent as 0.
                if (vdrCompany.IsNull("lngFKTaxDistrict"))
                {
                    rcmd.Parameters.Add("@lngFKTaxDistrict", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKTaxDistrict", SqlDbType.Int).Value = vdrCompany.lngFKTaxDistrict;
                }
                // strCompanyGLCode is separate from strGLCode near the start. The two are sent
                // independently and not compared.
                if (vdrCompany.IsNull("strCompanyGLCode"))
                {
                    rcmd.Parameters.Add("@strCompanyGLCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCompanyGLCode", SqlDbType.NVarChar).Value = vdrCompany.strCompanyGLCode;
                }
                // blnDisableHolCreditWarning null becomes false.
                if (vdrCompany.IsNull("blnDisableHolCreditWarning"))
                {
                    rcmd.Parameters.Add("@blnDisableHolCreditWarning", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDisableHolCreditWarning", SqlDbType.Bit).Value = vdrCompany.blnDisableHolCreditWarning;
                }
                // blnCalcAuditNINetRebate is sent as a bit.
                if (vdrCompany.IsNull("blnCalcAuditNINetRebate"))
                {
                    rcmd.Parameters.Add("@blnCalcAuditNINetRebate", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCalcAuditNINetRebate", SqlDbType.Bit).Value = vdrCompany.blnCalcAuditNINetRebate;
                }
                // blnSuppressTitleShading is independent of blnSuppressTitles.
                if (vdrCompany.IsNull("blnSuppressTitleShading"))
                {
                    rcmd.Parameters.Add("@blnSuppressTitleShading", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSuppressTitleShading", SqlDbType.Bit).Value = vdrCompany.blnSuppressTitleShading;
                }
                // blnHolCreditsIncStatPayments null becomes false.
                if (vdrCompany.IsNull("blnHolCreditsIncStatPayments"))
                {
                    rcmd.Parameters.Add("@blnHolCreditsIncStatPayments", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHolCreditsIncStatPayments", SqlDbType.Bit).Value = vdrCompany.blnHolCreditsIncStatPayments;
                }
                // strSenderId is text. A null value arrives as "".
                if (vdrCompany.IsNull("strSenderId"))
                {
                    rcmd.Parameters.Add("@strSenderId", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSenderId", SqlDbType.NVarChar).Value = vdrCompany.strSenderId;
                }
                if (vdrCompany.IsNull("strAuthenicationValue"))
                {
                    rcmd.Parameters.Add("@strAuthenicationValue", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAuthenicationValue", SqlDbType.NVarChar).Value = vdrCompany.strAuthenicationValue;
                }
                // strP14UniqueID is sent as stored, so this code does not generate or check it for
                // uniqueness.
                if (vdrCompany.IsNull("strP14UniqueID"))
                {
                    rcmd.Parameters.Add("@strP14UniqueID", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strP14UniqueID", SqlDbType.NVarChar).Value = vdrCompany.strP14UniqueID;
                }
                // lngDefaultPayslipType is a coded int. Null becomes 0.
                if (vdrCompany.IsNull("lngDefaultPayslipType"))
                {
                    rcmd.Parameters.Add("@lngDefaultPayslipType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngDefaultPayslipType", SqlDbType.Int).Value = vdrCompany.lngDefaultPayslipType;
                }
                // blnEOYAccepted null is sent as false.
                if (vdrCompany.IsNull("blnEOYAccepted"))
                {
                    rcmd.Parameters.Add("@blnEOYAccepted", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEOYAccepted", SqlDbType.Bit).Value = vdrCompany.blnEOYAccepted;
                }
                // strClientNumber is kept as text, so leading zeros survive.
                if (vdrCompany.IsNull("strClientNumber"))
                {
                    rcmd.Parameters.Add("@strClientNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strClientNumber", SqlDbType.NVarChar).Value = vdrCompany.strClientNumber;
                }
                // lngCompanyIndex is an int. Nothing here checks that it is unique across
                // companies.
                if (vdrCompany.IsNull("lngCompanyIndex"))
                {
                    rcmd.Parameters.Add("@lngCompanyIndex", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngCompanyIndex", SqlDbType.Int).Value = vdrCompany.lngCompanyIndex;
                }
                // lngAverageHoursPeriod null becomes 0.
                if (vdrCompany.IsNull("lngAverageHoursPeriod"))
                {
                    rcmd.Parameters.Add("@lngAverageHoursPeriod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngAverageHoursPeriod", SqlDbType.Int).Value = vdrCompany.lngAverageHoursPeriod;
                }
                // A null lngFontSize is sent as 0, not as a usable size, because this method
                // substitutes no other default.
                if (vdrCompany.IsNull("lngFontSize"))
                {
                    rcmd.Parameters.Add("@lngFontSize", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFontSize", SqlDbType.Int).Value = vdrCompany.lngFontSize;
                }
                // blnShowEeCostIRRem is a bit.
                if (vdrCompany.IsNull("blnShowEeCostIRRem"))
                {
                    rcmd.Parameters.Add("@blnShowEeCostIRRem", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowEeCostIRRem", SqlDbType.Bit).Value = vdrCompany.blnShowEeCostIRRem;
                }
                // blnEmployeePayAdvice null becomes false.
                if (vdrCompany.IsNull("blnEmployeePayAdvice"))
                {
                    rcmd.Parameters.Add("@blnEmployeePayAdvice", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmployeePayAdvice", SqlDbType.Bit).Value = vdrCompany.blnEmployeePayAdvice;
                }
                // lngFKSection null is sent as 0.
                if (vdrCompany.IsNull("lngFKSection"))
                {
                    rcmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vdrCompany.lngFKSection;
                }
                // strEmailAddress is passed as typed. No format check happens here.
                if (vdrCompany.IsNull("strEmailAddress"))
                {
                    rcmd.Parameters.Add("@strEmailAddress", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailAddress", SqlDbType.NVarChar).Value = vdrCompany.strEmailAddress;
                }
                // strAccountOfficeRef and strAccountOffice are two separate strings, each sent as
                // "" when null.
                if (vdrCompany.IsNull("strAccountOfficeRef"))
                {
                    rcmd.Parameters.Add("@strAccountOfficeRef", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAccountOfficeRef", SqlDbType.NVarChar).Value = vdrCompany.strAccountOfficeRef;
                }
                // strAccountOffice follows the same text rule.
                if (vdrCompany.IsNull("strAccountOffice"))
                {
                    rcmd.Parameters.Add("@strAccountOffice", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAccountOffice", SqlDbType.NVarChar).Value = vdrCompany.strAccountOffice;
                }
                if (vdrCompany.IsNull("strEmailPassword"))
                {
                    rcmd.Parameters.Add("@strEmailPassword", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailPassword", SqlDbType.NVarChar).Value = vdrCompany.strEmailPassword;
                }
                // dtmCessationDate null becomes the default date, so the procedure sees the same
                // value for "no date" as for a row that stores that default.
                if (vdrCompany.IsNull("dtmCessationDate"))
                {
                    rcmd.Parameters.Add("@dtmCessationDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmCessationDate", SqlDbType.DateTime).Value = vdrCompany.dtmCessationDate;
                }
                // blnFBI2Registered is sent as a bit.
                if (vdrCompany.IsNull("blnFBI2Registered"))
                {
                    rcmd.Parameters.Add("@blnFBI2Registered", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnFBI2Registered", SqlDbType.Bit).Value = vdrCompany.blnFBI2Registered;
                }
                // blnCHAPSAdviceIndicator null becomes false.
                if (vdrCompany.IsNull("blnCHAPSAdviceIndicator"))
                {
                    rcmd.Parameters.Add("@blnCHAPSAdviceIndicator", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCHAPSAdviceIndicator", SqlDbType.Bit).Value = vdrCompany.blnCHAPSAdviceIndicator;
                }
                // strCHAPSPaymentNarrative is text and is independent of the flag before it.
                if (vdrCompany.IsNull("strCHAPSPaymentNarrative"))
                {
                    rcmd.Parameters.Add("@strCHAPSPaymentNarrative", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCHAPSPaymentNarrative", SqlDbType.NVarChar).Value = vdrCompany.strCHAPSPaymentNarrative;
                }
                // The EOY correlation, status and error strings come as overall, P35 part and P14
                // part values. Each is independent, and a null one becomes "".
                if (vdrCompany.IsNull("strEOYCorreleationID"))
                {
                    rcmd.Parameters.Add("@strEOYCorreleationID", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYCorreleationID", SqlDbType.NVarChar).Value = vdrCompany.strEOYCorreleationID;
                }
                // strEOYStatus is sent as stored. No status value is checked here.
                if (vdrCompany.IsNull("strEOYStatus"))
                {
                    rcmd.Parameters.Add("@strEOYStatus", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYStatus", SqlDbType.NVarChar).Value = vdrCompany.strEOYStatus;
                }
                // strEOYP35PartCorreleationID is sent under the name as spelled, and the procedure
                // must declare that same spelling.
                if (vdrCompany.IsNull("strEOYP35PartCorreleationID"))
                {
                    rcmd.Parameters.Add("@strEOYP35PartCorreleationID", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYP35PartCorreleationID", SqlDbType.NVarChar).Value = vdrCompany.strEOYP35PartCorreleationID;
                }
                // strEOYP35PartStatus follows the text rule.
                if (vdrCompany.IsNull("strEOYP35PartStatus"))
                {
                    rcmd.Parameters.Add("@strEOYP35PartStatus", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYP35PartStatus", SqlDbType.NVarChar).Value = vdrCompany.strEOYP35PartStatus;
                }
                // strEOYP14PartCorreleationID mirrors the P35 column above.
                if (vdrCompany.IsNull("strEOYP14PartCorreleationID"))
                {
                    rcmd.Parameters.Add("@strEOYP14PartCorreleationID", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYP14PartCorreleationID", SqlDbType.NVarChar).Value = vdrCompany.strEOYP14PartCorreleationID;
                }
                // strEOYP14PartStatus null becomes "".
                if (vdrCompany.IsNull("strEOYP14PartStatus"))
                {
                    rcmd.Parameters.Add("@strEOYP14PartStatus", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYP14PartStatus", SqlDbType.NVarChar).Value = vdrCompany.strEOYP14PartStatus;
                }
                // strEOYError may hold long text. With no Size set, the parameter length follows
                // the string.
                if (vdrCompany.IsNull("strEOYError"))
                {
                    rcmd.Parameters.Add("@strEOYError", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYError", SqlDbType.NVarChar).Value = vdrCompany.strEOYError;
                }
                // strEOYP35PartError follows the same rule as strEOYError.
                if (vdrCompany.IsNull("strEOYP35PartError"))
                {
                    rcmd.Parameters.Add("@strEOYP35PartError", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYP35PartError", SqlDbType.NVarChar).Value = vdrCompany.strEOYP35PartError;
                }
                // strEOYP14PartError is the last of the EOY text group.
                if (vdrCompany.IsNull("strEOYP14PartError"))
                {
                    rcmd.Parameters.Add("@strEOYP14PartError", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYP14PartError", SqlDbType.NVarChar).Value = vdrCompany.strEOYP14PartError;
                }
                // blnYTDIRRem null becomes false.
                if (vdrCompany.IsNull("blnYTDIRRem"))
                {
                    rcmd.Parameters.Add("@blnYTDIRRem", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnYTDIRRem", SqlDbType.Bit).Value = vdrCompany.blnYTDIRRem;
                }
                // The five user-defined labels are independent. A row with label 1 null and label
                // 2 set sends "" then the text.
                if (vdrCompany.IsNull("strUserDefinedLabel1"))
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel1", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel1", SqlDbType.NVarChar).Value = vdrCompany.strUserDefinedLabel1;
                }
                // strUserDefinedLabel2 follows the text rule.
                if (vdrCompany.IsNull("strUserDefinedLabel2"))
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel2", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel2", SqlDbType.NVarChar).Value = vdrCompany.strUserDefinedLabel2;
                }
                // strUserDefinedLabel3 is sent as stored.
                if (vdrCompany.IsNull("strUserDefinedLabel3"))
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel3", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel3", SqlDbType.NVarChar).Value = vdrCompany.strUserDefinedLabel3;
                }
                // strUserDefinedLabel4 follows the same pattern.
                if (vdrCompany.IsNull("strUserDefinedLabel4"))
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel4", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel4", SqlDbType.NVarChar).Value = vdrCompany.strUserDefinedLabel4;
                }
                // strUserDefinedLabel5 is the last label.
                if (vdrCompany.IsNull("strUserDefinedLabel5"))
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel5", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel5", SqlDbType.NVarChar).Value = vdrCompany.strUserDefinedLabel5;
                }
                // lngFKCompanyExtension null becomes 0.
                if (vdrCompany.IsNull("lngFKCompanyExtension"))
                {
                    rcmd.Parameters.Add("@lngFKCompanyExtension", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompanyExtension", SqlDbType.Int).Value = vdrCompany.lngFKCompanyExtension;
                }
                // blnWindowedOHPZ1 is a bit.
                if (vdrCompany.IsNull("blnWindowedOHPZ1"))
                {
                    rcmd.Parameters.Add("@blnWindowedOHPZ1", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnWindowedOHPZ1", SqlDbType.Bit).Value = vdrCompany.blnWindowedOHPZ1;
                }
                // strLogoLocation is text and is sent independently of imgLogo. A row can hold a
                // location with no image, or an image with no location.
                if (vdrCompany.IsNull("strLogoLocation"))
                {
                    rcmd.Parameters.Add("@strLogoLocation", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strLogoLocation", SqlDbType.NVarChar).Value = vdrCompany.strLogoLocation;
                }
                // imgLogo is the only binary column. A null image is sent as a zero-length byte
                // array, which the procedure receives as an empty varbinary value, not NULL, so an
                // absent logo and an empty one match.
                if (vdrCompany.IsNull("imgLogo"))
                {
                    rcmd.Parameters.Add("@imgLogo", SqlDbType.VarBinary).Value = new byte[0];
                }
                else
                {
                    // No Size is set, so the VarBinary parameter takes its length from the array,
                    // and a large image is sent whole in this one call.
                    rcmd.Parameters.Add("@imgLogo", SqlDbType.VarBinary).Value = vdrCompany.imgLogo;
                }
                // strCoRegNo and strVATNo are text. A null value becomes "".
                if (vdrCompany.IsNull("strCoRegNo"))
                {
                    rcmd.Parameters.Add("@strCoRegNo", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCoRegNo", SqlDbType.NVarChar).Value = vdrCompany.strCoRegNo;
                }
                // strVATNo is passed as typed, spaces included.
                if (vdrCompany.IsNull("strVATNo"))
                {
                    rcmd.Parameters.Add("@strVATNo", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strVATNo", SqlDbType.NVarChar).Value = vdrCompany.strVATNo;
                }
                // strAccountNo is kept as text, so leading zeros survive.
                if (vdrCompany.IsNull("strAccountNo"))
                {
                    rcmd.Parameters.Add("@strAccountNo", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAccountNo", SqlDbType.NVarChar).Value = vdrCompany.strAccountNo;
                }
                // blnPrePrintedStationary null becomes false.
                if (vdrCompany.IsNull("blnPrePrintedStationary"))
                {
                    rcmd.Parameters.Add("@blnPrePrintedStationary", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPrePrintedStationary", SqlDbType.Bit).Value = vdrCompany.blnPrePrintedStationary;
                }
                // blnNonDisclosure is a bit.
                if (vdrCompany.IsNull("blnNonDisclosure"))
                {
                    rcmd.Parameters.Add("@blnNonDisclosure", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnNonDisclosure", SqlDbType.Bit).Value = vdrCompany.blnNonDisclosure;
                }
                // lngNextInvoiceNo is copied as the row holds it. This method does not advance it,
                // so two saves of the same row send the same number.
                if (vdrCompany.IsNull("lngNextInvoiceNo"))
                {
                    rcmd.Parameters.Add("@lngNextInvoiceNo", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngNextInvoiceNo", SqlDbType.Int).Value = vdrCompany.lngNextInvoiceNo;
                }
                // strPaymentTerms is plain text.
                if (vdrCompany.IsNull("strPaymentTerms"))
                {
                    rcmd.Parameters.Add("@strPaymentTerms", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPaymentTerms", SqlDbType.NVarChar).Value = vdrCompany.strPaymentTerms;
                }
                // strInvoiceSchedule null becomes "".
                if (vdrCompany.IsNull("strInvoiceSchedule"))
                {
                    rcmd.Parameters.Add("@strInvoiceSchedule", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvoiceSchedule", SqlDbType.NVarChar).Value = vdrCompany.strInvoiceSchedule;
                }
                // strInvoiceTemplate is sent as stored.
                if (vdrCompany.IsNull("strInvoiceTemplate"))
                {
                    rcmd.Parameters.Add("@strInvoiceTemplate", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvoiceTemplate", SqlDbType.NVarChar).Value = vdrCompany.strInvoiceTemplate;
                }
                // lngInvoiceLines null becomes 0.
                if (vdrCompany.IsNull("lngInvoiceLines"))
                {
                    rcmd.Parameters.Add("@lngInvoiceLines", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngInvoiceLines", SqlDbType.Int).Value = vdrCompany.lngInvoiceLines;
                }
                // The strInvCell columns run from here to strInvCellCustomerAddress. All are text,
                // all become "" when null, and all are written back on every save whether or not
                // they changed.
                if (vdrCompany.IsNull("strInvCellEmployeeNo"))
                {
                    rcmd.Parameters.Add("@strInvCellEmployeeNo", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellEmployeeNo", SqlDbType.NVarChar).Value = vdrCompany.strInvCellEmployeeNo;
                }
                // strInvCellEmployeeName follows the same text rule.
                if (vdrCompany.IsNull("strInvCellEmployeeName"))
                {
                    rcmd.Parameters.Add("@strInvCellEmployeeName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellEmployeeName", SqlDbType.NVarChar).Value = vdrCompany.strInvCellEmployeeName;
                }
                // strInvCellPosition is sent as typed. Nothing here checks its format.
                if (vdrCompany.IsNull("strInvCellPosition"))
                {
                    rcmd.Parameters.Add("@strInvCellPosition", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellPosition", SqlDbType.NVarChar).Value = vdrCompany.strInvCellPosition;
                }
                // strInvCellDescription null becomes "".
                if (vdrCompany.IsNull("strInvCellDescription"))
                {
                    rcmd.Parameters.Add("@strInvCellDescription", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellDescription", SqlDbType.NVarChar).Value = vdrCompany.strInvCellDescription;
                }
                // strInvCellRate is text, not a number, so the row's string passes through
                // unchanged.
                if (vdrCompany.IsNull("strInvCellRate"))
                {
                    rcmd.Parameters.Add("@strInvCellRate", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellRate", SqlDbType.NVarChar).Value = vdrCompany.strInvCellRate;
                }
                // strInvCellHours follows the same text rule.
                if (vdrCompany.IsNull("strInvCellHours"))
                {
                    rcmd.Parameters.Add("@strInvCellHours", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellHours", SqlDbType.NVarChar).Value = vdrCompany.strInvCellHours;
                }
                // strInvCellValue is sent as stored.
                if (vdrCompany.IsNull("strInvCellValue"))
                {
                    rcmd.Parameters.Add("@strInvCellValue", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellValue", SqlDbType.NVarChar).Value = vdrCompany.strInvCellValue;
                }
                // strInvCellReference null becomes "".
                if (vdrCompany.IsNull("strInvCellReference"))
                {
                    rcmd.Parameters.Add("@strInvCellReference", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellReference", SqlDbType.NVarChar).Value = vdrCompany.strInvCellReference;
                }
                // strInvCellCoRegNo is independent of strCoRegNo above.
                if (vdrCompany.IsNull("strInvCellCoRegNo"))
                {
                    rcmd.Parameters.Add("@strInvCellCoRegNo", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellCoRegNo", SqlDbType.NVarChar).Value = vdrCompany.strInvCellCoRegNo;
                }
                // strInvCellVATNo is independent of strVATNo above.
                if (vdrCompany.IsNull("strInvCellVATNo"))
                {
                    rcmd.Parameters.Add("@strInvCellVATNo", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellVATNo", SqlDbType.NVarChar).Value = vdrCompany.strInvCellVATNo;
                }
                // strInvCellInvoiceNo is text and has no link here to lngNextInvoiceNo.
                if (vdrCompany.IsNull("strInvCellInvoiceNo"))
                {
                    rcmd.Parameters.Add("@strInvCellInvoiceNo", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellInvoiceNo", SqlDbType.NVarChar).Value = vdrCompany.strInvCellInvoiceNo;
                }
                // strInvCellInvoiceDate is a string, not a DateTime, so it goes as NVarChar and
                // the date range rule does not apply to it.
                if (vdrCompany.IsNull("strInvCellInvoiceDate"))
                {
                    rcmd.Parameters.Add("@strInvCellInvoiceDate", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellInvoiceDate", SqlDbType.NVarChar).Value = vdrCompany.strInvCellInvoiceDate;
                }
                // strInvCellPONumber follows the text rule.
                if (vdrCompany.IsNull("strInvCellPONumber"))
                {
                    rcmd.Parameters.Add("@strInvCellPONumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellPONumber", SqlDbType.NVarChar).Value = vdrCompany.strInvCellPONumber;
                }
                // strInvCellAccountNo is independent of strAccountNo.
                if (vdrCompany.IsNull("strInvCellAccountNo"))
                {
                    rcmd.Parameters.Add("@strInvCellAccountNo", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellAccountNo", SqlDbType.NVarChar).Value = vdrCompany.strInvCellAccountNo;
                }
                // strInvCellPaymentTerms is independent of strPaymentTerms.
                if (vdrCompany.IsNull("strInvCellPaymentTerms"))
                {
                    rcmd.Parameters.Add("@strInvCellPaymentTerms", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellPaymentTerms", SqlDbType.NVarChar).Value = vdrCompany.strInvCellPaymentTerms;
                }
                // strInvCellLogo is text, separate from the binary imgLogo.
                if (vdrCompany.IsNull("strInvCellLogo"))
                {
                    rcmd.Parameters.Add("@strInvCellLogo", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellLogo", SqlDbType.NVarChar).Value = vdrCompany.strInvCellLogo;
                }
                // strInvCellTotalNet null becomes "".
                if (vdrCompany.IsNull("strInvCellTotalNet"))
                {
                    rcmd.Parameters.Add("@strInvCellTotalNet", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellTotalNet", SqlDbType.NVarChar).Value = vdrCompany.strInvCellTotalNet;
                }
                // strInvCellTotalVAT follows the same pattern.
                if (vdrCompany.IsNull("strInvCellTotalVAT"))
                {
                    rcmd.Parameters.Add("@strInvCellTotalVAT", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellTotalVAT", SqlDbType.NVarChar).Value = vdrCompany.strInvCellTotalVAT;
                }
                // strInvCellInvoiceTotal is sent as stored.
                if (vdrCompany.IsNull("strInvCellInvoiceTotal"))
                {
                    rcmd.Parameters.Add("@strInvCellInvoiceTotal", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellInvoiceTotal", SqlDbType.NVarChar).Value = vdrCompany.strInvCellInvoiceTotal;
                }
                // lngInvoiceDetailStartRow is an int placed among the strInvCell strings. A null
                // value becomes 0.
                if (vdrCompany.IsNull("lngInvoiceDetailStartRow"))
                {
                    rcmd.Parameters.Add("@lngInvoiceDetailStartRow", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngInvoiceDetailStartRow", SqlDbType.Int).Value = vdrCompany.lngInvoiceDetailStartRow;
                }
                // strInvCellInvoiceHeading follows the text rule.
                if (vdrCompany.IsNull("strInvCellInvoiceHeading"))
                {
                    rcmd.Parameters.Add("@strInvCellInvoiceHeading", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellInvoiceHeading", SqlDbType.NVarChar).Value = vdrCompany.strInvCellInvoiceHeading;
                }
                // strInvoiceFolder is plain text.
                if (vdrCompany.IsNull("strInvoiceFolder"))
                {
                    rcmd.Parameters.Add("@strInvoiceFolder", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvoiceFolder", SqlDbType.NVarChar).Value = vdrCompany.strInvoiceFolder;
                }
                // strInvCellCustomerAddress is the last of the invoice text group.
                if (vdrCompany.IsNull("strInvCellCustomerAddress"))
                {
                    rcmd.Parameters.Add("@strInvCellCustomerAddress", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellCustomerAddress", SqlDbType.NVarChar).Value = vdrCompany.strInvCellCustomerAddress;
                }
                // blnSuppressTreeView null becomes false.
                if (vdrCompany.IsNull("blnSuppressTreeView"))
                {
                    rcmd.Parameters.Add("@blnSuppressTreeView", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSuppressTreeView", SqlDbType.Bit).Value = vdrCompany.blnSuppressTreeView;
                }
                // strSubmissionSerialNo is text, so leading zeros survive.
                if (vdrCompany.IsNull("strSubmissionSerialNo"))
                {
                    rcmd.Parameters.Add("@strSubmissionSerialNo", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSubmissionSerialNo", SqlDbType.NVarChar).Value = vdrCompany.strSubmissionSerialNo;
                }
                // lngCompanyBacsNo is an int. Null becomes 0.
                if (vdrCompany.IsNull("lngCompanyBacsNo"))
                {
                    rcmd.Parameters.Add("@lngCompanyBacsNo", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngCompanyBacsNo", SqlDbType.Int).Value = vdrCompany.lngCompanyBacsNo;
                }
                // blnShowERNI is a bit.
                if (vdrCompany.IsNull("blnShowERNI"))
                {
                    rcmd.Parameters.Add("@blnShowERNI", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowERNI", SqlDbType.Bit).Value = vdrCompany.blnShowERNI;
                }
                // blnAllowHolAccRelease null becomes false.
                if (vdrCompany.IsNull("blnAllowHolAccRelease"))
                {
                    rcmd.Parameters.Add("@blnAllowHolAccRelease", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAllowHolAccRelease", SqlDbType.Bit).Value = vdrCompany.blnAllowHolAccRelease;
                }
                // strTemplateRef null becomes "".
                if (vdrCompany.IsNull("strTemplateRef"))
                {
                    rcmd.Parameters.Add("@strTemplateRef", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTemplateRef", SqlDbType.NVarChar).Value = vdrCompany.strTemplateRef;
                }
                // This value is an int. Null becomes 0, the same as a stored 0.
                if (vdrCompany.IsNull("lngMAMUTCompanyDatabaseID"))
                {
                    rcmd.Parameters.Add("@lngMAMUTCompanyDatabaseID", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMAMUTCompanyDatabaseID", SqlDbType.Int).Value = vdrCompany.lngMAMUTCompanyDatabaseID;
                }
                // lngBasicPayAdjustment is an int and is not a flag, so any value in the Int range
                // passes.
                if (vdrCompany.IsNull("lngBasicPayAdjustment"))
                {
                    rcmd.Parameters.Add("@lngBasicPayAdjustment", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngBasicPayAdjustment", SqlDbType.Int).Value = vdrCompany.lngBasicPayAdjustment;
                }
                // blnThreePartP45Stat null becomes false.
                if (vdrCompany.IsNull("blnThreePartP45Stat"))
                {
                    rcmd.Parameters.Add("@blnThreePartP45Stat", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnThreePartP45Stat", SqlDbType.Bit).Value = vdrCompany.blnThreePartP45Stat;
                }
                // lngBacsPaymentType null becomes 0.
                if (vdrCompany.IsNull("lngBacsPaymentType"))
                {
                    rcmd.Parameters.Add("@lngBacsPaymentType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngBacsPaymentType", SqlDbType.Int).Value = vdrCompany.lngBacsPaymentType;
                }
                // blnExcludeOnHold is a bit.
                if (vdrCompany.IsNull("blnExcludeOnHold"))
                {
                    rcmd.Parameters.Add("@blnExcludeOnHold", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnExcludeOnHold", SqlDbType.Bit).Value = vdrCompany.blnExcludeOnHold;
                }
                // blnShowErsNIEarnOnCalcAudit null becomes false.
                if (vdrCompany.IsNull("blnShowErsNIEarnOnCalcAudit"))
                {
                    rcmd.Parameters.Add("@blnShowErsNIEarnOnCalcAudit", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowErsNIEarnOnCalcAudit", SqlDbType.Bit).Value = vdrCompany.blnShowErsNIEarnOnCalcAudit;
                }
                // blnPrintBoxesOnMasterMailer is sent as held.
                if (vdrCompany.IsNull("blnPrintBoxesOnMasterMailer"))
                {
                    rcmd.Parameters.Add("@blnPrintBoxesOnMasterMailer", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPrintBoxesOnMasterMailer", SqlDbType.Bit).Value = vdrCompany.blnPrintBoxesOnMasterMailer;
                }
                // This flag is sent as a bit, with null as false.
                if (vdrCompany.IsNull("blnBankOfAmericaFormat"))
                {
                    rcmd.Parameters.Add("@blnBankOfAmericaFormat", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBankOfAmericaFormat", SqlDbType.Bit).Value = vdrCompany.blnBankOfAmericaFormat;
                }
                // strCMECReference null becomes "".
                if (vdrCompany.IsNull("strCMECReference"))
                {
                    rcmd.Parameters.Add("@strCMECReference", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCMECReference", SqlDbType.NVarChar).Value = vdrCompany.strCMECReference;
                }
                // blnDEOFormat is a bit.
                if (vdrCompany.IsNull("blnDEOFormat"))
                {
                    rcmd.Parameters.Add("@blnDEOFormat", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDEOFormat", SqlDbType.Bit).Value = vdrCompany.blnDEOFormat;
                }
                // blnEncryptemail null becomes false.
                if (vdrCompany.IsNull("blnEncryptemail"))
                {
                    rcmd.Parameters.Add("@blnEncryptemail", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEncryptemail", SqlDbType.Bit).Value = vdrCompany.blnEncryptemail;
                }
                // blnSuppressAddressOPHZ follows the bit rule.
                if (vdrCompany.IsNull("blnSuppressAddressOPHZ"))
                {
                    rcmd.Parameters.Add("@blnSuppressAddressOPHZ", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSuppressAddressOPHZ", SqlDbType.Bit).Value = vdrCompany.blnSuppressAddressOPHZ;
                }
                // This reference is text, so leading zeros are kept.
                if (vdrCompany.IsNull("strAPACSBACSNumber"))
                {
                    rcmd.Parameters.Add("@strAPACSBACSNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAPACSBACSNumber", SqlDbType.NVarChar).Value = vdrCompany.strAPACSBACSNumber;
                }
                // strAutoReportsFolder is plain text.
                if (vdrCompany.IsNull("strAutoReportsFolder"))
                {
                    rcmd.Parameters.Add("@strAutoReportsFolder", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAutoReportsFolder", SqlDbType.NVarChar).Value = vdrCompany.strAutoReportsFolder;
                }
                // blnEmailPayslipToEmp null becomes false.
                if (vdrCompany.IsNull("blnEmailPayslipToEmp"))
                {
                    rcmd.Parameters.Add("@blnEmailPayslipToEmp", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmailPayslipToEmp", SqlDbType.Bit).Value = vdrCompany.blnEmailPayslipToEmp;
                }
                // strPayFreqMigrated is text even though it sits among numeric columns. A null
                // value becomes "".
                if (vdrCompany.IsNull("strPayFreqMigrated"))
                {
                    rcmd.Parameters.Add("@strPayFreqMigrated", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPayFreqMigrated", SqlDbType.NVarChar).Value = vdrCompany.strPayFreqMigrated;
                }
                // blnSalaried is a bit.
                if (vdrCompany.IsNull("blnSalaried"))
                {
                    rcmd.Parameters.Add("@blnSalaried", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSalaried", SqlDbType.Bit).Value = vdrCompany.blnSalaried;
                }
                // lngTargetPK is an ordinary column here, sent on every save and separate from the
                // @lngPK key parameter added at the start.
                if (vdrCompany.IsNull("lngTargetPK"))
                {
                    rcmd.Parameters.Add("@lngTargetPK", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTargetPK", SqlDbType.Int).Value = vdrCompany.lngTargetPK;
                }
                // blnRTIEnabled null becomes false.
                if (vdrCompany.IsNull("blnRTIEnabled"))
                {
                    rcmd.Parameters.Add("@blnRTIEnabled", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnRTIEnabled", SqlDbType.Bit).Value = vdrCompany.blnRTIEnabled;
                }
                // blnBACSTELIP follows the bit rule.
                if (vdrCompany.IsNull("blnBACSTELIP"))
                {
                    rcmd.Parameters.Add("@blnBACSTELIP", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBACSTELIP", SqlDbType.Bit).Value = vdrCompany.blnBACSTELIP;
                }
                // lngFKRTILog null becomes 0.
                if (vdrCompany.IsNull("lngFKRTILog"))
                {
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = vdrCompany.lngFKRTILog;
                }
                // blnRTIOnboarded and blnRTIEnabled are sent independently, so any pairing of the
                // two reaches the procedure.
                if (vdrCompany.IsNull("blnRTIOnboarded"))
                {
                    rcmd.Parameters.Add("@blnRTIOnboarded", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnRTIOnboarded", SqlDbType.Bit).Value = vdrCompany.blnRTIOnboarded;
                }
                // blnFinalSubmissionSubmitted null becomes false.
                if (vdrCompany.IsNull("blnFinalSubmissionSubmitted"))
                {
                    rcmd.Parameters.Add("@blnFinalSubmissionSubmitted", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnFinalSubmissionSubmitted", SqlDbType.Bit).Value = vdrCompany.blnFinalSubmissionSubmitted;
                }
                // blnIrregularPayment is a bit.
                if (vdrCompany.IsNull("blnIrregularPayment"))
                {
                    rcmd.Parameters.Add("@blnIrregularPayment", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnIrregularPayment", SqlDbType.Bit).Value = vdrCompany.blnIrregularPayment;
                }
                // strNormalHoursWorked is text, not a number.
                if (vdrCompany.IsNull("strNormalHoursWorked"))
                {
                    rcmd.Parameters.Add("@strNormalHoursWorked", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNormalHoursWorked", SqlDbType.NVarChar).Value = vdrCompany.strNormalHoursWorked;
                }
                // blnHolidayHours null becomes false.
                if (vdrCompany.IsNull("blnHolidayHours"))
                {
                    rcmd.Parameters.Add("@blnHolidayHours", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHolidayHours", SqlDbType.Bit).Value = vdrCompany.blnHolidayHours;
                }
                // dblHolsAllowance is a double. Null becomes 0.0.
                if (vdrCompany.IsNull("dblHolsAllowance"))
                {
                    rcmd.Parameters.Add("@dblHolsAllowance", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblHolsAllowance", SqlDbType.Float).Value = vdrCompany.dblHolsAllowance;
                }
                // lngFKLUPaymentMethod null becomes 0.
                if (vdrCompany.IsNull("lngFKLUPaymentMethod"))
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", SqlDbType.Int).Value = vdrCompany.lngFKLUPaymentMethod;
                }
                // dblPayRate is a double. For example, 12.5 in the row is sent as 12.5, and null
                // is sent as 0.0.
                if (vdrCompany.IsNull("dblPayRate"))
                {
                    rcmd.Parameters.Add("@dblPayRate", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblPayRate", SqlDbType.Float).Value = vdrCompany.dblPayRate;
                }
                // dblStdHours follows the same float rule.
                if (vdrCompany.IsNull("dblStdHours"))
                {
                    rcmd.Parameters.Add("@dblStdHours", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblStdHours", SqlDbType.Float).Value = vdrCompany.dblStdHours;
                }
                // lngFKLUPensionSchemeType is separate from lngFKAEPensionSchemeType further down.
                if (vdrCompany.IsNull("lngFKLUPensionSchemeType"))
                {
                    rcmd.Parameters.Add("@lngFKLUPensionSchemeType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPensionSchemeType", SqlDbType.Int).Value = vdrCompany.lngFKLUPensionSchemeType;
                }
                // lngFKLUNICode null becomes 0.
                if (vdrCompany.IsNull("lngFKLUNICode"))
                {
                    rcmd.Parameters.Add("@lngFKLUNICode", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUNICode", SqlDbType.Int).Value = vdrCompany.lngFKLUNICode;
                }
                // lngFKPensionFund null becomes 0.
                if (vdrCompany.IsNull("lngFKPensionFund"))
                {
                    rcmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vdrCompany.lngFKPensionFund;
                }
                // strFaxNumber is text.
                if (vdrCompany.IsNull("strFaxNumber"))
                {
                    rcmd.Parameters.Add("@strFaxNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strFaxNumber", SqlDbType.NVarChar).Value = vdrCompany.strFaxNumber;
                }
                // strWebsite is sent as typed. No format check happens here.
                if (vdrCompany.IsNull("strWebsite"))
                {
                    rcmd.Parameters.Add("@strWebsite", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strWebsite", SqlDbType.NVarChar).Value = vdrCompany.strWebsite;
                }
                // This flag is sent as a bit, with null as false.
                if (vdrCompany.IsNull("blnHMRCPaymentQuarterly"))
                {
                    rcmd.Parameters.Add("@blnHMRCPaymentQuarterly", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHMRCPaymentQuarterly", SqlDbType.Bit).Value = vdrCompany.blnHMRCPaymentQuarterly;
                }
                // strWorkTimes is plain text.
                if (vdrCompany.IsNull("strWorkTimes"))
                {
                    rcmd.Parameters.Add("@strWorkTimes", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strWorkTimes", SqlDbType.NVarChar).Value = vdrCompany.strWorkTimes;
                }
                // strQuarterlyRptText null becomes "".
                if (vdrCompany.IsNull("strQuarterlyRptText"))
                {
                    rcmd.Parameters.Add("@strQuarterlyRptText", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strQuarterlyRptText", SqlDbType.NVarChar).Value = vdrCompany.strQuarterlyRptText;
                }
                // strQuartRptModified is text, not a date, so it is bound as NVarChar.
                if (vdrCompany.IsNull("strQuartRptModified"))
                {
                    rcmd.Parameters.Add("@strQuartRptModified", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strQuartRptModified", SqlDbType.NVarChar).Value = vdrCompany.strQuartRptModified;
                }
                // strSignature is plain text.
                if (vdrCompany.IsNull("strSignature"))
                {
                    rcmd.Parameters.Add("@strSignature", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSignature", SqlDbType.NVarChar).Value = vdrCompany.strSignature;
                }
                // blnPayDirect null becomes false.
                if (vdrCompany.IsNull("blnPayDirect"))
                {
                    rcmd.Parameters.Add("@blnPayDirect", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPayDirect", SqlDbType.Bit).Value = vdrCompany.blnPayDirect;
                }
                // dblTotalDue is a double, and null becomes 0.0. Any rounding to pence, if wanted,
                // is not done here.
                if (vdrCompany.IsNull("dblTotalDue"))
                {
                    rcmd.Parameters.Add("@dblTotalDue", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblTotalDue", SqlDbType.Float).Value = vdrCompany.dblTotalDue;
                }
                // dblEOYTotalSSPRecovery follows the float rule.
                if (vdrCompany.IsNull("dblEOYTotalSSPRecovery"))
                {
                    rcmd.Parameters.Add("@dblEOYTotalSSPRecovery", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEOYTotalSSPRecovery", SqlDbType.Float).Value = vdrCompany.dblEOYTotalSSPRecovery;
                }
                // strFooter null becomes "".
                if (vdrCompany.IsNull("strFooter"))
                {
                    rcmd.Parameters.Add("@strFooter", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strFooter", SqlDbType.NVarChar).Value = vdrCompany.strFooter;
                }
                // lngFKContactBureau is separate from lngFKContact near the start.
                if (vdrCompany.IsNull("lngFKContactBureau"))
                {
                    rcmd.Parameters.Add("@lngFKContactBureau", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKContactBureau", SqlDbType.Int).Value = vdrCompany.lngFKContactBureau;
                }
                // blnTotalLinesOnUmbrella is a bit.
                if (vdrCompany.IsNull("blnTotalLinesOnUmbrella"))
                {
                    rcmd.Parameters.Add("@blnTotalLinesOnUmbrella", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnTotalLinesOnUmbrella", SqlDbType.Bit).Value = vdrCompany.blnTotalLinesOnUmbrella;
                }
                // dtmDutyStart null becomes the default date.
                if (vdrCompany.IsNull("dtmDutyStart"))
                {
                    rcmd.Parameters.Add("@dtmDutyStart", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDutyStart", SqlDbType.DateTime).Value = vdrCompany.dtmDutyStart;
                }
                // dtmDBPasingEnd is sent under the name as spelled, and null becomes the default
                // date.
                if (vdrCompany.IsNull("dtmDBPasingEnd"))
                {
                    rcmd.Parameters.Add("@dtmDBPasingEnd", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDBPasingEnd", SqlDbType.DateTime).Value = vdrCompany.dtmDBPasingEnd;
                }
                // The weekly, two-weekly, four-weekly and monthly postponements are independent
                // ints. The NewEmp and EJ sets further down repeat the same pattern.
                if (vdrCompany.IsNull("lngWeeklyPostponement"))
                {
                    rcmd.Parameters.Add("@lngWeeklyPostponement", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWeeklyPostponement", SqlDbType.Int).Value = vdrCompany.lngWeeklyPostponement;
                }
                // lngTwoWeeklyPostponement null becomes 0.
                if (vdrCompany.IsNull("lngTwoWeeklyPostponement"))
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponement", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponement", SqlDbType.Int).Value = vdrCompany.lngTwoWeeklyPostponement;
                }
                // lngFourWeeklyPostponement follows the same rule.
                if (vdrCompany.IsNull("lngFourWeeklyPostponement"))
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponement", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponement", SqlDbType.Int).Value = vdrCompany.lngFourWeeklyPostponement;
                }
                // lngMonthlyPostponement null becomes 0.
                if (vdrCompany.IsNull("lngMonthlyPostponement"))
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponement", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponement", SqlDbType.Int).Value = vdrCompany.lngMonthlyPostponement;
                }
                // lngEASNumberOfParts is an int. A null value becomes 0, not 1.
                if (vdrCompany.IsNull("lngEASNumberOfParts"))
                {
                    rcmd.Parameters.Add("@lngEASNumberOfParts", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngEASNumberOfParts", SqlDbType.Int).Value = vdrCompany.lngEASNumberOfParts;
                }
                // strEASUniquePartID is text.
                if (vdrCompany.IsNull("strEASUniquePartID"))
                {
                    rcmd.Parameters.Add("@strEASUniquePartID", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEASUniquePartID", SqlDbType.NVarChar).Value = vdrCompany.strEASUniquePartID;
                }
                // dtmEPSInactivityDate null becomes the default date.
                if (vdrCompany.IsNull("dtmEPSInactivityDate"))
                {
                    rcmd.Parameters.Add("@dtmEPSInactivityDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmEPSInactivityDate", SqlDbType.DateTime).Value = vdrCompany.dtmEPSInactivityDate;
                }
                // lngAnnualTaxMonth null is sent as 0, which lies outside 1 to 12; no range check
                // happens here.
                if (vdrCompany.IsNull("lngAnnualTaxMonth"))
                {
                    rcmd.Parameters.Add("@lngAnnualTaxMonth", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngAnnualTaxMonth", SqlDbType.Int).Value = vdrCompany.lngAnnualTaxMonth;
                }
                // This value is an int. Null becomes 0.
                if (vdrCompany.IsNull("lngHMRCPayment"))
                {
                    rcmd.Parameters.Add("@lngHMRCPayment", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngHMRCPayment", SqlDbType.Int).Value = vdrCompany.lngHMRCPayment;
                }
                // blnSplitPAYEScheme is a bit.
                if (vdrCompany.IsNull("blnSplitPAYEScheme"))
                {
                    rcmd.Parameters.Add("@blnSplitPAYEScheme", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSplitPAYEScheme", SqlDbType.Bit).Value = vdrCompany.blnSplitPAYEScheme;
                }
                // blnOnePageCalcAuditReport null becomes false.
                if (vdrCompany.IsNull("blnOnePageCalcAuditReport"))
                {
                    rcmd.Parameters.Add("@blnOnePageCalcAuditReport", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnOnePageCalcAuditReport", SqlDbType.Bit).Value = vdrCompany.blnOnePageCalcAuditReport;
                }
                // blnForiegnTaxDeduction and lngFKAdditionDeductionForiegnTax are sent
                // independently, so a false flag can go with a non-zero reference.
                if (vdrCompany.IsNull("blnForiegnTaxDeduction"))
                {
                    rcmd.Parameters.Add("@blnForiegnTaxDeduction", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnForiegnTaxDeduction", SqlDbType.Bit).Value = vdrCompany.blnForiegnTaxDeduction;
                }
                // The int partner of the flag above. Null becomes 0.
                if (vdrCompany.IsNull("lngFKAdditionDeductionForiegnTax"))
                {
                    rcmd.Parameters.Add("@lngFKAdditionDeductionForiegnTax", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAdditionDeductionForiegnTax", SqlDbType.Int).Value = vdrCompany.lngFKAdditionDeductionForiegnTax;
                }
                // This flag is sent as a bit, with null as false.
                if (vdrCompany.IsNull("blnAllowTalmevikToAssessWorkers"))
                {
                    rcmd.Parameters.Add("@blnAllowTalmevikToAssessWorkers", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAllowTalmevikToAssessWorkers", SqlDbType.Bit).Value = vdrCompany.blnAllowTalmevikToAssessWorkers;
                }
                // lngFKAEPensionSchemeType null becomes 0.
                if (vdrCompany.IsNull("lngFKAEPensionSchemeType"))
                {
                    rcmd.Parameters.Add("@lngFKAEPensionSchemeType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAEPensionSchemeType", SqlDbType.Int).Value = vdrCompany.lngFKAEPensionSchemeType;
                }
                // dtmThreeYearAnniversary null becomes the default date.
                if (vdrCompany.IsNull("dtmThreeYearAnniversary"))
                {
                    rcmd.Parameters.Add("@dtmThreeYearAnniversary", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmThreeYearAnniversary", SqlDbType.DateTime).Value = vdrCompany.dtmThreeYearAnniversary;
                }
                // blnStagingAssesmentRun is a bit.
                if (vdrCompany.IsNull("blnStagingAssesmentRun"))
                {
                    rcmd.Parameters.Add("@blnStagingAssesmentRun", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnStagingAssesmentRun", SqlDbType.Bit).Value = vdrCompany.blnStagingAssesmentRun;
                }
                // lngEmploymentAllowance is an int, unlike dblBFEmpAllowance further down, which
                // is a float.
                if (vdrCompany.IsNull("lngEmploymentAllowance"))
                {
                    rcmd.Parameters.Add("@lngEmploymentAllowance", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngEmploymentAllowance", SqlDbType.Int).Value = vdrCompany.lngEmploymentAllowance;
                }
                // strCOTAXUTR and strSAUTR are separate text values, each sent as "" when null.
                if (vdrCompany.IsNull("strCOTAXUTR"))
                {
                    rcmd.Parameters.Add("@strCOTAXUTR", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCOTAXUTR", SqlDbType.NVarChar).Value = vdrCompany.strCOTAXUTR;
                }
                // strSAUTR is kept as text, so leading zeros survive.
                if (vdrCompany.IsNull("strSAUTR"))
                {
                    rcmd.Parameters.Add("@strSAUTR", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSAUTR", SqlDbType.NVarChar).Value = vdrCompany.strSAUTR;
                }
                // This reference is an int, separate from lngFKBankAccount near the start.
                if (vdrCompany.IsNull("lngFKBankAccountHMRC"))
                {
                    rcmd.Parameters.Add("@lngFKBankAccountHMRC", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBankAccountHMRC", SqlDbType.Int).Value = vdrCompany.lngFKBankAccountHMRC;
                }
                // This flag is a bit, with null as false.
                if (vdrCompany.IsNull("blnUseBankForHMRCREpayments"))
                {
                    rcmd.Parameters.Add("@blnUseBankForHMRCREpayments", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnUseBankForHMRCREpayments", SqlDbType.Bit).Value = vdrCompany.blnUseBankForHMRCREpayments;
                }
                // This flag is a bit, with null as false.
                if (vdrCompany.IsNull("blnBankAccountDetailsSentToHMRC"))
                {
                    rcmd.Parameters.Add("@blnBankAccountDetailsSentToHMRC", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBankAccountDetailsSentToHMRC", SqlDbType.Bit).Value = vdrCompany.blnBankAccountDetailsSentToHMRC;
                }
                // dtmEmpAllowSubmissionDate null becomes the default date.
                if (vdrCompany.IsNull("dtmEmpAllowSubmissionDate"))
                {
                    rcmd.Parameters.Add("@dtmEmpAllowSubmissionDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmEmpAllowSubmissionDate", SqlDbType.DateTime).Value = vdrCompany.dtmEmpAllowSubmissionDate;
                }
                // blnMicroEmployerTempRelaxation is a bit.
                if (vdrCompany.IsNull("blnMicroEmployerTempRelaxation"))
                {
                    rcmd.Parameters.Add("@blnMicroEmployerTempRelaxation", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnMicroEmployerTempRelaxation", SqlDbType.Bit).Value = vdrCompany.blnMicroEmployerTempRelaxation;
                }
                // blnPostponeAssessonStaging, blnPostponeNewEmployees and blnEnableEJPostponement
                // are three independent flags.
                if (vdrCompany.IsNull("blnPostponeAssessonStaging"))
                {
                    rcmd.Parameters.Add("@blnPostponeAssessonStaging", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPostponeAssessonStaging", SqlDbType.Bit).Value = vdrCompany.blnPostponeAssessonStaging;
                }
                // blnPostponeNewEmployees null becomes false.
                if (vdrCompany.IsNull("blnPostponeNewEmployees"))
                {
                    rcmd.Parameters.Add("@blnPostponeNewEmployees", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPostponeNewEmployees", SqlDbType.Bit).Value = vdrCompany.blnPostponeNewEmployees;
                }
                // blnEnableEJPostponement follows the bit rule.
                if (vdrCompany.IsNull("blnEnableEJPostponement"))
                {
                    rcmd.Parameters.Add("@blnEnableEJPostponement", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEnableEJPostponement", SqlDbType.Bit).Value = vdrCompany.blnEnableEJPostponement;
                }
                // blnPRPalignedToTaxperiod null becomes false.
                if (vdrCompany.IsNull("blnPRPalignedToTaxperiod"))
                {
                    rcmd.Parameters.Add("@blnPRPalignedToTaxperiod", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPRPalignedToTaxperiod", SqlDbType.Bit).Value = vdrCompany.blnPRPalignedToTaxperiod;
                }
                // blnProRataAgreement is a bit.
                if (vdrCompany.IsNull("blnProRataAgreement"))
                {
                    rcmd.Parameters.Add("@blnProRataAgreement", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnProRataAgreement", SqlDbType.Bit).Value = vdrCompany.blnProRataAgreement;
                }
                // dtmDelayAssessmentDate null becomes the default date.
                if (vdrCompany.IsNull("dtmDelayAssessmentDate"))
                {
                    rcmd.Parameters.Add("@dtmDelayAssessmentDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDelayAssessmentDate", SqlDbType.DateTime).Value = vdrCompany.dtmDelayAssessmentDate;
                }
                // The NewEmp postponements mirror the four above them. Each is an int, and null
                // becomes 0.
                if (vdrCompany.IsNull("lngWeeklyPostponementNewEmp"))
                {
                    rcmd.Parameters.Add("@lngWeeklyPostponementNewEmp", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWeeklyPostponementNewEmp", SqlDbType.Int).Value = vdrCompany.lngWeeklyPostponementNewEmp;
                }
                // lngTwoWeeklyPostponementNewEmp follows the same rule.
                if (vdrCompany.IsNull("lngTwoWeeklyPostponementNewEmp"))
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponementNewEmp", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponementNewEmp", SqlDbType.Int).Value = vdrCompany.lngTwoWeeklyPostponementNewEmp;
                }
                // lngFourWeeklyPostponementNewEmp null becomes 0.
                if (vdrCompany.IsNull("lngFourWeeklyPostponementNewEmp"))
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponementNewEmp", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponementNewEmp", SqlDbType.Int).Value = vdrCompany.lngFourWeeklyPostponementNewEmp;
                }
                // lngMonthlyPostponementNewEmp null becomes 0.
                if (vdrCompany.IsNull("lngMonthlyPostponementNewEmp"))
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponementNewEmp", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponementNewEmp", SqlDbType.Int).Value = vdrCompany.lngMonthlyPostponementNewEmp;
                }
                // lngPostponeAllNewEmps is an int rather than a bit, so values other than 0 and 1
                // pass.
                if (vdrCompany.IsNull("lngPostponeAllNewEmps"))
                {
                    rcmd.Parameters.Add("@lngPostponeAllNewEmps", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPostponeAllNewEmps", SqlDbType.Int).Value = vdrCompany.lngPostponeAllNewEmps;
                }
                // The EJ postponements repeat the same four-period pattern.
                if (vdrCompany.IsNull("lngWeeklyPostponementEJ"))
                {
                    rcmd.Parameters.Add("@lngWeeklyPostponementEJ", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWeeklyPostponementEJ", SqlDbType.Int).Value = vdrCompany.lngWeeklyPostponementEJ;
                }
                // lngTwoWeeklyPostponementEJ null becomes 0.
                if (vdrCompany.IsNull("lngTwoWeeklyPostponementEJ"))
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponementEJ", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponementEJ", SqlDbType.Int).Value = vdrCompany.lngTwoWeeklyPostponementEJ;
                }
                // lngFourWeeklyPostponementEJ follows the same rule.
                if (vdrCompany.IsNull("lngFourWeeklyPostponementEJ"))
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponementEJ", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponementEJ", SqlDbType.Int).Value = vdrCompany.lngFourWeeklyPostponementEJ;
                }
                // lngMonthlyPostponementEJ null becomes 0.
                if (vdrCompany.IsNull("lngMonthlyPostponementEJ"))
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponementEJ", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponementEJ", SqlDbType.Int).Value = vdrCompany.lngMonthlyPostponementEJ;
                }
                // lngPostponeAllEJs is an int, like lngPostponeAllNewEmps.
                if (vdrCompany.IsNull("lngPostponeAllEJs"))
                {
                    rcmd.Parameters.Add("@lngPostponeAllEJs", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPostponeAllEJs", SqlDbType.Int).Value = vdrCompany.lngPostponeAllEJs;
                }
                // blnDefineOwnPostponementOnStaging is a bit.
                if (vdrCompany.IsNull("blnDefineOwnPostponementOnStaging"))
                {
                    rcmd.Parameters.Add("@blnDefineOwnPostponementOnStaging", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDefineOwnPostponementOnStaging", SqlDbType.Bit).Value = vdrCompany.blnDefineOwnPostponementOnStaging;
                }
                // blnWholeMonthPostponementOnNewEmp and blnWholeMonthPostponementOnEJ are separate
                // flags.
                if (vdrCompany.IsNull("blnWholeMonthPostponementOnNewEmp"))
                {
                    rcmd.Parameters.Add("@blnWholeMonthPostponementOnNewEmp", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnWholeMonthPostponementOnNewEmp", SqlDbType.Bit).Value = vdrCompany.blnWholeMonthPostponementOnNewEmp;
                }
                // blnWholeMonthPostponementOnEJ null becomes false.
                if (vdrCompany.IsNull("blnWholeMonthPostponementOnEJ"))
                {
                    rcmd.Parameters.Add("@blnWholeMonthPostponementOnEJ", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnWholeMonthPostponementOnEJ", SqlDbType.Bit).Value = vdrCompany.blnWholeMonthPostponementOnEJ;
                }
                // lngEffectiveDateOption is a coded int. Null becomes 0.
                if (vdrCompany.IsNull("lngEffectiveDateOption"))
                {
                    rcmd.Parameters.Add("@lngEffectiveDateOption", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngEffectiveDateOption", SqlDbType.Int).Value = vdrCompany.lngEffectiveDateOption;
                }
                // lngEmailDeliveryMethodEnum is stored and sent as an int, so the code value goes
                // to the database rather than a name.
                if (vdrCompany.IsNull("lngEmailDeliveryMethodEnum"))
                {
                    rcmd.Parameters.Add("@lngEmailDeliveryMethodEnum", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngEmailDeliveryMethodEnum", SqlDbType.Int).Value = vdrCompany.lngEmailDeliveryMethodEnum;
                }
                // strEmailSmtpServer is plain text.
                if (vdrCompany.IsNull("strEmailSmtpServer"))
                {
                    rcmd.Parameters.Add("@strEmailSmtpServer", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailSmtpServer", SqlDbType.NVarChar).Value = vdrCompany.strEmailSmtpServer;
                }
                // A null lngEmailSmtpPortNo is sent as 0. Nothing here supplies a standard port in
                // its place.
                if (vdrCompany.IsNull("lngEmailSmtpPortNo"))
                {
                    rcmd.Parameters.Add("@lngEmailSmtpPortNo", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngEmailSmtpPortNo", SqlDbType.Int).Value = vdrCompany.lngEmailSmtpPortNo;
                }
                // strEmailLoginName null becomes "".
                if (vdrCompany.IsNull("strEmailLoginName"))
                {
                    rcmd.Parameters.Add("@strEmailLoginName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailLoginName", SqlDbType.NVarChar).Value = vdrCompany.strEmailLoginName;
                }
                if (vdrCompany.IsNull("strEmailLoginPassword"))
                {
                    rcmd.Parameters.Add("@strEmailLoginPassword", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailLoginPassword", SqlDbType.NVarChar).Value = vdrCompany.strEmailLoginPassword;
                }
                // strEmailSenderName is plain text.
                if (vdrCompany.IsNull("strEmailSenderName"))
                {
                    rcmd.Parameters.Add("@strEmailSenderName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailSenderName", SqlDbType.NVarChar).Value = vdrCompany.strEmailSenderName;
                }
                // dblBFEmpAllowance is a double. Null becomes 0.0.
                if (vdrCompany.IsNull("dblBFEmpAllowance"))
                {
                    rcmd.Parameters.Add("@dblBFEmpAllowance", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFEmpAllowance", SqlDbType.Float).Value = vdrCompany.dblBFEmpAllowance;
                }
                // lngEASetAndEPSSubmittedPeriod null becomes 0.
                if (vdrCompany.IsNull("lngEASetAndEPSSubmittedPeriod"))
                {
                    rcmd.Parameters.Add("@lngEASetAndEPSSubmittedPeriod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngEASetAndEPSSubmittedPeriod", SqlDbType.Int).Value = vdrCompany.lngEASetAndEPSSubmittedPeriod;
                }
                // blnEmailSmtpSSL is a bit.
                if (vdrCompany.IsNull("blnEmailSmtpSSL"))
                {
                    rcmd.Parameters.Add("@blnEmailSmtpSSL", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmailSmtpSSL", SqlDbType.Bit).Value = vdrCompany.blnEmailSmtpSSL;
                }
                // strEmailSenderAddress is separate from strEmailAddress above.
                if (vdrCompany.IsNull("strEmailSenderAddress"))
                {
                    rcmd.Parameters.Add("@strEmailSenderAddress", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailSenderAddress", SqlDbType.NVarChar).Value = vdrCompany.strEmailSenderAddress;
                }
                // dtmLastDateOfReportedInactivity null becomes the default date.
                if (vdrCompany.IsNull("dtmLastDateOfReportedInactivity"))
                {
                    rcmd.Parameters.Add("@dtmLastDateOfReportedInactivity", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmLastDateOfReportedInactivity", SqlDbType.DateTime).Value = vdrCompany.dtmLastDateOfReportedInactivity;
                }
                // strEmailSubject and strEmailMessage are separate from strCompanyEmailSubject and
                // strCompanyEmailMessage further down.
                if (vdrCompany.IsNull("strEmailSubject"))
                {
                    rcmd.Parameters.Add("@strEmailSubject", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailSubject", SqlDbType.NVarChar).Value = vdrCompany.strEmailSubject;
                }
                // strEmailMessage may be long text. With no Size set, the parameter length follows
                // the string.
                if (vdrCompany.IsNull("strEmailMessage"))
                {
                    rcmd.Parameters.Add("@strEmailMessage", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailMessage", SqlDbType.NVarChar).Value = vdrCompany.strEmailMessage;
                }
                // lngenmPortalStatus and lngenmPortalRowStatus are coded ints, sent as held, with
                // null as 0.
                if (vdrCompany.IsNull("lngenmPortalStatus"))
                {
                    rcmd.Parameters.Add("@lngenmPortalStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalStatus", SqlDbType.Int).Value = vdrCompany.lngenmPortalStatus;
                }
                // lngWPKCompany is a plain int column sent on every save. It is separate from both
                // @lngPK and @lngTargetPK.
                if (vdrCompany.IsNull("lngWPKCompany"))
                {
                    rcmd.Parameters.Add("@lngWPKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWPKCompany", SqlDbType.Int).Value = vdrCompany.lngWPKCompany;
                }
                // lngenmPortalRowStatus null becomes 0.
                if (vdrCompany.IsNull("lngenmPortalRowStatus"))
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = vdrCompany.lngenmPortalRowStatus;
                }
                // lngEABroughtForwardPeriod null becomes 0.
                if (vdrCompany.IsNull("lngEABroughtForwardPeriod"))
                {
                    rcmd.Parameters.Add("@lngEABroughtForwardPeriod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngEABroughtForwardPeriod", SqlDbType.Int).Value = vdrCompany.lngEABroughtForwardPeriod;
                }
                // The AE flags from here on are independent bits, each false when null.
                if (vdrCompany.IsNull("blnAEActionPlanCreated"))
                {
                    rcmd.Parameters.Add("@blnAEActionPlanCreated", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAEActionPlanCreated", SqlDbType.Bit).Value = vdrCompany.blnAEActionPlanCreated;
                }
                // blnAECostAnalysisProduced follows the bit rule.
                if (vdrCompany.IsNull("blnAECostAnalysisProduced"))
                {
                    rcmd.Parameters.Add("@blnAECostAnalysisProduced", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAECostAnalysisProduced", SqlDbType.Bit).Value = vdrCompany.blnAECostAnalysisProduced;
                }
                // blnAEEmployerDataVerified null becomes false.
                if (vdrCompany.IsNull("blnAEEmployerDataVerified"))
                {
                    rcmd.Parameters.Add("@blnAEEmployerDataVerified", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAEEmployerDataVerified", SqlDbType.Bit).Value = vdrCompany.blnAEEmployerDataVerified;
                }
                // blnAEDeclarationOfComplianceSubmitted is a bit.
                if (vdrCompany.IsNull("blnAEDeclarationOfComplianceSubmitted"))
                {
                    rcmd.Parameters.Add("@blnAEDeclarationOfComplianceSubmitted", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAEDeclarationOfComplianceSubmitted", SqlDbType.Bit).Value = vdrCompany.blnAEDeclarationOfComplianceSubmitted;
                }
                // This flag is a bit, with null as false.
                if (vdrCompany.IsNull("blnTalmevikToSubmitAEComms"))
                {
                    rcmd.Parameters.Add("@blnTalmevikToSubmitAEComms", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnTalmevikToSubmitAEComms", SqlDbType.Bit).Value = vdrCompany.blnTalmevikToSubmitAEComms;
                }
                // This flag is a bit, with null as false.
                if (vdrCompany.IsNull("blnTalmevikToProduceAELetters"))
                {
                    rcmd.Parameters.Add("@blnTalmevikToProduceAELetters", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnTalmevikToProduceAELetters", SqlDbType.Bit).Value = vdrCompany.blnTalmevikToProduceAELetters;
                }
                // strCompanyEmailSubject null becomes "".
                if (vdrCompany.IsNull("strCompanyEmailSubject"))
                {
                    rcmd.Parameters.Add("@strCompanyEmailSubject", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCompanyEmailSubject", SqlDbType.NVarChar).Value = vdrCompany.strCompanyEmailSubject;
                }
                // strCompanyEmailMessage is plain text.
                if (vdrCompany.IsNull("strCompanyEmailMessage"))
                {
                    rcmd.Parameters.Add("@strCompanyEmailMessage", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCompanyEmailMessage", SqlDbType.NVarChar).Value = vdrCompany.strCompanyEmailMessage;
                }
                // lngenmPensionCalculated is a coded int. Null becomes 0.
                if (vdrCompany.IsNull("lngenmPensionCalculated"))
                {
                    rcmd.Parameters.Add("@lngenmPensionCalculated", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPensionCalculated", SqlDbType.Int).Value = vdrCompany.lngenmPensionCalculated;
                }
                // This flag is a bit, with null as false.
                if (vdrCompany.IsNull("blnNestRetrieveCurrentSetupDetails"))
                {
                    rcmd.Parameters.Add("@blnNestRetrieveCurrentSetupDetails", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnNestRetrieveCurrentSetupDetails", SqlDbType.Bit).Value = vdrCompany.blnNestRetrieveCurrentSetupDetails;
                }
                // The monthly payslip date setting and the day-of-month, week-in-month and
                // day-of-week values are separate ints. Each is sent as held, without checking
                // that they agree.
                if (vdrCompany.IsNull("lngenmMonthlyPayslipDateSetting"))
                {
                    rcmd.Parameters.Add("@lngenmMonthlyPayslipDateSetting", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmMonthlyPayslipDateSetting", SqlDbType.Int).Value = vdrCompany.lngenmMonthlyPayslipDateSetting;
                }
                // A null lngDayOfMonth is sent as 0, which lies outside 1 to 31; no range check
                // happens here.
                if (vdrCompany.IsNull("lngDayOfMonth"))
                {
                    rcmd.Parameters.Add("@lngDayOfMonth", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngDayOfMonth", SqlDbType.Int).Value = vdrCompany.lngDayOfMonth;
                }
                // lngenmWeekInMonth null becomes 0.
                if (vdrCompany.IsNull("lngenmWeekInMonth"))
                {
                    rcmd.Parameters.Add("@lngenmWeekInMonth", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmWeekInMonth", SqlDbType.Int).Value = vdrCompany.lngenmWeekInMonth;
                }
                // lngenmDayOfWeek null becomes 0.
                if (vdrCompany.IsNull("lngenmDayOfWeek"))
                {
                    rcmd.Parameters.Add("@lngenmDayOfWeek", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmDayOfWeek", SqlDbType.Int).Value = vdrCompany.lngenmDayOfWeek;
                }
                // strAutoEnrolmentNotes is plain text.
                if (vdrCompany.IsNull("strAutoEnrolmentNotes"))
                {
                    rcmd.Parameters.Add("@strAutoEnrolmentNotes", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAutoEnrolmentNotes", SqlDbType.NVarChar).Value = vdrCompany.strAutoEnrolmentNotes;
                }
                // lngenmPayPeriodPRPType is a coded int. Null becomes 0.
                if (vdrCompany.IsNull("lngenmPayPeriodPRPType"))
                {
                    rcmd.Parameters.Add("@lngenmPayPeriodPRPType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPayPeriodPRPType", SqlDbType.Int).Value = vdrCompany.lngenmPayPeriodPRPType;
                }
                // strAutoEnrolmentLetter, strAutoEnrolmentInsert, strNonEnrolmentLetter and
                // strPostponementLetter are independent text values, each sent as "" when null.
                if (vdrCompany.IsNull("strAutoEnrolmentLetter"))
                {
                    rcmd.Parameters.Add("@strAutoEnrolmentLetter", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAutoEnrolmentLetter", SqlDbType.NVarChar).Value = vdrCompany.strAutoEnrolmentLetter;
                }
                // strAutoEnrolmentInsert follows the text rule.
                if (vdrCompany.IsNull("strAutoEnrolmentInsert"))
                {
                    rcmd.Parameters.Add("@strAutoEnrolmentInsert", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAutoEnrolmentInsert", SqlDbType.NVarChar).Value = vdrCompany.strAutoEnrolmentInsert;
                }
                // strNonEnrolmentLetter null becomes "".
                if (vdrCompany.IsNull("strNonEnrolmentLetter"))
                {
                    rcmd.Parameters.Add("@strNonEnrolmentLetter", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNonEnrolmentLetter", SqlDbType.NVarChar).Value = vdrCompany.strNonEnrolmentLetter;
                }
                // strPostponementLetter is the last column added. A failure before this point
                // leaves a partly filled command.
                if (vdrCompany.IsNull("strPostponementLetter"))
                {
                    rcmd.Parameters.Add("@strPostponementLetter", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPostponementLetter", SqlDbType.NVarChar).Value = vdrCompany.strPostponementLetter;
                }
            }
            catch (SqlException err)
            {
                blnFunctionOK = false;
                // The SqlException handler must come before the general Exception one, because C#
                // rejects a catch clause that an earlier clause already covers.
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                // Any exception leaves rcmd holding the parameters added before the failing
                // column, so a caller that reuses the command after a failure should first clear
                // its Parameters.
                throw err;
            }

            // Reached only when every Add above has succeeded.
            return blnFunctionOK;
        }
    }
}
