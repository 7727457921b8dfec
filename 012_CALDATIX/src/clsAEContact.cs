/*
 * Wraps data access for AEContact rows. Each public method builds a fresh clsDALAEContact, passes
 * its arguments straight through and returns the Boolean the DAL gives back, so no state survives
 * between calls. InsertRow and UpdateRow first run clsAEContactValidate against the caller's
 * message list, and they reach the DAL only when it passes. SaveRow skips validation and picks
 * insert or update from the row's key. Overloads that take a SqlConnection and SqlTransaction hand
 * both on unchanged, so the caller opens, commits and rolls them back, and every exception is
 * rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    public class clsAEContact
    {
        #region Basic Function calls ((SelectRow), SelectRows, DeleteRow, DeleteRows, InsertRow, UpdateRow, SaveRow)

        #region Basic SelectRow(s)

        /// <summary>
        /// Reads one row by vintPK. rdtAEContact is passed by ref, so the DAL call can fill the
        /// caller's table or replace the reference, and its Boolean becomes the result.
        /// </summary>
        public Boolean GetAEContactRow
              (
               Int32 vintPK,
               ref dstAEContact.tblAEContactDataTable rdtAEContact
              )
        {
            Boolean blnSuccessful = true;
            clsDALAEContact dalAEContact = new clsDALAEContact();

            try
            {
                blnSuccessful = dalAEContact.SelectRow(vintPK, ref rdtAEContact);
            }

            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            // This is reached only when no exception escaped, because both catch blocks rethrow. A
            // false result therefore always comes from the DAL.
            return blnSuccessful;
        }

        /// <summary>
        /// Follows the same pattern as the single-row read but takes no key, so SelectRows alone
        /// decides which rows land in rdtAEContact.
        /// </summary>
        public Boolean GetAEContactRows
              (
               ref dstAEContact.tblAEContactDataTable rdtAEContact
              )
        {
            Boolean blnSuccessful = true;
            clsDALAEContact dalAEContact = new clsDALAEContact();


            try
            {
                blnSuccessful = dalAEContact.SelectRows(ref rdtAEContact);
            }
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; } 

            return blnSuccessful;
        }

        #endregion

        #region Basic DeleteRow(s)

        /// <summary>
        /// Deletes by primary key with no validation step and no message list, and returns the DAL
        /// result as it is.
        /// </summary>
        public Boolean DeleteAEContactRow
              (
               Int32 vintPK
              )
        {
            Boolean blnSuccessful = true;
            clsDALAEContact dalAEContact = new clsDALAEContact();

            //Delete the main Database Record
            try
            {
                blnSuccessful = dalAEContact.DeleteRow(vintPK);
            }
            
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        /// <summary>
        /// Takes no filter argument, so the scope of the delete is set entirely inside
        /// clsDALAEContact.DeleteRows.
        /// </summary>
        public Boolean DeleteAEContactRows()
        {
            Boolean blnSuccessful = true;
            clsDALAEContact dalAEContact = new clsDALAEContact();

            try
            {
                blnSuccessful = dalAEContact.DeleteRows();
            }
            
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        #endregion

        #region Basic InsertRow(s)

        /// <summary>
        /// Validation gates the insert. ValidateAEContact gets rlsBLLMessage by ref, and when it
        /// returns false the DAL is never called and this method returns false, leaving the
        /// messages for the caller. rintPKRowJustInserted reaches the DAL insert by ref.
        /// </summary>
        public Boolean InsertRow
              (
               dstAEContact.tblAEContactRow vdrAEContact,
               ref Int32 rintPKRowJustInserted,
               ref List<clsBLLMessage> rlsBLLMessage
              )
        {
            Boolean blnSuccessful = true;
            clsDALAEContact dalAEContact = new clsDALAEContact();
            clsAEContactValidate valAEContact = new clsAEContactValidate();

            try
            {
                //Validate the Data
                if (valAEContact.ValidateAEContact(vdrAEContact, ref rlsBLLMessage))
                {
                    //Insert the main Database Record

                    blnSuccessful = dalAEContact.InsertRow(vdrAEContact, ref rintPKRowJustInserted);
                }
                else { blnSuccessful = false; }
            }
            
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        /// <summary>
        /// Keeps the same validate-then-insert order as the overload above, but the insert runs on
        /// the caller's rcnn and rtrn. Nothing here commits or rolls back, so after a false result
        /// or an exception the caller must end the transaction.
        /// </summary>
        public Boolean InsertRow
              (
               dstAEContact.tblAEContactRow vdrAEContact,
               ref Int32 rintPKRowJustInserted,
               ref List<clsBLLMessage> rlsBLLMessage,
               ref SqlConnection rcnn,
               ref SqlTransaction rtrn
              )
        {
            Boolean blnSuccessful = true;
            clsDALAEContact dalAEContact = new clsDALAEContact();
            clsAEContactValidate valAEContact = new clsAEContactValidate();

            try
            {
                //Validate the Data
                if (valAEContact.ValidateAEContact(vdrAEContact, ref rlsBLLMessage))
                {
                    //Insert the main Database Record

                    blnSuccessful = dalAEContact.InsertRow(vdrAEContact, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else { blnSuccessful = false; }
            }
            
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        #endregion

        #region Basic UpdateRow(s)

        /// <summary>
        /// Calls the DAL update only after ValidateAEContact passes. A failed check writes nothing
        /// and returns false.
        /// </summary>
        public Boolean UpdateRow
              (
                  dstAEContact.tblAEContactRow vdrAEContact, 
                  ref List<clsBLLMessage> rlsBLLMessage
              )
        {
            Boolean blnSuccessful = true;
            clsDALAEContact dalAEContact = new clsDALAEContact();
            clsAEContactValidate valAEContact = new clsAEContactValidate();

            try
            {

                //Validate the Data
                if (valAEContact.ValidateAEContact(vdrAEContact, ref rlsBLLMessage))
                {
                    // The DAL receives the whole row, key included, and takes no separate key
                    // argument.
                    blnSuccessful = dalAEContact.UpdateRow(vdrAEContact);
                }
                else { blnSuccessful = false; }
            }
            
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        /// <summary>
        /// Validates and updates as in the overload above, with rcnn and rtrn passed by ref so that
        /// the write joins the caller's transaction.
        /// </summary>
        public Boolean UpdateRow
              (
               dstAEContact.tblAEContactRow vdrAEContact,
               ref List<clsBLLMessage> rlsBLLMessage,
               ref SqlConnection rcnn,
               ref SqlTransaction rtrn
              )
        {
            Boolean blnSuccessful = true;
            clsDALAEContact dalAEContact = new clsDALAEContact();
            clsAEContactValidate valAEContact = new clsAEContactValidate();


            try
            {

                //Validate the Data
                if (valAEContact.ValidateAEContact(vdrAEContact, ref rlsBLLMessage))
                {
                    blnSuccessful = dalAEContact.UpdateRow(vdrAEContact, ref rcnn, ref rtrn);
                }
                else { blnSuccessful = false; }
            }
            
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        #endregion

        #region Basic SaveRow(s) - use this if you dont know if the incoming data is a New (INSERT) or Edit (UPDATE)

        /// <summary>
        /// Picks the path from lngPKAEContact: a key of 42 goes to UpdateRow, while 0 or a negative
        /// key goes to InsertRow. No validator runs on either path, and rlsBLLMessage is neither
        /// read nor changed.
        /// </summary>
        public Boolean SaveRow
              (
               dstAEContact.tblAEContactRow vdrAEContact,
               ref Int32 rintPKRowJustInserted,
               ref List<clsBLLMessage> rlsBLLMessage
              )
        {
            Boolean blnSuccessful = true;
            clsDALAEContact dalAEContact = new clsDALAEContact();

            try
            {
                // The update branch never touches rintPKRowJustInserted, so it holds a
                // DAL-supplied value only when the key was not positive.
                if (vdrAEContact.lngPKAEContact > 0) { blnSuccessful = dalAEContact.UpdateRow(vdrAEContact); }
                else { blnSuccessful = dalAEContact.InsertRow(vdrAEContact, ref rintPKRowJustInserted); }
            }
            
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        /// <summary>
        /// Applies the same key test as the overload above, with both branches running on the
        /// caller's rcnn and rtrn and again without validation.
        /// </summary>
        public Boolean SaveRow
              (
               dstAEContact.tblAEContactRow vdrAEContact,
               ref Int32 rintPKRowJustInserted,
               ref List<clsBLLMessage> rlsBLLMessage,
               ref SqlConnection rcnn,
               ref SqlTransaction rtrn
              )
        {
            Boolean blnSuccessful = true;
            clsDALAEContact dalAEContact = new clsDALAEContact();


            try
            {
                if (vdrAEContact.lngPKAEContact > 0) { blnSuccessful = dalAEContact.UpdateRow(vdrAEContact, ref rcnn, ref rtrn); }
                else { blnSuccessful = dalAEContact.InsertRow(vdrAEContact, ref rintPKRowJustInserted, ref rcnn, ref rtrn); }
            }
            
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        #endregion

        #endregion
        #region SelectRows

        /// <summary>
        /// Fetches the rows that match foreign key vintFK through SelectByFKLUTitle into the table
        /// the caller passes by ref.
        /// </summary>
        public Boolean GetRowsByFKLUTitle
        (
            Int32 vintFK,
            ref dstAEContact.tblAEContactDataTable rdtAEContact
        )
        {
            Boolean blnSuccessful = true;
            clsDALAEContact dalAEContact = new clsDALAEContact();

            try
            {
                blnSuccessful = dalAEContact.SelectByFKLUTitle(vintFK, ref rdtAEContact);
            }
            
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }
        /// <summary>
        /// Works like the LUTitle lookup but filters through SelectByFKCompany.
        /// </summary>
        public Boolean GetRowsByFKCompany
              (
             Int32 vintFK,
             ref dstAEContact.tblAEContactDataTable rdtAEContact)
        {
            Boolean blnSuccessful = true;
            clsDALAEContact dalAEContact = new clsDALAEContact();

            try
            {
                blnSuccessful = dalAEContact.SelectByFKCompany(vintFK, ref rdtAEContact);
            }
            
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }
  
        #endregion

        #region DeleteRows

        /// <summary>
        /// Deletes rows by foreign key vintFK through DeleteByFKLUTitle without validation,
        /// returning the DAL result unchanged.
        /// </summary>
        public Boolean DeleteRowsByFKLUTitle(Int32 vintFK)
        {
            Boolean blnSuccessful = true;
            clsDALAEContact dalAEContact = new clsDALAEContact();

            try
            {
                blnSuccessful = dalAEContact.DeleteByFKLUTitle(vintFK);
            }
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }
        /// <summary>
        /// Mirrors the LUTitle delete for the company key and, like it, takes no connection or
        /// transaction arguments.
        /// </summary>
        public Boolean DeleteRowsByFKCompany(Int32 vintFK)
        {
            Boolean blnSuccessful = true;
            clsDALAEContact dalAEContact = new clsDALAEContact();

            try
            {
                blnSuccessful = dalAEContact.DeleteByFKCompany(vintFK);
            }
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }
        #endregion
    }
}
