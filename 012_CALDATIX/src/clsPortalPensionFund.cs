/*
 * Moves a pension fund record from the portal view into the pension fund table, and reads portal
 * pension fund rows. SavePortalPensionFund opens a connection and a transaction and picks update
 * or insert by the portal row's lngPKPensionFund. It copies every portal column onto the target
 * row with TransferPortalPensionFundToPensionFund, then passes the row, the connection and the
 * transaction to clsPensionFund.SaveRow. A true from SaveRow commits, while a false or any
 * exception rolls back. The Get methods, including the per-company pending-upload query, pass
 * straight through to clsDALPortalPensionFund, which fills a view table passed by reference.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    /// <summary>
    /// Holds no fields and every method builds its own helpers, so one instance can serve any
    /// number of calls.
    /// </summary>
    public class clsPortalPensionFund
    {
        #region Fields
        #endregion Fields

        #region Properties
        #endregion Properties

        #region Methods

        #region Get
        /// <summary>
        /// Fills rdtPortalPensionFund with the view row for key vintPK through
        /// clsDALPortalPensionFund.SelectRow and returns that call's result. Exceptions go back to
        /// the caller.
        /// </summary>
        public bool GetPortalPensionFundRow(int vintPK, ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            bool blnResult = true;
            clsDALPortalPensionFund objDALPortalPensionFund = new clsDALPortalPensionFund();

            try
            {
                blnResult = objDALPortalPensionFund.SelectRow(vintPK, ref rdtPortalPensionFund);
            }
            catch (SqlException)
            {
                blnResult = false;
                throw;
            }
            catch (Exception)
            {
                blnResult = false;
                throw;
            }
            return blnResult;
        }
        /// <summary>
        /// Works like GetPortalPensionFundRow without a key: SelectRows fills the whole view table.
        /// </summary>
        public bool GetPortalPensionFundRows(ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            bool blnResult = true;
            clsDALPortalPensionFund objDALPortalPensionFund = new clsDALPortalPensionFund();

            try
            {
                blnResult = objDALPortalPensionFund.SelectRows(ref rdtPortalPensionFund);
            }
            catch (SqlException)
            {
                blnResult = false;
                throw;
            }
            catch (Exception)
            {
                blnResult = false;
                throw;
            }
            return blnResult;
        }
        #endregion Get

        #region Save
        /// <summary>
        /// Copies each portal field onto the target row one column at a time. A null portal field
        /// gives a default (0, "" or false).
        /// </summary>
        public bool TransferPortalPensionFundToPensionFund(ref dstxPortalPensionFund.vwPortalPensionFundRow rdrPensionFundPortal, ref dstPensionFund.tblPensionFundRow rdrPensionFund)
        {
            // True on any run that reaches the end. An exception from a column access is rethrown,
            // so the caller never gets false from this method.
            bool blnResult = true;

            try
            {
                // Each IsNull check guards the typed getter that follows it, which throws
                // StrongTypingException when it reads a DBNull field. The column names must match
                // the portal view's columns.
                if (rdrPensionFundPortal.IsNull("lngFKCompany"))
                {
                    rdrPensionFund.lngFKCompany = 0;
                }
                else
                {
                    rdrPensionFund.lngFKCompany = rdrPensionFundPortal.lngFKCompany;
                }

                // The name and the scheme reference become "" when absent, so this copy never puts
                // DBNull into these text columns.
                if (rdrPensionFundPortal.IsNull("strPensionFundName"))
                {
                    rdrPensionFund.strPensionFundName = "";
                }
                else
                {
                    rdrPensionFund.strPensionFundName = rdrPensionFundPortal.strPensionFundName;
                }

                if (rdrPensionFundPortal.IsNull("strSchemeRef"))
                {
                    rdrPensionFund.strSchemeRef = "";
                }
                else
                {
                    rdrPensionFund.strSchemeRef = rdrPensionFundPortal.strSchemeRef;
                }

                // Percentages pass through as the portal stores them, with no scaling or range
                // check. A portal value of 5 arrives as 5, and a null arrives as 0.
                if (rdrPensionFundPortal.IsNull("dblEePercentage"))
                {
                    rdrPensionFund.dblEePercentage = 0;
                }
                else
                {
                    rdrPensionFund.dblEePercentage = rdrPensionFundPortal.dblEePercentage;
                }

                if (rdrPensionFundPortal.IsNull("dblErPercentage"))
                {
                    rdrPensionFund.dblErPercentage = 0;
                }
                else
                {
                    rdrPensionFund.dblErPercentage = rdrPensionFundPortal.dblErPercentage;
                }

                // Flags default to false when the portal leaves them null, so a null
                // blnQualifyingScheme saves as false.
                if (rdrPensionFundPortal.IsNull("blnQualifyingScheme"))
                {
                    rdrPensionFund.blnQualifyingScheme = false;
                }
                else
                {
                    rdrPensionFund.blnQualifyingScheme = rdrPensionFundPortal.blnQualifyingScheme;
                }

                // dblMaximumContribution and blnMaxContribution are copied separately, with no
                // check between them. A null amount with a true flag arrives as 0 and true.
                if (rdrPensionFundPortal.IsNull("dblMaximumContribution"))
                {
                    rdrPensionFund.dblMaximumContribution = 0;
                }
                else
                {
                    rdrPensionFund.dblMaximumContribution = rdrPensionFundPortal.dblMaximumContribution;
                }

                if (rdrPensionFundPortal.IsNull("blnNetPayArrangement"))
                {
                    rdrPensionFund.blnNetPayArrangement = false;
                }
                else
                {
                    rdrPensionFund.blnNetPayArrangement = rdrPensionFundPortal.blnNetPayArrangement;
                }

                if (rdrPensionFundPortal.IsNull("blnMaxContribution"))
                {
                    rdrPensionFund.blnMaxContribution = false;
                }
                else
                {
                    rdrPensionFund.blnMaxContribution = rdrPensionFundPortal.blnMaxContribution;
                }

                // The two band flags are independent columns, and each takes its own portal value
                // or false.
                if (rdrPensionFundPortal.IsNull("blnEmployeeCalcBetweenAELowerAndUpper"))
                {
                    rdrPensionFund.blnEmployeeCalcBetweenAELowerAndUpper = false;
                }
                else
                {
                    rdrPensionFund.blnEmployeeCalcBetweenAELowerAndUpper = rdrPensionFundPortal.blnEmployeeCalcBetweenAELowerAndUpper;
                }

                if (rdrPensionFundPortal.IsNull("blnErCalcBetweenAELowerAndUpper"))
                {
                    rdrPensionFund.blnErCalcBetweenAELowerAndUpper = false;
                }
                else
                {
                    rdrPensionFund.blnErCalcBetweenAELowerAndUpper = rdrPensionFundPortal.blnErCalcBetweenAELowerAndUpper;
                }

                // Both minimums default to 0 on null, and no comparison with the percentages or
                // the maximum is made here.
                if (rdrPensionFundPortal.IsNull("dblMinEEContribution"))
                {
                    rdrPensionFund.dblMinEEContribution = 0;
                }
                else
                {
                    rdrPensionFund.dblMinEEContribution = rdrPensionFundPortal.dblMinEEContribution;
                }

                if (rdrPensionFundPortal.IsNull("dblMinTotalContribution"))
                {
                    rdrPensionFund.dblMinTotalContribution = 0;
                }
                else
                {
                    rdrPensionFund.dblMinTotalContribution = rdrPensionFundPortal.dblMinTotalContribution;
                }

                // Foreign keys such as lngFKBeneficiary become 0 on null rather than DBNull.
                if (rdrPensionFundPortal.IsNull("lngFKBeneficiary"))
                {
                    rdrPensionFund.lngFKBeneficiary = 0;
                }
                else
                {
                    rdrPensionFund.lngFKBeneficiary = rdrPensionFundPortal.lngFKBeneficiary;
                }

                if (rdrPensionFundPortal.IsNull("blnDefaultAEPension"))
                {
                    rdrPensionFund.blnDefaultAEPension = false;
                }
                else
                {
                    rdrPensionFund.blnDefaultAEPension = rdrPensionFundPortal.blnDefaultAEPension;
                }

                // lngAEPensionType is copied as a bare integer, with 0 standing for a null portal
                // value. No mapping to any other code takes place.
                if (rdrPensionFundPortal.IsNull("lngAEPensionType"))
                {
                    rdrPensionFund.lngAEPensionType = 0;
                }
                else
                {
                    rdrPensionFund.lngAEPensionType = rdrPensionFundPortal.lngAEPensionType;
                }

                if (rdrPensionFundPortal.IsNull("blnSelfCertified"))
                {
                    rdrPensionFund.blnSelfCertified = false;
                }
                else
                {
                    rdrPensionFund.blnSelfCertified = rdrPensionFundPortal.blnSelfCertified;
                }

                if (rdrPensionFundPortal.IsNull("blnSalaryExchange"))
                {
                    rdrPensionFund.blnSalaryExchange = false;
                }
                else
                {
                    rdrPensionFund.blnSalaryExchange = rdrPensionFundPortal.blnSalaryExchange;
                }

                // dblErNICReinvestment passes through unchanged and becomes 0 when absent.
                if (rdrPensionFundPortal.IsNull("dblErNICReinvestment"))
                {
                    rdrPensionFund.dblErNICReinvestment = 0;
                }
                else
                {
                    rdrPensionFund.dblErNICReinvestment = rdrPensionFundPortal.dblErNICReinvestment;
                }

                // The three code strings are copied exactly as they are, with no trimming or case
                // change, and a null becomes "".
                if (rdrPensionFundPortal.IsNull("strNOWPayCode"))
                {
                    rdrPensionFund.strNOWPayCode = "";
                }
                else
                {
                    rdrPensionFund.strNOWPayCode = rdrPensionFundPortal.strNOWPayCode;
                }

                if (rdrPensionFundPortal.IsNull("strNOWERCode"))
                {
                    rdrPensionFund.strNOWERCode = "";
                }
                else
                {
                    rdrPensionFund.strNOWERCode = rdrPensionFundPortal.strNOWERCode;
                }

                if (rdrPensionFundPortal.IsNull("strNOWSchemeCode"))
                {
                    rdrPensionFund.strNOWSchemeCode = "";
                }
                else
                {
                    rdrPensionFund.strNOWSchemeCode = rdrPensionFundPortal.strNOWSchemeCode;
                }

                if (rdrPensionFundPortal.IsNull("blnPapdisFormat"))
                {
                    rdrPensionFund.blnPapdisFormat = false;
                }
                else
                {
                    rdrPensionFund.blnPapdisFormat = rdrPensionFundPortal.blnPapdisFormat;
                }

                if (rdrPensionFundPortal.IsNull("blnERNISavingIncluded"))
                {
                    rdrPensionFund.blnERNISavingIncluded = false;
                }
                else
                {
                    rdrPensionFund.blnERNISavingIncluded = rdrPensionFundPortal.blnERNISavingIncluded;
                }

                // The group and payment source keys follow the same rule as lngFKCompany: they
                // take the portal value, or 0 when it is null.
                if (rdrPensionFundPortal.IsNull("lngFKAEGroup"))
                {
                    rdrPensionFund.lngFKAEGroup = 0;
                }
                else
                {
                    rdrPensionFund.lngFKAEGroup = rdrPensionFundPortal.lngFKAEGroup;
                }

                if (rdrPensionFundPortal.IsNull("lngFKPaymentSource"))
                {
                    rdrPensionFund.lngFKPaymentSource = 0;
                }
                else
                {
                    rdrPensionFund.lngFKPaymentSource = rdrPensionFundPortal.lngFKPaymentSource;
                }

                // lngWPKPensionFund is copied like any other column. The target's own
                // lngPKPensionFund is never written here, so an updated row keeps its key.
                if (rdrPensionFundPortal.IsNull("lngWPKPensionFund"))
                {
                    rdrPensionFund.lngWPKPensionFund = 0;
                }
                else
                {
                    rdrPensionFund.lngWPKPensionFund = rdrPensionFundPortal.lngWPKPensionFund;
                }

                // The portal row status is carried into the target row as it is.
                if (rdrPensionFundPortal.IsNull("lngenmPortalRowStatus"))
                {
                    rdrPensionFund.lngenmPortalRowStatus = 0;
                }
                else
                {
                    rdrPensionFund.lngenmPortalRowStatus = rdrPensionFundPortal.lngenmPortalRowStatus;
                }
            }
            catch (SqlException)
            {
                blnResult = false;
                throw;
            }
            catch (Exception)
            {
                blnResult = false;
                throw;
            }
            return blnResult;
        }

        /// <summary>
        /// Gives true only when the copy completed, SaveRow returned true and Commit ran. A false
        /// from SaveRow rolls the transaction back and gives false, and exceptions are rethrown
        /// after the rollback.
        /// </summary>
        public bool SavePortalPensionFund(dstxPortalPensionFund.vwPortalPensionFundRow vdrPortalPensionFund, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALPensionFund objDALPensionFund = new clsDALPensionFund();
            clsPensionFund objPensionFund = new clsPensionFund();
            clsConnection clsConn = new clsConnection();
            string strConn = "";
            // An empty table scoped to this call. On update GetPensionFundRow fills it, and on
            // insert it only supplies the schema for NewRow.
            dstPensionFund.tblPensionFundDataTable dtPensionFund = new dstPensionFund.tblPensionFundDataTable();
            dstPensionFund.tblPensionFundRow drPensionFund;
            // These start as null so that the catch and finally blocks can tell what had been
            // created before a failure.
            SqlTransaction trnDB = null;
            SqlConnection cnnUpdate = null;
            int rintPKRowJustInserted = 0;
            bool blnInsert = false;

            
            try
            {
                clsConn.GetConnectionString(ref strConn);
                cnnUpdate = new SqlConnection(strConn);
                SqlCommand cmdUpdate = cnnUpdate.CreateCommand();

                // The connection must be open before BeginTransaction, and the transaction is then
                // attached to cmdUpdate.
                cnnUpdate.Open();
                trnDB = cnnUpdate.BeginTransaction();
                cmdUpdate.Transaction = trnDB;


                // A key above 0 updates the existing fund and anything else inserts. For instance,
                // lngPKPensionFund 7 loads fund 7, while 0 or -1 builds a new row. The key is read
                // with no IsNull check, so the portal row must hold a value there.
                if (vdrPortalPensionFund.lngPKPensionFund > 0)
                {
                    // This lookup receives neither cnnUpdate nor trnDB. When it leaves the table
                    // empty, Rows[0] throws IndexOutOfRangeException and the catch blocks roll
                    // back and rethrow.
                    objPensionFund.GetPensionFundRow(vdrPortalPensionFund.lngPKPensionFund, ref dtPensionFund);
                    drPensionFund = (dstPensionFund.tblPensionFundRow)dtPensionFund.Rows[0];

                    blnResult = TransferPortalPensionFundToPensionFund(ref vdrPortalPensionFund, ref drPensionFund);
                }
                else
                {
                    //insert
                    blnInsert = true;

                    // NewRow gives a detached row whose columns hold their column defaults or
                    // DBNull. The transfer sets each column from the portal row, with a default
                    // where the portal field is null.
                    drPensionFund = (dstPensionFund.tblPensionFundRow)dtPensionFund.NewRow();
                    // Runs before the copy, so anything it sets is replaced in every column the
                    // copy writes.
                    this.SetDefaultsForNewPensionFund(ref drPensionFund);
                    
                    blnResult = TransferPortalPensionFundToPensionFund(ref vdrPortalPensionFund, ref drPensionFund);
                }

                // The copy returns true whenever it completes, so reaching this test means the
                // save goes ahead.
                if (blnResult)
                {
                    // The open connection and transaction go to SaveRow by reference, so this
                    // method's commit or rollback settles whatever SaveRow does through them.
                    // rlsBLLMessage is the caller's list, which this method passes on without
                    // touching.
                    if (objPensionFund.SaveRow(drPensionFund, ref rintPKRowJustInserted, ref rlsBLLMessage, ref cnnUpdate, ref trnDB))
                    {
                        trnDB.Commit();
                        blnResult = true;
                    }
                    else
                    {
                        trnDB.Rollback();
                        blnResult = false;
                    }
                }

                // Close is only reached on the success path. When an exception is thrown, the
                // transaction is rolled back and the connection is disposed in the finally block.
                cnnUpdate.Close(); 

            }
            catch (SqlException)
            {
                // trnDB stays null if the failure happened before BeginTransaction, for example
                // while opening the connection, and then no rollback is attempted.
                if (trnDB != null)
                {
                    trnDB.Rollback();
                }
                blnResult = false;
                throw;
            }
            catch (Exception)
            {
                if (trnDB != null)
                {
                    trnDB.Rollback();
                }
                blnResult = false;
                throw;
            }
            finally
            {
                // Null only when the connection string lookup or the SqlConnection constructor
                // threw. Otherwise disposal runs on every exit path.
                if (cnnUpdate != null)
                {
                    cnnUpdate.Dispose();
                }
            }
            return blnResult;
        }

        /// <summary>
        /// Returns true and leaves the row untouched. Its only caller here is the insert path,
        /// before the portal copy, so values set here survive only in columns the copy does not
        /// write, such as lngPKPensionFund.
        /// </summary>
        public bool SetDefaultsForNewPensionFund(ref dstPensionFund.tblPensionFundRow rdrPensionFund)
        {
            bool blnResult = true;

            try
            {

            }
            catch (SqlException excSQL)
            {
                throw excSQL;
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return blnResult;
        }
        #endregion Save
        #endregion Methods

        /// <summary>
        /// The company's pension funds waiting for upload to the portal; true when there are any.
        /// </summary>
        public bool GetPortalPensionFundRowsPendingUploadByCompany(int vlngFKCompany, ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            bool blnResult = true;
            clsDALPortalPensionFund objDAL = new clsDALPortalPensionFund();
            try
            {
                // The result comes directly from SelectRowsPendingUploadByCompany, which fills
                // rdtPortalPensionFund by reference for company vlngFKCompany. Exceptions are
                // rethrown to the caller.
                blnResult = objDAL.SelectRowsPendingUploadByCompany(vlngFKCompany, ref rdtPortalPensionFund);
            }
            catch (SqlException exception)
            {
                blnResult = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnResult = false;
                throw exception;
            }
            return blnResult;
        }
    }
}
