/*
 * Business-layer wrapper around clsDALRTIDetails for rows of dstRTIDetails.tblRTIDetails. Every
 * method builds its own data-layer object, makes one call and returns that call's bool. InsertRow
 * and UpdateRow only write after clsRTIDetailsValidate accepts the row. SaveRow decides between
 * update and insert by the row's key without that check. Transactional overloads forward the
 * caller's connection and transaction by ref and never commit or roll back. Exceptions are
 * rethrown rather than turned into false.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX; 


namespace CALDATIX
{
    /// <summary>
    /// Stateless: there are no fields, so separate calls share nothing and need no particular
    /// order.
    /// </summary>
    public class clsRTIDetails
    {


        /// <summary>
        /// Fetches the row keyed by vintPK into rdtRTIDetails, which is passed by ref so the caller
        /// sees the table the data layer leaves behind.
        /// </summary>
        public bool GetRTIDetailsRow(int vintPK, ref dstRTIDetails.tblRTIDetailsDataTable rdtRTIDetails)
        {
            bool blnSuccessfull = true;
            clsDALRTIDetails
                ocldalRTIDetails = new clsDALRTIDetails(); 
            try
            {
                blnSuccessfull = ocldalRTIDetails.SelectRow(vintPK, ref rdtRTIDetails);
            }
            catch (SqlException SQLex) 
            {
                blnSuccessfull = false;
                // A SQL error is passed on, never reported as false, so false from these methods
                // only ever comes from a normal return.
                throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                throw ex; 
            }
            return blnSuccessfull;
        }

        /// <summary>
        /// Passes no filter to SelectRows; the by-ref table handoff and rethrow rules match
        /// GetRTIDetailsRow.
        /// </summary>
        public bool GetRTIDetailsRows(ref dstRTIDetails.tblRTIDetailsDataTable rdtRTIDetails)
        {
            bool blnSuccessfull = true;

            clsDALRTIDetails
                ocldalRTIDetails = new clsDALRTIDetails(); 
            try
            {
                blnSuccessfull = ocldalRTIDetails.SelectRows(ref rdtRTIDetails);
            }
            catch (SqlException SQLex)
            {
                blnSuccessfull = false; 
                 throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                throw ex; 
            }
            return blnSuccessfull;
        }
        
        /// <summary>
        /// Deletes by primary key with no prior check; a vintPK that matches nothing returns
        /// whatever the data layer reports.
        /// </summary>
        public bool DeleteRTIDetailsRow(int vintPK)
        {
            bool
                blnSuccessfull = true;
            clsDALRTIDetails 
                ocldalRTIDetails = new clsDALRTIDetails(); 
            try
            {

                blnSuccessfull = ocldalRTIDetails.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnSuccessfull = false; 
                throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                throw ex; 
            }
            return blnSuccessfull;
        }


        /// <summary>
        /// DeleteRows receives no argument, so nothing here narrows the delete the way the keyed
        /// and foreign-key variants do.
        /// </summary>
        public bool DeleteRTIDetailsRows()
        {
            bool
                blnSuccessfull = true;

            clsDALRTIDetails
                ocldalRTIDetails = new clsDALRTIDetails(); 
            try
            {
                blnSuccessfull = ocldalRTIDetails.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnSuccessfull = false; 
                throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                throw ex; 
            }
            return blnSuccessfull;
        }


        /// <summary>
        /// Runs the validator, and only on acceptance inserts without a caller transaction. On
        /// rejection the method returns false, and rintPKRowJustInserted is left as the caller set
        /// it.
        /// </summary>
        public bool InsertRow(dstRTIDetails.tblRTIDetailsRow vdrRTIDetails, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool
                blnSuccessfull = true;

            clsDALRTIDetails
                ocldalRTIDetails = new clsDALRTIDetails();
            clsRTIDetailsValidate
                oclsRTIDetailsValidate = new clsRTIDetailsValidate(); 

            try
            {
                // The validator alone receives rlsBLLMessage, so any messages the caller finds
                // come from this step, not from the data layer.
                if (oclsRTIDetailsValidate.ValidateRTIDetails(vdrRTIDetails, ref rlsBLLMessage))
                {
                    blnSuccessfull = ocldalRTIDetails.InsertRow(vdrRTIDetails, ref rintPKRowJustInserted);
                }
                else
                {
                    // False here is indistinguishable by value from a failed insert; the caller
                    // tells them apart through rlsBLLMessage.
                    blnSuccessfull = false; 
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessfull = false; 
                throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                throw ex; 
            }
            return blnSuccessfull;
        }


        /// <summary>
        /// Transactional insert: rcnn and rtrn go by ref to the data layer, and the transaction is
        /// left for the caller to finish.
        /// </summary>
        public bool InsertRow(dstRTIDetails.tblRTIDetailsRow vdrRTIDetails, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool
                blnSuccessfull = true;

            clsDALRTIDetails
                ocldalRTIDetails = new clsDALRTIDetails();
            clsRTIDetailsValidate
                oclsRTIDetailsValidate = new clsRTIDetailsValidate(); 

            try
            {
                if (oclsRTIDetailsValidate.ValidateRTIDetails(vdrRTIDetails, ref rlsBLLMessage))
                {
                    // Skipped entirely when validation fails, leaving the caller's transaction
                    // untouched.
                    blnSuccessfull = ocldalRTIDetails.InsertRow(vdrRTIDetails, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessfull = false; 
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessfull = false; 
                throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                throw ex; 
            }
            return blnSuccessfull;
        }


        /// <summary>
        /// Same validation gate as InsertRow; the data layer's UpdateRow receives only the row, so
        /// no key is returned.
        /// </summary>
        public bool UpdateRow(dstRTIDetails.tblRTIDetailsRow vdrRTIDetails, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool
                blnSuccessfull = true;

            clsDALRTIDetails
                ocldalRTIDetails = new clsDALRTIDetails();
            clsRTIDetailsValidate
                oclsRTIDetailsValidate = new clsRTIDetailsValidate(); 

            try
            {
                if (oclsRTIDetailsValidate.ValidateRTIDetails(vdrRTIDetails, ref rlsBLLMessage))
                {
                    blnSuccessfull = ocldalRTIDetails.UpdateRow(vdrRTIDetails);
                }
                else
                {
                    blnSuccessfull = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessfull = false; 
                throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                throw ex; 
            }
            return blnSuccessfull;
        }


        /// <summary>
        /// Validated update that runs on the caller's connection and transaction, both forwarded by
        /// ref.
        /// </summary>
        public bool UpdateRow(dstRTIDetails.tblRTIDetailsRow vdrRTIDetails, ref List<clsBLLMessage> rlsBLLMessage , ref SqlConnection rcnn , ref SqlTransaction rtrn)
        {
            bool
                blnSuccessfull = true;

            clsDALRTIDetails
                ocldalRTIDetails = new clsDALRTIDetails();
            clsRTIDetailsValidate
                oclsRTIDetailsValidate = new clsRTIDetailsValidate(); 

            try
            {
                if (oclsRTIDetailsValidate.ValidateRTIDetails(vdrRTIDetails, ref rlsBLLMessage))
                {

                    blnSuccessfull = ocldalRTIDetails.UpdateRow(vdrRTIDetails, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessfull = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessfull = false; 
                throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                throw ex; 
            }
            return blnSuccessfull;
        }


        /// <summary>
        /// Picks insert or update from the row's key and goes straight to the data layer; no
        /// validator call is made on this path.
        /// </summary>
        public bool SaveRow(dstRTIDetails.tblRTIDetailsRow vdrRTIDetails, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool
                blnSuccessfull = true;
            clsDALRTIDetails
                ocldalRTIDetails = new clsDALRTIDetails();
            try
            {
                // Strictly positive keys update and all others insert. For example,
                // lngPKRTIDetails = 5 goes to UpdateRow and rintPKRowJustInserted is not passed
                // on. lngPKRTIDetails = 0 or -1 goes to InsertRow with rintPKRowJustInserted by
                // ref.
                if (vdrRTIDetails.lngPKRTIDetails > 0)
                { 
                    blnSuccessfull = ocldalRTIDetails.UpdateRow(vdrRTIDetails);
                }
                else
                {
                    blnSuccessfull = ocldalRTIDetails.InsertRow(vdrRTIDetails, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessfull = false; 
                throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                throw ex; 
            }
            return blnSuccessfull;
        }

        /// <summary>
        /// Transactional SaveRow: both branches forward rcnn and rtrn, so whichever write runs
        /// joins the caller's transaction.
        /// </summary>
        public bool SaveRow(dstRTIDetails.tblRTIDetailsRow vdrRTIDetails, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool
                blnSuccessfull = true;
            clsDALRTIDetails
                ocldalRTIDetails = new clsDALRTIDetails();
            try
            {
                // Same key test as the non-transactional SaveRow, so a zero or negative key
                // inserts here too.
                if (vdrRTIDetails.lngPKRTIDetails > 0)
                { 
                    blnSuccessfull = ocldalRTIDetails.UpdateRow(vdrRTIDetails, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessfull = ocldalRTIDetails.InsertRow(vdrRTIDetails, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessfull = false; 
                throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                throw ex; 
            }
            return blnSuccessfull;
        }

        	/// <summary>
        	/// Selects rows by vintFK through SelectByFKRTILog into rdtRTIDetails, passed by ref,
        	/// returning the data layer's bool.
        	/// </summary>
        	public bool GetRowsByFKRTILog(int vintFK , ref dstRTIDetails.tblRTIDetailsDataTable rdtRTIDetails)
	        {
		        bool
			        blnSuccessfull = true;
		        clsDALRTIDetails
			        ocldalRTIDetails = new clsDALRTIDetails(); 
		        try
		        {
                    blnSuccessfull = ocldalRTIDetails.SelectByFKRTILog(vintFK, ref rdtRTIDetails);
		        }
		        catch (SqlException SQLex) 
		        {
			        blnSuccessfull = false; 
			        throw SQLex; 
		        }
		        catch (Exception ex)
		        {
			        blnSuccessfull = false; 
			        throw ex; 
		        } 
		        return blnSuccessfull;
	        }	
        
	        /// <summary>
	        /// Deletes through DeleteByFKRTILog with vintFK and no validation; exceptions are
	        /// rethrown as elsewhere in this class.
	        /// </summary>
	        public bool DeleteRowsByFKRTILog(int vintFK)
	        {
		        bool
			        blnSuccessfull = true;
		        clsDALRTIDetails 
			        ocldalRTIDetails = new clsDALRTIDetails(); 
		        try
		        {
                    blnSuccessfull = ocldalRTIDetails.DeleteByFKRTILog(vintFK);
		        }
		        catch (SqlException SQLex)
		        {
			        blnSuccessfull = false; 
			        throw SQLex; 
		        }
		        catch (Exception ex)
		        {
			        blnSuccessfull = false; 
			        throw ex; 
		        }
		        return blnSuccessfull;
	        }	

    }
}
