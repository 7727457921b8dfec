/*
 * Decides whether a planned-resource row may be inserted by looking only at the message list. The
 * row itself is not read, so the result is true for an empty list and false once any message is
 * present.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsPlannedResourceValidate
    {
        public bool ValidatePlannedResource(dstPlannedResource.tblPlannedResourceRow vdrPlannedResource, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnValidPlannedResource = true;

            try
            {
                if (rlsBLLMessage.Count > 0)
                {
                    blnValidPlannedResource = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnValidPlannedResource = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnValidPlannedResource = false;
                throw ex;
            }

            return blnValidPlannedResource;
        }
    }
}
