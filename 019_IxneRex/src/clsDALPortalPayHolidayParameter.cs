/* ****************************************************************************
 * SYSTEM:          TALMEVIK Portal
 * MODULE NAME:     clsDALPortalPayHolidayParameter.cs
 * DESCRIPTION:     Handle the data setting of SQL parameters for data access 
 *                  layer : tblPortalPayHoliday table
 * GENERATED:       31/01/2013, 11:23:04
 * **************************************************************************** */

using System;
using System.Data.SqlClient;
using IxneRex;
using IxneRex.Datasets.Standard;

namespace IxneRex
{
    /// <summary>
    /// Fills a SqlCommand's parameter collection from one typed tblPortalPayHoliday dataset row so
    /// that the command can write that row to the database. SetParameter is the only member and
    /// keeps no state between calls. It adds the key parameter first when the operation is Update,
    /// then one parameter for each of sixteen columns in a fixed order, each named after its
    /// column. Null columns are replaced by type defaults, so no DBNull is sent. Any exception from
    /// the row or the collection is rethrown to the caller.
    /// </summary>
    class clsDALPortalPayHolidayParameter
    {
        /* ****************************************************************************
         * ROUTINE:         SetParameter
         * DESCRIPTION:     Set the SQL parameter of the data row for inserting/ updating
         *                    purposes
         * PARAMETERS
         *   rcmd                 The SQL command to pass the reference to the database
         *   vdrPortalPayHoliday   The data row of the dataset
         *   venmSQLOperation               The SQL operation to carry out
         * RETURNS          Boolean    
         *   True:   Normal return
         *   False:  Failed somewhere
         * GENERATED:           31/01/2013, 11:23:04
         * ************************************************************************** */
        public Boolean SetParameter(ref SqlCommand rcmd,
                                dstPortalPayHoliday.tblPortalPayHolidayRow vdrPortalPayHoliday,
                                clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Starts true and is set false only just before an exception is rethrown, so any value
            // that reaches the return is true.
            Boolean blnSuccess = true;
            try
            {
                // Only Update binds the row key, as @lngPK. Any other operation value, such as an
                // insert, adds no key parameter, so command text for those operations must not
                // reference @lngPK. Example: an Update adds 17 parameters and any other operation
                // adds 16.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.BigInt).Value = vdrPortalPayHoliday.lngWPKPortalPayHoliday;
                }

                // Each column follows the same pattern: DataRow.IsNull is checked by column name,
                // then either the row value or a fixed default is sent. The string must match a
                // column of the dataset table, because IsNull throws for an unknown name. Once
                // written, a null and a real zero or false cannot be told apart.
                if (!vdrPortalPayHoliday.IsNull("lngWFKPortalPay"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalPay", System.Data.SqlDbType.BigInt).Value = vdrPortalPayHoliday.lngWFKPortalPay;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalPay", System.Data.SqlDbType.BigInt).Value = 0;
                }

                // @lngFKPay is typed Int (32-bit), unlike the BigInt keys around it, so its value
                // must fit that range.
                if (!vdrPortalPayHoliday.IsNull("lngFKPay"))
                {
                    rcmd.Parameters.Add("@lngFKPay", System.Data.SqlDbType.Int).Value = vdrPortalPayHoliday.lngFKPay;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPay", System.Data.SqlDbType.Int).Value = 0;
                }
                 
                // A null date falls back to clsDefaultColumnValues.dtm_DEFAULT_VALUE rather than
                // DBNull, so a row with both dates null stores the same value for start and end.
                if (!vdrPortalPayHoliday.IsNull("dtmStartDate"))
                {
                    rcmd.Parameters.Add("@dtmStartDate", System.Data.SqlDbType.DateTime).Value = vdrPortalPayHoliday.dtmStartDate;
                }
                else
                {
                     rcmd.Parameters.Add("@dtmStartDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                
                if (!vdrPortalPayHoliday.IsNull("dtmEndDate"))
                {
                    rcmd.Parameters.Add("@dtmEndDate", System.Data.SqlDbType.DateTime).Value = vdrPortalPayHoliday.dtmEndDate;
                }
                else
                {
                     rcmd.Parameters.Add("@dtmEndDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                 
                // A null Bit column defaults to false; the Boolean cast boxes a bool rather than
                // an int.
                if (!vdrPortalPayHoliday.IsNull("blnHolidayHours"))
                {
                    rcmd.Parameters.Add("@blnHolidayHours", System.Data.SqlDbType.Bit).Value = vdrPortalPayHoliday.blnHolidayHours;
                }
                else
                {
                     rcmd.Parameters.Add("@blnHolidayHours", System.Data.SqlDbType.Bit).Value = (Boolean)false;
                }
                 
                // The Float parameters default to (double)0. For example, a row whose
                // dblHolsAllowance is null and whose dblHolidayTaken is 3.5 sends 0.0 and 3.5.
                if (!vdrPortalPayHoliday.IsNull("dblHolsAllowance"))
                {
                    rcmd.Parameters.Add("@dblHolsAllowance", System.Data.SqlDbType.Float).Value = vdrPortalPayHoliday.dblHolsAllowance;
                }
                else
                {
                     rcmd.Parameters.Add("@dblHolsAllowance", System.Data.SqlDbType.Float).Value = (double)0;
                }
                 
                if (!vdrPortalPayHoliday.IsNull("dblHolidayTaken"))
                {
                    rcmd.Parameters.Add("@dblHolidayTaken", System.Data.SqlDbType.Float).Value = vdrPortalPayHoliday.dblHolidayTaken;
                }
                else
                {
                     rcmd.Parameters.Add("@dblHolidayTaken", System.Data.SqlDbType.Float).Value = (double)0;
                }
                 
                if (!vdrPortalPayHoliday.IsNull("dblHolidayGPPer"))
                {
                    rcmd.Parameters.Add("@dblHolidayGPPer", System.Data.SqlDbType.Float).Value = vdrPortalPayHoliday.dblHolidayGPPer;
                }
                else
                {
                     rcmd.Parameters.Add("@dblHolidayGPPer", System.Data.SqlDbType.Float).Value = (double)0;
                }
                 
                if (!vdrPortalPayHoliday.IsNull("dblHolidayPayCreditsTaken"))
                {
                    rcmd.Parameters.Add("@dblHolidayPayCreditsTaken", System.Data.SqlDbType.Float).Value = vdrPortalPayHoliday.dblHolidayPayCreditsTaken;
                }
                else
                {
                     rcmd.Parameters.Add("@dblHolidayPayCreditsTaken", System.Data.SqlDbType.Float).Value = (double)0;
                }
                 
                if (!vdrPortalPayHoliday.IsNull("dblBFHolidayPayCreditsAccrued"))
                {
                    rcmd.Parameters.Add("@dblBFHolidayPayCreditsAccrued", System.Data.SqlDbType.Float).Value = vdrPortalPayHoliday.dblBFHolidayPayCreditsAccrued;
                }
                else
                {
                     rcmd.Parameters.Add("@dblBFHolidayPayCreditsAccrued", System.Data.SqlDbType.Float).Value = (double)0;
                }
                 
                if (!vdrPortalPayHoliday.IsNull("dblBFHolidayPayCreditsTaken"))
                {
                    rcmd.Parameters.Add("@dblBFHolidayPayCreditsTaken", System.Data.SqlDbType.Float).Value = vdrPortalPayHoliday.dblBFHolidayPayCreditsTaken;
                }
                else
                {
                     rcmd.Parameters.Add("@dblBFHolidayPayCreditsTaken", System.Data.SqlDbType.Float).Value = (double)0;
                }
                 
                if (!vdrPortalPayHoliday.IsNull("dblHolidayPayCreditsAccruedThisPeriod"))
                {
                    rcmd.Parameters.Add("@dblHolidayPayCreditsAccruedThisPeriod", System.Data.SqlDbType.Float).Value = vdrPortalPayHoliday.dblHolidayPayCreditsAccruedThisPeriod;
                }
                else
                {
                     rcmd.Parameters.Add("@dblHolidayPayCreditsAccruedThisPeriod", System.Data.SqlDbType.Float).Value = (double)0;
                }
                 
                if (!vdrPortalPayHoliday.IsNull("dblHolidayCreditsAdjustment"))
                {
                    rcmd.Parameters.Add("@dblHolidayCreditsAdjustment", System.Data.SqlDbType.Float).Value = vdrPortalPayHoliday.dblHolidayCreditsAdjustment;
                }
                else
                {
                     rcmd.Parameters.Add("@dblHolidayCreditsAdjustment", System.Data.SqlDbType.Float).Value = (double)0;
                }
                 
                // This Bit parameter sits between Float ones. Order here only affects the order of
                // the collection, because SqlClient binds named parameters by name.
                if (!vdrPortalPayHoliday.IsNull("blnReleaseHolCreds"))
                {
                    rcmd.Parameters.Add("@blnReleaseHolCreds", System.Data.SqlDbType.Bit).Value = vdrPortalPayHoliday.blnReleaseHolCreds;
                }
                else
                {
                     rcmd.Parameters.Add("@blnReleaseHolCreds", System.Data.SqlDbType.Bit).Value = (Boolean)false;
                }
                 
                if (!vdrPortalPayHoliday.IsNull("dblBFHolCreditsAdjustment"))
                {
                    rcmd.Parameters.Add("@dblBFHolCreditsAdjustment", System.Data.SqlDbType.Float).Value = vdrPortalPayHoliday.dblBFHolCreditsAdjustment;
                }
                else
                {
                     rcmd.Parameters.Add("@dblBFHolCreditsAdjustment", System.Data.SqlDbType.Float).Value = (double)0;
                }
                 
                // The last column is a BigInt key that becomes 0 when null, like the other key
                // columns. A value of 0 is sent, not a missing parameter.
                if (!vdrPortalPayHoliday.IsNull("lngWFKPortalRegistration"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", System.Data.SqlDbType.BigInt).Value = vdrPortalPayHoliday.lngWFKPortalRegistration;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", System.Data.SqlDbType.BigInt).Value = 0;
                }
            }

            catch (SqlException ex)
            {
                // Both catch blocks set the flag and rethrow, so the caller receives the exception
                // rather than a false return. The SqlException branch behaves the same as the
                // general one.
                blnSuccess = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            // Reached only when every parameter was added without an exception.
            return blnSuccess;
        }   //Function
    }   //clsDALPortalPayHolidayParameter
}   //IxneRex
