/*
 * Business-layer front for PlannedResource rows, delegating every read and write to a new
 * clsDALPlannedResource created inside each call. Inserts and updates run
 * clsPlannedResourceValidate first and go ahead only on a true result. SaveRow chooses between
 * update and insert by testing whether lngPKPlannedResource is positive. Overloads taking
 * SqlConnection and SqlTransaction pass them through so a write can join work the caller already
 * has open. The class has no fields, so its methods share no state.
 */
using System;
using System.Data.SqlClient;
using System.Windows.Forms;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsPlannedResource
    {
        /// <summary>
        /// Reads one row by primary key. The table reference is passed by ref, so the DAL's
        /// SelectRow decides what the caller ends up holding.
        /// </summary>
        public Boolean GetPlannedResourceRow(int vintPK, ref dstPlannedResource.tblPlannedResourceDataTable rdtPlannedResource)
        {
            Boolean blnRetValue = true;
            clsDALPlannedResource objPlannedResource = new clsDALPlannedResource();

            try
            {
                // Each catch below rethrows, so a false here can only be the DAL's answer, never a
                // swallowed exception.
                blnRetValue = objPlannedResource.SelectRow(vintPK, ref rdtPlannedResource);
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

        /// <summary>
        /// Takes no filter and returns what the DAL's SelectRows yields in rdtPlannedResource.
        /// </summary>
        public Boolean GetPlannedResourceRows(ref dstPlannedResource.tblPlannedResourceDataTable rdtPlannedResource)
        {
            Boolean blnRetValue = true;
            clsDALPlannedResource objPlannedResource = new clsDALPlannedResource();

            try
            {
                blnRetValue = objPlannedResource.SelectRows(ref rdtPlannedResource);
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

        /// <summary>
        /// Deletes one row by primary key and passes the DAL's result straight through.
        /// </summary>
        public Boolean DeletePlannedResourceRow(int vintPK)
        {
            Boolean blnRetValue = true;
            clsDALPlannedResource objPlannedResource = new clsDALPlannedResource();

            try
            {
                blnRetValue = objPlannedResource.DeleteRow(vintPK);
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

        /// <summary>
        /// Takes no key. The DAL's DeleteRows alone determines which rows go, and its Boolean is
        /// returned unchanged.
        /// </summary>
        public Boolean DeletePlannedResourceRows()
        {
            Boolean blnRetValue = true;
            clsDALPlannedResource objPlannedResource = new clsDALPlannedResource();

            try
            {
                blnRetValue = objPlannedResource.DeleteRows();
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

        /// <summary>
        /// Validate-then-insert without a caller transaction. Messages gathered by the validator
        /// are left in rlsBLLMessage for the caller to show or inspect.
        /// </summary>
        public Boolean InsertRow(dstPlannedResource.tblPlannedResourceRow vdrPlannedResource, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;
            clsDALPlannedResource objPlannedResource = new clsDALPlannedResource();
            clsPlannedResourceValidate vObj = new clsPlannedResourceValidate();

            try
            {
                // When validation fails, the DAL is never called and rintPKRowJustInserted keeps
                // the value the caller passed in.
                if (vObj.ValidatePlannedResource(vdrPlannedResource, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted goes to the DAL by ref, so any key it assigns there is
                    // visible to the caller.
                    blnRetValue = objPlannedResource.InsertRow(vdrPlannedResource, ref rintPKRowJustInserted);
                }
                else
                {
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

        /// <summary>
        /// Transactional insert. Validation happens first, then rcnn and rtrn go to the DAL; this
        /// method leaves opening, committing and rolling back to others.
        /// </summary>
        public Boolean InsertRow(dstPlannedResource.tblPlannedResourceRow vdrPlannedResource, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetValue = true;
            clsDALPlannedResource objPlannedResource = new clsDALPlannedResource();
            clsPlannedResourceValidate vObj = new clsPlannedResourceValidate();

            try
            {
                if (vObj.ValidatePlannedResource(vdrPlannedResource, ref rlsBLLMessage))
                {
                    // Reached only on a true validation result, so rtrn is never handed to the DAL
                    // for a row that failed the check.
                    blnRetValue = objPlannedResource.InsertRow(vdrPlannedResource, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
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

        /// <summary>
        /// Validates the row, then updates it. There is no separate key argument; the DAL works
        /// from the row itself.
        /// </summary>
        public Boolean UpdateRow(dstPlannedResource.tblPlannedResourceRow vdrPlannedResource, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;
            clsDALPlannedResource objPlannedResource = new clsDALPlannedResource();
            clsPlannedResourceValidate vObj = new clsPlannedResourceValidate();

            try
            {
                if (vObj.ValidatePlannedResource(vdrPlannedResource, ref rlsBLLMessage))
                {
                    // A false from here and a false from the validation branch look the same to
                    // the caller, apart from any messages added to rlsBLLMessage.
                    blnRetValue = objPlannedResource.UpdateRow(vdrPlannedResource);
                }
                else
                {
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

        /// <summary>
        /// Transactional update with the same validation gate, passing rcnn and rtrn through to the
        /// DAL's UpdateRow.
        /// </summary>
        public Boolean UpdateRow(dstPlannedResource.tblPlannedResourceRow vdrPlannedResource, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetValue = true;
            clsDALPlannedResource objPlannedResource = new clsDALPlannedResource();
            clsPlannedResourceValidate vObj = new clsPlannedResourceValidate();

            try
            {
                if (vObj.ValidatePlannedResource(vdrPlannedResource, ref rlsBLLMessage))
                {
                    blnRetValue = objPlannedResource.UpdateRow(vdrPlannedResource, ref rcnn, ref rtrn);
                }
                else
                {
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

        /// <summary>
        /// Upsert without validation. The key column alone decides which DAL write runs.
        /// </summary>
        public Boolean SaveRow(dstPlannedResource.tblPlannedResourceRow vdrPlannedResource, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;
            clsDALPlannedResource objPlannedResource = new clsDALPlannedResource();

            try
            {
                // Example: lngPKPlannedResource = 7 takes the update branch, while 0 or a negative
                // value takes the insert branch. A DBNull key makes the typed-row accessor throw,
                // and the exception is rethrown below.
                if (vdrPlannedResource.lngPKPlannedResource > 0)
                {
                    blnRetValue = objPlannedResource.UpdateRow(vdrPlannedResource);
                }
                else
                {
                    // Only this branch can change rintPKRowJustInserted; an update leaves it as
                    // supplied.
                    blnRetValue = objPlannedResource.InsertRow(vdrPlannedResource, ref rintPKRowJustInserted);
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

        /// <summary>
        /// Same key test as the non-transactional SaveRow, with rcnn and rtrn forwarded to
        /// whichever write is chosen.
        /// </summary>
        public Boolean SaveRow(dstPlannedResource.tblPlannedResourceRow vdrPlannedResource, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetValue = true;
            clsDALPlannedResource objPlannedResource = new clsDALPlannedResource();

            try
            {
                if (vdrPlannedResource.lngPKPlannedResource > 0)
                {
                    blnRetValue = objPlannedResource.UpdateRow(vdrPlannedResource, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = objPlannedResource.InsertRow(vdrPlannedResource, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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

        /// <summary>
        /// Fetches the rows whose FKUser value equals vintFK into rdtPlannedResource via the DAL's
        /// SelectByFKUser.
        /// </summary>
        public Boolean GetRowsByFKUser(int vintFK, ref dstPlannedResource.tblPlannedResourceDataTable rdtPlannedResource)
        {
            Boolean blnRetValue = true;
            clsDALPlannedResource objPlannedResource = new clsDALPlannedResource();

            try
            {
                blnRetValue = objPlannedResource.SelectByFKUser(vintFK, ref rdtPlannedResource);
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

        /// <summary>
        /// Deletes by FKUser value with no validation and no caller transaction, returning the
        /// DAL's Boolean unchanged.
        /// </summary>
        public Boolean DeleteRowsByFKUser(int vintFK)
        {
            Boolean blnRetValue = true;
            clsDALPlannedResource objPlannedResource = new clsDALPlannedResource();

            try
            {
                blnRetValue = objPlannedResource.DeleteByFKUser(vintFK);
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
