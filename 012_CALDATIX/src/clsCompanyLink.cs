/*
 * Business-layer entry point for company-link rows: nearly every method makes a fresh
 * clsDALCompanyLink, hands its arguments to the matching DAL call and returns that call's bool.
 * InsertRow and UpdateRow first run clsCompanyLinkValidate and skip the DAL when it fails, whereas
 * SaveRow picks insert or update from the row's primary key without validating. Each insert,
 * update and save has a second overload taking a caller's SqlConnection and SqlTransaction by ref,
 * leaving opening, commit and rollback to the caller. CreateCompanyLinkDefaultRow uses that path
 * to add a company's self-link. The class keeps no fields, so calls share no state.
 */
using System;
using System.Collections.Generic;
using System.Data.Odbc;
using System.Data.SqlClient;
using System.Data.OleDb;
using BELNETIX;

namespace CALDATIX
{
    public class clsCompanyLink
    {


        /// <summary>
        /// Looks up one company link by primary key vintPK through the DAL's SelectRow; results
        /// come back in rdtCompanyLink, which is passed by ref, and the method's bool is whatever
        /// the DAL returned.
        /// </summary>
        public bool GetCompanyLinkRow(int vintPK, ref dstCompanyLink.tblCompanyLinkDataTable rdtCompanyLink)
        {
            bool blnRetValue = true;

            clsDALCompanyLink objCompanyLink = new clsDALCompanyLink();

            // Both catch blocks rethrow, so database and other errors reach the caller as
            // exceptions rather than as a false return.
            try
            {
                blnRetValue = objCompanyLink.SelectRow(vintPK, ref rdtCompanyLink);

            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Same as GetCompanyLinkRow but with no key, so the DAL's SelectRows alone decides which
        /// rows fill rdtCompanyLink.
        /// </summary>
        public bool GetCompanyLinkRows(ref dstCompanyLink.tblCompanyLinkDataTable rdtCompanyLink)
        {
            bool blnRetValue = true;

            clsDALCompanyLink objCompanyLink = new clsDALCompanyLink();

            try
            {
                blnRetValue = objCompanyLink.SelectRows(ref rdtCompanyLink);

            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }




        /// <summary>
        /// Deletes the company link with primary key vintPK via the DAL and reports the DAL's
        /// result; no validation or message list is involved.
        /// </summary>
        public bool DeleteCompanyLinkRow(int vintPK)
        {
            bool blnRetValue = true;

            clsDALCompanyLink objCompanyLink = new clsDALCompanyLink();

            try
            {

                blnRetValue = objCompanyLink.DeleteRow(vintPK);
                    
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }



        /// <summary>
        /// Takes no key or filter, so the scope of the delete is set entirely by the DAL's
        /// DeleteRows.
        /// </summary>
        public bool DeleteCompanyLinkRows()
        {
            bool blnRetValue = true;

            clsDALCompanyLink objCompanyLink = new clsDALCompanyLink();

            try
            {

                blnRetValue = objCompanyLink.DeleteRows();
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Validates, then inserts: when the validator accepts vdrCompanyLink the DAL receives the
        /// row and rintPKRowJustInserted by ref for the new key; when it refuses, the DAL is never
        /// called, false is returned and rintPKRowJustInserted keeps the value the caller passed
        /// in.
        /// </summary>
        public bool InsertRow(dstCompanyLink.tblCompanyLinkRow vdrCompanyLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            clsDALCompanyLink objCompanyLink = new clsDALCompanyLink();

            clsCompanyLinkValidate objCompanyLinkValidate = new clsCompanyLinkValidate();


            try
            {
                // The caller's message list is handed to the validator by ref, so any messages it
                // records are visible to the caller after a false return.
                if (objCompanyLinkValidate.ValidateCompanyLink(vdrCompanyLink, ref rlsBLLMessage))
                {
                    blnRetValue = objCompanyLink.InsertRow(vdrCompanyLink, ref rintPKRowJustInserted); 
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Transactional variant of the insert above: identical validation, but the connection and
        /// transaction come from the caller and go straight to the DAL, and this method never
        /// opens, commits, rolls back or disposes them.
        /// </summary>
        public bool InsertRow(dstCompanyLink.tblCompanyLinkRow vdrCompanyLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;

            clsDALCompanyLink objCompanyLink = new clsDALCompanyLink();

            clsCompanyLinkValidate objCompanyLinkValidate = new clsCompanyLinkValidate();
            try
            {
                if (objCompanyLinkValidate.ValidateCompanyLink(vdrCompanyLink, ref rlsBLLMessage))
                {
                    blnRetValue = objCompanyLink.InsertRow(vdrCompanyLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Runs the same validator and, only if it passes, updates vdrCompanyLink through the DAL;
        /// this overload has no key output.
        /// </summary>
        public bool UpdateRow(dstCompanyLink.tblCompanyLinkRow vdrCompanyLink, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            clsDALCompanyLink objCompanyLink = new clsDALCompanyLink();

            clsCompanyLinkValidate objCompanyLinkValidate = new clsCompanyLinkValidate();

            try
            {
                if (objCompanyLinkValidate.ValidateCompanyLink(vdrCompanyLink, ref rlsBLLMessage))
                {
                    blnRetValue = objCompanyLink.UpdateRow(vdrCompanyLink);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Same validation-gated update, run on the caller's connection and transaction, which are
        /// passed through untouched.
        /// </summary>
        public bool UpdateRow(dstCompanyLink.tblCompanyLinkRow vdrCompanyLink, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;

            clsDALCompanyLink objCompanyLink = new clsDALCompanyLink();

            clsCompanyLinkValidate objCompanyLinkValidate = new clsCompanyLinkValidate();
            try
            {
                if (objCompanyLinkValidate.ValidateCompanyLink(vdrCompanyLink, ref rlsBLLMessage))
                {
                    blnRetValue = objCompanyLink.UpdateRow(vdrCompanyLink, ref rcnn,  ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }




        /// <summary>
        /// Upsert without a validator: lngPKCompanyLink alone decides whether the DAL updates or
        /// inserts the row.
        /// </summary>
        public bool SaveRow(dstCompanyLink.tblCompanyLinkRow vdrCompanyLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            clsDALCompanyLink objCompanyLink = new clsDALCompanyLink();


            try
            {
                // A positive key is treated as an existing row: 17 leads to UpdateRow, while 0 or
                // a negative value such as -1 leads to InsertRow, the only path that hands
                // rintPKRowJustInserted to the DAL.
                if (vdrCompanyLink.lngPKCompanyLink > 0)
                {
                    blnRetValue = objCompanyLink.UpdateRow(vdrCompanyLink);
                }
                else
                {
                    blnRetValue = objCompanyLink.InsertRow(vdrCompanyLink, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }





        /// <summary>
        /// Transactional form of SaveRow with the same key rule; the caller's connection and
        /// transaction reach whichever DAL call is chosen.
        /// </summary>
        public bool SaveRow(dstCompanyLink.tblCompanyLinkRow vdrCompanyLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;

            clsDALCompanyLink objCompanyLink = new clsDALCompanyLink();


            try
            {
                if (vdrCompanyLink.lngPKCompanyLink > 0)
                {
                    blnRetValue = objCompanyLink.UpdateRow(vdrCompanyLink, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = objCompanyLink.InsertRow(vdrCompanyLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Fills rdtCompanyLink from the DAL's SelectByFKCompany using vintFK as the company
        /// foreign key value.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstCompanyLink.tblCompanyLinkDataTable rdtCompanyLink)
        {
            bool blnRetValue = true;
            clsDALCompanyLink objCompanyLink = new clsDALCompanyLink();
            try
            {
                blnRetValue = objCompanyLink.SelectByFKCompany(vintFK, ref rdtCompanyLink);
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;

        }

        /// <summary>
        /// Counterpart of GetRowsByFKCompany that filters on the linked-to company key instead,
        /// through SelectByFKCompanyLinkedTo.
        /// </summary>
        public bool GetRowsByFKCompanyLinkedTo(int vintFK, ref dstCompanyLink.tblCompanyLinkDataTable rdtCompanyLink)
        {
            bool blnRetValue = true;
            clsDALCompanyLink objCompanyLink = new clsDALCompanyLink();
            try
            {
                blnRetValue = objCompanyLink.SelectByFKCompanyLinkedTo(vintFK, ref rdtCompanyLink);
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;

        }

        /// <summary>
        /// Removes, through the DAL, the links selected by company key vintFK; the bool is the
        /// DAL's.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnRetValue = true;

            clsDALCompanyLink objCompanyLink = new clsDALCompanyLink();

            try
            {

                blnRetValue = objCompanyLink.DeleteByFKCompany(vintFK);

            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Like DeleteRowsByFKCompany but keyed on the linked-to company, via
        /// DeleteByFKCompanyLinkedTo.
        /// </summary>
        public bool DeleteRowsByFKCompanyLinkedTo(int vintFK)
        {
            bool blnRetValue = true;

            clsDALCompanyLink objCompanyLink = new clsDALCompanyLink();

            try
            {

                blnRetValue = objCompanyLink.DeleteByFKCompanyLinkedTo(vintFK);

            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Adds a link row whose company and linked-to company are both vintPKCompany, inside the
        /// caller's transaction rtrnCompany; the new link's key is not passed back, only the
        /// insert's bool.
        /// </summary>
        public bool CreateCompanyLinkDefaultRow(int vintPKCompany, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrnCompany)
        {
            bool blnRetValue = true;

            // A second clsCompanyLink instance runs the insert; the class holds no fields, so this
            // works the same as calling InsertRow on the current object.
            clsCompanyLink objCompanyLink = new clsCompanyLink();
            dstCompanyLink.tblCompanyLinkDataTable dtCompanyLink = new dstCompanyLink.tblCompanyLinkDataTable();
            dstCompanyLink.tblCompanyLinkRow drCompanyLink;
            int intPKRowJustInserted = 0;

            try
            {
                // NewRow returns a DataRow built for this table, hence the cast; the row is never
                // added to dtCompanyLink and only travels to InsertRow.
                drCompanyLink = (dstCompanyLink.tblCompanyLinkRow)dtCompanyLink.NewRow();

                // Both foreign keys get the same value, so the company links to itself:
                // vintPKCompany 12 yields lngFKCompany 12 and lngFKCompanyLinkedTo 12.
                drCompanyLink.lngFKCompany = vintPKCompany;
                drCompanyLink.lngFKCompanyLinkedTo = vintPKCompany;
                // Uses the validating transactional overload, so a validation failure returns
                // false without a DAL call, and any generated key stays in the local
                // intPKRowJustInserted.
                blnRetValue = objCompanyLink.InsertRow(drCompanyLink, ref intPKRowJustInserted,
                                                                ref rlsBLLMessage,
                                                                ref rcnn, ref rtrnCompany);

                
            }

            catch (SqlException)
            {
                // The caught exception is rethrown as is, and the caller still decides whether to
                // roll back rtrnCompany.
                blnRetValue = false;
                throw;
            }

            catch (Exception)
            {
                blnRetValue = false;
                throw;
            }

            return blnRetValue;
        }
    }
}
