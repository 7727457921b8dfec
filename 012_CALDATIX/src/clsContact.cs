/*
 * Business-layer wrapper for contact rows over clsDALContact. Every method creates a fresh
 * data-access object, and insert and update also create a clsContactValidate; each forwards its
 * arguments and returns the data layer's boolean. The class keeps no state, so calls can come in
 * any order. Inserts and updates reach the data layer only after the validator returns true, while
 * SaveRow chooses update or insert from lngPKContact without validating. Overloads that take a
 * SqlConnection and SqlTransaction pass them by ref to the matching data-layer call. Both catch
 * blocks rethrow, so failures surface as exceptions, and false means the validator or the data
 * layer refused.
 */
using System;
using static BELNETIX.dstContact;
using BELNETIX;
using System.Data.SqlClient;
using System.Collections.Generic;


namespace CALDATIX
{
    public class clsContact
    {
        /// <summary>
        /// Fills the caller's table through the data layer's bureau select, which decides which
        /// contacts count as bureaus. The table is passed by ref, so the data layer may hand back a
        /// different instance.
        /// </summary>
        public bool GetContactBureauRows(ref tblContactDataTable rdtContact)
        {
            bool blnSuccess = true;
            clsDALContact clsDALContact = new clsDALContact();

            try
            {
                blnSuccess = clsDALContact.SelectBureaus(ref rdtContact);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Loads one contact by primary key into the caller's table and returns the data layer's
        /// boolean.
        /// </summary>
        public bool GetContactRow(int vintPK, ref tblContactDataTable rdtContact)
        {
            bool blnSuccess = true;
            clsDALContact clsDALContact = new clsDALContact();

            try
            {
                blnSuccess = clsDALContact.SelectRow(vintPK, ref rdtContact);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }





        /// <summary>
        /// No filter is passed, so the data layer's SelectRows alone decides which rows come back.
        /// </summary>
        public bool GetContactRows(ref tblContactDataTable rdtContact)
        {
            bool blnSuccess = true;
            clsDALContact clsDALContact = new clsDALContact();

            try
            {
                blnSuccess = clsDALContact.SelectRows(ref rdtContact);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes one contact by key, with no validation or existence check here, and passes back
        /// whatever DeleteRow returns.
        /// </summary>
        public bool DeleteContactRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALContact clsDALContact = new clsDALContact();
            try
            {
                blnSuccess = clsDALContact.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Takes no key, so the rows affected depend only on the data layer's DeleteRows.
        /// </summary>
        public bool DeleteContactRows()
        {
            bool blnSuccess = true;
            clsDALContact clsDALContact = new clsDALContact();
            try
            {
                blnSuccess = clsDALContact.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Validation gates the insert: when the validator returns false, the data layer is never
        /// called, the method returns false, and rintPKRowJustInserted keeps the value the caller
        /// passed in.
        /// </summary>
        public bool InsertRow(tblContactRow vdrContact, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALContact clsDALContact = new clsDALContact();
            clsContactValidate clsContactValidate = new clsContactValidate();

            try
            {
                // The validator receives the caller's list by ref, so any entries it adds, or any
                // list it puts in its place, reach the caller even after a false return.
                if (clsContactValidate.ValidateContact(vdrContact, ref rlsBLLMessage) == true)
                {

                    blnSuccess = clsDALContact.InsertRow(vdrContact, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }




        /// <summary>
        /// Uses the same gate as the insert above, but the caller's open connection and transaction
        /// go by ref to the data layer's overload, and this method neither opens, commits nor rolls
        /// back anything.
        /// </summary>
        public bool InsertRow(tblContactRow vdrContact,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALContact clsDALContact = new clsDALContact();
            clsContactValidate clsContactValidate = new clsContactValidate();

            try
            {
                if (clsContactValidate.ValidateContact(vdrContact, ref rlsBLLMessage) == true)
                {
                    blnSuccess = clsDALContact.InsertRow(vdrContact,
                        ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }





        /// <summary>
        /// Validation gates the update: a false from ValidateContact skips UpdateRow, and the
        /// method returns false without any database call.
        /// </summary>
        public bool UpdateRow(tblContactRow vdrContact,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALContact clsDALContact = new clsDALContact();
            clsContactValidate clsContactValidate = new clsContactValidate();

            try
            {
                if (clsContactValidate.ValidateContact(vdrContact, ref rlsBLLMessage) == true)
                {

                    blnSuccess = clsDALContact.UpdateRow(vdrContact);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Uses the same gate for a transactional update, with rcnn and rtrn passed to the data
        /// layer's matching UpdateRow.
        /// </summary>
        public bool UpdateRow(tblContactRow vdrContact, ref List<clsBLLMessage> rlsBLLMessage,
                ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALContact clsDALContact = new clsDALContact();
            clsContactValidate clsContactValidate = new clsContactValidate();

            try
            {
                if (clsContactValidate.ValidateContact(vdrContact, ref rlsBLLMessage) == true)
                {

                    blnSuccess = clsDALContact.UpdateRow(vdrContact, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Decides between update and insert from the key and, unlike InsertRow and UpdateRow, runs
        /// no validator first, so the row reaches the data layer as given.
        /// </summary>
        public bool SaveRow(tblContactRow vdrContact, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALContact clsDALContact = new clsDALContact();

            try
            {
                // For example, a contact with lngPKContact 7 is updated and rintPKRowJustInserted
                // is left alone, while one with 0 or a negative key is inserted, with
                // rintPKRowJustInserted handed by ref to InsertRow.
                if (vdrContact.lngPKContact > 0)
                {
                    blnSuccess = clsDALContact.UpdateRow(vdrContact);
                }
                else
                {
                    blnSuccess = clsDALContact.InsertRow(vdrContact, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Applies the same key test as the overload above, and passes the caller's connection and
        /// transaction by ref to whichever data-layer call runs.
        /// </summary>
        public bool SaveRow(tblContactRow vdrContact, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALContact clsDALContact = new clsDALContact();

            try
            {

                if (vdrContact.lngPKContact > 0)
                {
                    blnSuccess = clsDALContact.UpdateRow(vdrContact, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = clsDALContact.InsertRow(vdrContact, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Passes a title foreign key to the data layer's select, and the matching rows land in the
        /// caller's table.
        /// </summary>
        public bool GetRowsByFKLUTitle(int vintFK, ref tblContactDataTable rdtContact)
        {
            bool blnSuccess = true;
            clsDALContact clsDALContact = new clsDALContact();

            try
            {
                blnSuccess = clsDALContact.SelectByFKLUTitle(vintFK, ref rdtContact);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes the contacts that the data layer's DeleteByFKLUTitle matches to the given title
        /// key, and returns its result.
        /// </summary>
        public bool DeleteRowsByFKLUTitle(int vintFK)
        {
            bool blnSuccess = true;
            clsDALContact clsDALContact = new clsDALContact();

            try
            {
                blnSuccess = clsDALContact.DeleteByFKLUTitle(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }



    }
}
