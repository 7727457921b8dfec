/*
 * Business-layer wrapper for contact-type rows. Each public method creates a fresh
 * clsDALContactType, and the write methods also create a fresh clsContactTypeValidate; the method
 * then forwards to the matching data-layer call and returns its boolean. Reads, deletes and the
 * foreign-key lookup go straight to the data layer. Inserts, updates and saves run the validator
 * first and reach the database only when it returns true. No state is kept between calls, and each
 * write comes in two forms: one without connection arguments, and one that passes a
 * caller-supplied SqlConnection and SqlTransaction through by reference.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using DraleRix;
using BELNETIX;
using CALLENEX;
using Newtonsoft.Json;

namespace CALDATIX
{
    /// <summary>
    /// Declares no fields, so any instance serves as well as another and calls can come in any
    /// order; results travel back only through return values and ref parameters.
    /// </summary>
    public class clsContactType

    {
        /// <summary>
        /// Fills rdtContactType through the data layer's SelectRow for key vintPK and returns that
        /// call's result; the table is passed by reference, so the data layer may replace it as
        /// well as fill it.
        /// </summary>
        public bool GetContactTypeRow(Int32 vintPK, ref dstContactType.tblContactTypeDataTable rdtContactType)
        {
            bool blnRtn = true;
            clsDALContactType ODALContactType = new clsDALContactType();

            // Both handlers below rethrow, so callers get either a boolean produced by the data
            // layer or the exception itself, never a false caused by an error.
            try
            {
                blnRtn = ODALContactType.SelectRow(vintPK, ref rdtContactType);
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// Same flow as GetContactTypeRow but with no key argument; the selection is whatever
        /// SelectRows returns.
        /// </summary>
        public bool GetContactTypeRows(ref dstContactType.tblContactTypeDataTable rdtContactType)
        {
            bool blnRtn = true;
            clsDALContactType ODALContactType = new clsDALContactType();

            try
            {
                blnRtn = ODALContactType.SelectRows(ref rdtContactType);
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// Deletes by primary key vintPK; the returned boolean is exactly DeleteRow's result.
        /// </summary>
        public bool DeleteContactTypeRow(Int32 vintPK)
        {
            bool blnRtn = true;
            clsDALContactType ODALContactType = new clsDALContactType();

            try
            {
                blnRtn = ODALContactType.DeleteRow(vintPK);
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// No key or filter is passed, so nothing in this method narrows the scope of the data
        /// layer's DeleteRows.
        /// </summary>
        public bool DeleteContactTypeRows()
        {
            bool blnRtn = true;
            clsDALContactType ODALContactType = new clsDALContactType();

            try
            {
                blnRtn = ODALContactType.DeleteRows();
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// Validate-then-insert. rlsBLLError goes to the validator by reference so any messages it
        /// records reach the caller. rintPKRowJustInserted is passed by reference to the data-layer
        /// insert so that call can write the new key back.
        /// </summary>
        public bool InsertRow(dstContactType.tblContactTypeRow vdrContactType, ref Int32 rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnRtn = true;
            clsDALContactType ODALContactType = new clsDALContactType();
            clsContactTypeValidate OContactTypeValidate = new clsContactTypeValidate();

            try
            {
                // Validation gates the write: on false no database call is made, false is
                // returned, and rintPKRowJustInserted is left as the caller set it.
                if (OContactTypeValidate.ValidateContactType(vdrContactType, ref rlsBLLError))
                {
                    blnRtn = ODALContactType.InsertRow(vdrContactType, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }

            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// Transactional form of InsertRow. rcnn and rtrn are only forwarded to the data layer,
        /// never opened, committed or rolled back here, so the outcome of the unit of work stays
        /// with the caller.
        /// </summary>
        public bool InsertRow(dstContactType.tblContactTypeRow vdrContactType, ref Int32 rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLError, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALContactType ODALContactType = new clsDALContactType();
            clsContactTypeValidate OContactTypeValidate = new clsContactTypeValidate();

            try
            {
                if (OContactTypeValidate.ValidateContactType(vdrContactType, ref rlsBLLError))
                {
                    blnRtn = ODALContactType.InsertRow(vdrContactType, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }

            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// Validates the row, then updates it through the data layer; no key parameter is involved,
        /// and a failed validation returns false without a database call.
        /// </summary>
        public bool UpdateRow(dstContactType.tblContactTypeRow vdrContactType,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnRtn = true;
            clsDALContactType ODALContactType = new clsDALContactType();
            clsContactTypeValidate OContactTypeValidate = new clsContactTypeValidate();

            try
            {
                if (OContactTypeValidate.ValidateContactType(vdrContactType, ref rlsBLLError))
                {
                    blnRtn = ODALContactType.UpdateRow(vdrContactType);
                }
                else
                {
                    blnRtn = false;
                }

            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// Same gate as the UpdateRow above, but the update receives the caller's rcnn and rtrn,
        /// which this method only forwards.
        /// </summary>
        public bool UpdateRow(dstContactType.tblContactTypeRow vdrContactType,
            ref List<clsBLLMessage> rlsBLLError, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALContactType ODALContactType = new clsDALContactType();
            clsContactTypeValidate OContactTypeValidate = new clsContactTypeValidate();

            try
            {
                if (OContactTypeValidate.ValidateContactType(vdrContactType, ref rlsBLLError))
                {
                    blnRtn = ODALContactType.UpdateRow(vdrContactType, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }

            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// This save calls the validator first, applying the same checks as InsertRow and
        /// UpdateRow.
        /// </summary>
        public bool SaveRow(dstContactType.tblContactTypeRow vdrContactType, ref Int32 rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnRtn = true;
            clsDALContactType ODALContactType = new clsDALContactType();
            clsContactTypeValidate OContactTypeValidate = new clsContactTypeValidate();

            try
            {
                // The key is looked at only after validation passes. Example: lngPKContactType =
                // 12 takes the UpdateRow path and rintPKRowJustInserted is not passed on; 0 or any
                // negative value takes the InsertRow path.
                if (!OContactTypeValidate.ValidateContactType(vdrContactType, ref rlsBLLError))
                {
                    blnRtn = false;
                }
                else if (vdrContactType.lngPKContactType > 0)
                {
                    blnRtn = ODALContactType.UpdateRow(vdrContactType);
                }
                else
                {
                    blnRtn = ODALContactType.InsertRow(vdrContactType, ref rintPKRowJustInserted);
                }

            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// Transactional save with the same key rule and the same validation.
        /// </summary>
        public bool SaveRow(dstContactType.tblContactTypeRow vdrContactType, ref Int32 rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLError, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALContactType ODALContactType = new clsDALContactType();
            clsContactTypeValidate OContactTypeValidate = new clsContactTypeValidate();

            try
            {
                // Same three-way choice as the save above. A validation failure returns false, a
                // positive lngPKContactType updates, and anything else inserts; both data-layer
                // calls get rcnn and rtrn.
                if (!OContactTypeValidate.ValidateContactType(vdrContactType, ref rlsBLLError))
                {
                    blnRtn = false;
                }
                else if (vdrContactType.lngPKContactType > 0)
                {
                    blnRtn = ODALContactType.UpdateRow(vdrContactType, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = ODALContactType.InsertRow(vdrContactType, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// Fills rdtContactType with the rows SelectByFKContact returns for foreign key vintFK;
        /// like the other reads, it runs no validation.
        /// </summary>
        public bool GetRowsByFKContact(Int32 vintFK, ref dstContactType.tblContactTypeDataTable rdtContactType)
        {
            bool blnRtn = true;
            clsDALContactType ODALContactType = new clsDALContactType();

            try
            {
                blnRtn = ODALContactType.SelectByFKContact(vintFK, ref rdtContactType);
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
    }
}
