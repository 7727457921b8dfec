/*
 * Business-layer front for database schema queries. Each Get method creates a new clsDALMetaData,
 * passes a name or name prefix along with a DataTable by ref, and returns the data layer's boolean
 * result. GetViewDefinition can skip views named in an exclusion list. CopyTableObjectValues takes
 * the column list from GetTableDefinition and copies every non-key column value from one DataRow
 * to another. Failures are rethrown, so they reach the caller as exceptions rather than as a false
 * result.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;

using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Keeps no fields, so each call stands on its own with a fresh data-layer object.
    /// </summary>
    public class clsMetaData
    {
        /// <summary>
        /// The prefix text is handed to SelectStoredProcedureRows unchanged, and how it matches
        /// names is decided there.
        /// </summary>
        public bool GetStoredProcedures(ref DataTable rdtStoredProcedures, string vstrStoredProcedureNamePrefix)
        {
            bool blnReturn = true;
            clsDALMetaData clsDALMetaData = new clsDALMetaData();
            try
            {
                blnReturn = clsDALMetaData.SelectStoredProcedureRows(ref rdtStoredProcedures, vstrStoredProcedureNamePrefix);
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fetches the definition of one named stored procedure into rdtStoredProcedureDefinition.
        /// </summary>
        public bool GetStoredProcedureDefinition(ref DataTable rdtStoredProcedureDefinition, string vstrStoredProcedureName)
        {
            bool blnReturn = true;
            clsDALMetaData clsDALMetaData = new clsDALMetaData();
            try
            {
                blnReturn = clsDALMetaData.SelectStoredProcedureDefinition(ref rdtStoredProcedureDefinition, vstrStoredProcedureName);
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Lists functions whose names fit vstrFunctionNamePrefix, through SelectFunctionRows.
        /// </summary>
        public bool GetFunctions(ref DataTable rdtFunctions, string vstrFunctionNamePrefix)
        {
            bool blnReturn = true;
            clsDALMetaData clsDALMetaData = new clsDALMetaData();
            try
            {
                blnReturn = clsDALMetaData.SelectFunctionRows(ref rdtFunctions, vstrFunctionNamePrefix);
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fetches the definition of one named function.
        /// </summary>
        public bool GetFunctionDefinition(ref DataTable rdtFunctionDefinition, string vstrFunctionName)
        {
            bool blnReturn = true;
            clsDALMetaData clsDALMetaData = new clsDALMetaData();
            try
            {
                blnReturn = clsDALMetaData.SelectFunctionDefinition(ref rdtFunctionDefinition, vstrFunctionName);
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Lists tables for the given name prefix into rdtTables.
        /// </summary>
        public bool GetTables(ref DataTable rdtTables, string vstrTableNamePrefix)
        {
            bool blnReturn = true;
            clsDALMetaData clsDALMetaData = new clsDALMetaData();
            try
            {
                blnReturn = clsDALMetaData.SelectTableRows(ref rdtTables, vstrTableNamePrefix);
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads a single table's entry by exact name, through SelectTableRow rather than the
        /// prefix search.
        /// </summary>
        public bool GetTable(ref DataTable rdtTables, string vstrTableName)
        {
            bool blnReturn = true;
            clsDALMetaData clsDALMetaData = new clsDALMetaData();
            try
            {
                blnReturn = clsDALMetaData.SelectTableRow(ref rdtTables, vstrTableName);
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fills rdtTables with the field definitions of vstrTableName. Despite the parameter name,
        /// the rows describe columns, not tables.
        /// </summary>
        public bool GetTableFields(ref DataTable rdtTables, string vstrTableName)
        {
            bool blnReturn = true;
            clsDALMetaData clsDALMetaData = new clsDALMetaData();
            try
            {
                blnReturn = clsDALMetaData.SelectTableFieldsDefinition(ref rdtTables, vstrTableName);
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Lists views for a name prefix, delegated to SelectViewRows.
        /// </summary>
        public bool GetViews(ref DataTable rdtViews, string strViewNamePrefix)
        {
            bool blnReturn = true;
            clsDALMetaData clsDALMetaData = new clsDALMetaData();
            try
            {
                blnReturn = clsDALMetaData.SelectViewRows(ref rdtViews, strViewNamePrefix);
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fetches one view's definition with no exclusion check.
        /// </summary>
        public bool GetViewDefinition(ref DataTable rdtViewDefinition, string vstrViewName)
        {
            bool blnReturn = true;
            clsDALMetaData clsDALMetaData = new clsDALMetaData();
            try
            {
                blnReturn = clsDALMetaData.SelectViewDefinition(ref rdtViewDefinition, vstrViewName);
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Returns false without querying when vstrViewName is in lsViewsToExclude, leaving
        /// rdtViewDefinition unchanged. List.Contains compares strings ordinally and
        /// case-sensitively, so excluding "vwA" does not exclude "VWA". A null list raises
        /// NullReferenceException, which is rethrown.
        /// </summary>
        public bool GetViewDefinition(ref DataTable rdtViewDefinition, string vstrViewName, List<string> lsViewsToExclude)
        {
            bool blnReturn = true;
            clsDALMetaData clsDALMetaData = new clsDALMetaData();
            try
            {
                if (!lsViewsToExclude.Contains(vstrViewName))
                {
                    blnReturn = clsDALMetaData.SelectViewDefinition(ref rdtViewDefinition, vstrViewName); 
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// The rows returned here, read through their COLUMN_NAME field, drive the copy in
        /// CopyTableObjectValues.
        /// </summary>
        public bool GetTableDefinition(ref DataTable rdtTableDefinition, string vstrTableName)
        {
            bool blnReturn = true;
            clsDALMetaData clsDALMetaData = new clsDALMetaData();
            try
            {
                blnReturn = clsDALMetaData.SelectTableDefinition(ref rdtTableDefinition, vstrTableName);
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Looks up the definition of one column of one table into rdtTables.
        /// </summary>
        public bool GetField(ref DataTable rdtTables, string vstrTableName, string vstrFieldname)
        {
            bool blnReturn = true;
            clsDALMetaData clsDALMetaData = new clsDALMetaData();
            try
            {
                blnReturn = clsDALMetaData.SelectFieldDefinition(ref rdtTables, vstrTableName, vstrFieldname);
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Copies values from rdrSource to rdrTarget for each column that the table definition
        /// lists, leaving out key columns. Both rows are passed by ref, but only their contents
        /// change.
        /// </summary>
        public bool CopyTableObjectValues(string vstrTableName, ref DataRow rdrSource, ref DataRow rdrTarget)
        {
            bool blnReturn = true;
            DataTable dtTableDefinition = new DataTable();
            string strColumnName = "";
            try
            {
                // If the definition comes back with no rows, the loop does nothing and the method
                // returns true.
                this.GetTableDefinition(ref dtTableDefinition, vstrTableName);
                foreach (DataRow row in dtTableDefinition.Rows)
                {
                    strColumnName = row["COLUMN_NAME"].ToString();
                    // An ordinal, case-sensitive prefix test keeps primary and foreign keys out of
                    // the copy. For columns lngPKEmployee, strName, lngFKDepartment and curAmount,
                    // only strName and curAmount are copied, while a column named "LNGPKx" would
                    // still be copied.
                    if (!strColumnName.StartsWith("lngPK", StringComparison.Ordinal) && !strColumnName.StartsWith("lngFK", StringComparison.Ordinal))
                    {
                        try
                        {
                            rdrTarget[strColumnName] = rdrSource[strColumnName];
                        }
                        catch (Exception ex)
                        {
                            // An error whose message contains "does not belong to table " plus
                            // vstrTableName, as DataRow raises for a column missing from a row's
                            // table, is ignored, so that column is skipped. Any other error stops
                            // the copy. This depends on the message text and on the row's
                            // DataTable being named vstrTableName.
                            if (!ex.Message.Contains("does not belong to table " + vstrTableName))
                            {
                                blnReturn = false;
                                throw ex;
                            }
                        }
                    }
                }
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception exception)
            {
                // Errors passed on from the inner block end up here and are thrown again.
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }
    }
}
