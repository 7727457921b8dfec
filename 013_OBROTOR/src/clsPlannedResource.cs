/*
 * Reads the planned-resource table into the caller's typed DataTable and inserts single rows, each
 * insert gated by clsPlannedResourceValidate against the shared message list. Both methods return
 * the data-access result, and database and other exceptions propagate to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblPlannedResource in the target (2016/17) database: reads all rows of tblPlannedResource
    /// and inserts validated rows through QUAVOLIX.clsDALPlannedResource. Exceptions are rethrown.
    /// </summary>
    public class clsPlannedResource
    {
        public Boolean GetPlannedResourceRows(ref dstPlannedResource.tblPlannedResourceDataTable rdtPlannedResource)
        {
            Boolean blnRetValue = true;
            clsDALPlannedResource objDALPlannedResource = new clsDALPlannedResource();

            try
            {
                // The table is passed by ref, so the data-access call may fill it or replace it,
                // and its bool becomes the result unchanged.
                blnRetValue = objDALPlannedResource.SelectRows(ref rdtPlannedResource);
            }
            catch (SqlException SQLex)
            {
                blnRetValue = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }

            return blnRetValue;
        }

        public Boolean InsertRow(dstPlannedResource.tblPlannedResourceRow vdrPlannedResource, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;
            clsDALPlannedResource objDALPlannedResource = new clsDALPlannedResource();
            clsPlannedResourceValidate objPlannedResourceValidate = new clsPlannedResourceValidate();

            try
            {
                // Validation returns false when the message list is non-empty, so messages left in
                // a reused list block this insert too.
                if (objPlannedResourceValidate.ValidatePlannedResource(vdrPlannedResource, ref rlsBLLMessage))
                {
                    blnRetValue = objDALPlannedResource.InsertRow(vdrPlannedResource, ref rintPKRowJustInserted);
                }
                else
                {
                    // No row is written and rintPKRowJustInserted keeps its incoming value.
                    blnRetValue = false;
                }

            }
            catch (SqlException SQLex)
            {
                blnRetValue = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }

            return blnRetValue;
        }
    }
}
