/*
 * Fills a SqlCommand's parameter collection from one portal report row so the command can run an
 * insert or update. Each column maps to a parameter of the same name prefixed with @, and a null
 * column is sent as zero, or as an empty byte array for the report bytes, so no parameter carries
 * DBNull. The key parameter is added only for updates, so the caller's command text must match the
 * operation chosen. Errors are rethrown, so a normal return always yields true.
 */
using System;
using System.Data.SqlClient;

namespace IxneRex
{
    internal class clsDALPortalReportParameter
    {
        #region Set Parameter
        /// <summary>
        /// Parameters are appended to whatever the command already holds, so calling this twice on
        /// one command adds each name twice; the command should start with an empty collection.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, IxneRex.Datasets.Standard.dstPortalReport.tblPortalReportRow vdrPortalReport, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Starts true and only a rethrown exception leaves the method early, so any caller
            // that reaches the return sees true.
            bool blnSetParameter = true;
            try
            {
                // Only updates send @lngWPK, taken from lngWPKPortalReport; for any other
                // operation the command gets no key parameter.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                    rcmd.Parameters.Add("@lngWPK", System.Data.SqlDbType.BigInt).Value = vdrPortalReport.lngWPKPortalReport;

                // Reading the typed property of a null column throws, so IsNull is checked first;
                // a row with no company, for example, sends @lngWFKPortalCompany as 0.
                if (vdrPortalReport.IsNull("lngWFKPortalCompany"))
                    rcmd.Parameters.Add("@lngWFKPortalCompany", System.Data.SqlDbType.BigInt).Value = 0;
                else
                    rcmd.Parameters.Add("@lngWFKPortalCompany", System.Data.SqlDbType.BigInt).Value = vdrPortalReport.lngWFKPortalCompany;

                if (vdrPortalReport.IsNull("lngWFKPortalEmployee"))
                    rcmd.Parameters.Add("@lngWFKPortalEmployee", System.Data.SqlDbType.BigInt).Value = 0;
                else
                    rcmd.Parameters.Add("@lngWFKPortalEmployee", System.Data.SqlDbType.BigInt).Value = vdrPortalReport.lngWFKPortalEmployee;

                // The enumeration and tax-week columns go out as Int, while the foreign keys go
                // out as BigInt.
                if (vdrPortalReport.IsNull("lngenmPayFrequency"))
                    rcmd.Parameters.Add("@lngenmPayFrequency", System.Data.SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngenmPayFrequency", System.Data.SqlDbType.Int).Value = vdrPortalReport.lngenmPayFrequency;

                if (vdrPortalReport.IsNull("lngStartTaxWM"))
                    rcmd.Parameters.Add("@lngStartTaxWM", System.Data.SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngStartTaxWM", System.Data.SqlDbType.Int).Value = vdrPortalReport.lngStartTaxWM;

                if (vdrPortalReport.IsNull("lngEndTaxWM"))
                    rcmd.Parameters.Add("@lngEndTaxWM", System.Data.SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngEndTaxWM", System.Data.SqlDbType.Int).Value = vdrPortalReport.lngEndTaxWM;

                if (vdrPortalReport.IsNull("lngenmReportType"))
                    rcmd.Parameters.Add("@lngenmReportType", System.Data.SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngenmReportType", System.Data.SqlDbType.Int).Value = vdrPortalReport.lngenmReportType;

                if (vdrPortalReport.IsNull("lngReportID"))
                    rcmd.Parameters.Add("@lngReportID", System.Data.SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngReportID", System.Data.SqlDbType.Int).Value = vdrPortalReport.lngReportID;

                // A null report becomes a zero-length varbinary, not a database NULL.
                if (vdrPortalReport.IsNull("bytReport"))
                    rcmd.Parameters.Add("@bytReport", System.Data.SqlDbType.VarBinary).Value = new byte[0];
                else
                    rcmd.Parameters.Add("@bytReport", System.Data.SqlDbType.VarBinary).Value = vdrPortalReport.bytReport;

                if (vdrPortalReport.IsNull("lngWFKPortalDivision"))
                    rcmd.Parameters.Add("@lngWFKPortalDivision", System.Data.SqlDbType.BigInt).Value = 0;
                else
                    rcmd.Parameters.Add("@lngWFKPortalDivision", System.Data.SqlDbType.BigInt).Value = vdrPortalReport.lngWFKPortalDivision;

                if (vdrPortalReport.IsNull("lngWFKPortalDepartment"))
                    rcmd.Parameters.Add("@lngWFKPortalDepartment", System.Data.SqlDbType.BigInt).Value = 0;
                else
                    rcmd.Parameters.Add("@lngWFKPortalDepartment", System.Data.SqlDbType.BigInt).Value = vdrPortalReport.lngWFKPortalDepartment;

                if (vdrPortalReport.IsNull("lngWFKPortalLocation"))
                    rcmd.Parameters.Add("@lngWFKPortalLocation", System.Data.SqlDbType.BigInt).Value = 0;
                else
                    rcmd.Parameters.Add("@lngWFKPortalLocation", System.Data.SqlDbType.BigInt).Value = vdrPortalReport.lngWFKPortalLocation;

                // The registration key is the last of the parameters; the command text must
                // declare every name added above.
                if (vdrPortalReport.IsNull("lngWFKPortalRegistration"))
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", System.Data.SqlDbType.BigInt).Value = 0;
                else
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", System.Data.SqlDbType.BigInt).Value = vdrPortalReport.lngWFKPortalRegistration;
            }
            catch (SqlException ex)
            {
                // If a step fails, parameters added before it stay on the command when the
                // exception propagates.
                blnSetParameter = false;
                throw ex;
            }
            catch (Exception ex)
            {
                // Non-SQL failures, such as a missing column name in IsNull, are handled the same
                // way and also rethrown.
                blnSetParameter = false;
                throw ex;
            }

            return blnSetParameter;
        }
        #endregion
    }
}
