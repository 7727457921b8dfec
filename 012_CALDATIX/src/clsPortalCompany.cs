/*
 * Copies a portal company view row into a company table row and saves it inside one SQL
 * transaction, adding default related rows when the company is new. SavePortalCompany opens a
 * connection and transaction, then loads the existing company when the portal row carries a
 * positive company key, or makes a fresh row otherwise. It fills that row with
 * TransferPortalCompanyValuesToCompany and saves it; for a new company it runs
 * SavePortalCompanyRelatedTables on the same connection and transaction before committing or
 * rolling back. The Get methods hand a caller-owned data table to the portal company data access
 * class and return that call's result.
 */
using System;
using System.Collections.Generic;
using DraleRix;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    /// <summary>
    /// Portal Company
    /// </summary>
    public class clsPortalCompany
    {       
        /// <summary>
        /// Transfer the Portal Company Values (Row) to the Company Row
        /// </summary>
        /// <param name="rdrCompanyPortal">
        /// The PortalCompany Data Row containing the PortalCompany Values
        /// </param>        
        /// <param name="rdrCompany">
        /// The Company Data Row to Pass back to the calling method.
        /// </param>        
        /// <returns>Boolean denoting success (true) or failure (false)</returns>
        public bool TransferPortalCompanyValuesToCompany(ref dstxPortalCompany.vwPortalCompanyRow rdrCompanyPortal,
                                                         ref dstCompany.tblCompanyRow rdrCompany)
        {
            // Starts true and is set false only in the catch blocks, which rethrow, so a normal
            // return is always true; callers see a failure only as an exception.
            bool blnReturn = true;
            try
            {
                // The name is copied with no null test, unlike the columns below, so the portal
                // row is expected to carry a company name.
                rdrCompany.strCompanyName = rdrCompanyPortal.strCompanyName ;
                // Each column from here on follows one pattern: IsNull, checked by column name,
                // picks a default when the portal value is DBNull, because reading a null column
                // through the typed property would throw. Strings default to "", numbers to 0,
                // flags to false and dates to the shared default date.
                if(rdrCompanyPortal.IsNull("strAddress1"))
                {
                    // An empty string, not DBNull, is stored, so the company row's address column
                    // always ends up holding a value.
                    rdrCompany.strAddress1 = ""; 
                }
                else
                {
                    rdrCompany.strAddress1 = rdrCompanyPortal.strAddress1;
                }
                if (rdrCompanyPortal.IsNull("strAddress2"))
                {
                    rdrCompany.strAddress2 = ""; 
                }
                else
                {
                    rdrCompany.strAddress2 = rdrCompanyPortal.strAddress2; 
                }

                if (rdrCompanyPortal.IsNull("strAddress3"))
                {
                    rdrCompany.strAddress3 = ""; 
                }
                else
                {
                    rdrCompany.strAddress3 = rdrCompanyPortal.strAddress3; 
                }

                if (rdrCompanyPortal.IsNull("strAddress4"))
                {
                    rdrCompany.strAddress4 = ""; 
                }
                else
                {
                    rdrCompany.strAddress4 = rdrCompanyPortal.strAddress4; 
                }

                // Postcode and country follow the same null-to-empty rule as the address lines, so
                // a partial address copies as blanks rather than nulls.
                if (rdrCompanyPortal.IsNull("strPostcode"))
                {
                    rdrCompany.strPostcode = ""; 
                }
                else
                {
                    rdrCompany.strPostcode = rdrCompanyPortal.strPostcode; 
                }

                if (rdrCompanyPortal.IsNull("strCountry"))
                {
                    rdrCompany.strCountry = ""; 
                }
                else
                {
                    rdrCompany.strCountry = rdrCompanyPortal.strCountry; 
                }

                if (rdrCompanyPortal.IsNull("strPhoneNumber"))
                {
                    rdrCompany.strPhoneNumber = ""; 
                }
                else
                {
                    rdrCompany.strPhoneNumber = rdrCompanyPortal.strPhoneNumber; 
                }

                // Reference numbers are copied as text, so a missing tax reference becomes ""
                // rather than a null column.
                if (rdrCompanyPortal.IsNull("strTaxRef"))
                {
                    rdrCompany.strTaxRef = ""; 
                }
                else
                {
                    rdrCompany.strTaxRef = rdrCompanyPortal.strTaxRef; 
                }

                // A null flag is read as false, so an unset option in the portal row switches the
                // feature off on the company row.
                if (rdrCompanyPortal.IsNull("blnSERelief"))
                {
                    rdrCompany.blnSERelief = false; 
                }
                else
                {
                    rdrCompany.blnSERelief = rdrCompanyPortal.blnSERelief; 
                }

                if (rdrCompanyPortal.IsNull("blnForenamesOnPayslip"))
                {
                    rdrCompany.blnForenamesOnPayslip = false; 
                }
                else
                {
                    rdrCompany.blnForenamesOnPayslip = rdrCompanyPortal.blnForenamesOnPayslip;
                }

                if (rdrCompanyPortal.IsNull("blnDisplayForenames"))
                {
                    rdrCompany.blnDisplayForenames = false; 
                }
                else
                {
                    rdrCompany.blnDisplayForenames = rdrCompanyPortal.blnDisplayForenames; 
                }

                // A missing tax district key is written as 0 rather than left null.
                if (rdrCompanyPortal.IsNull("lngFKTaxDistrict"))
                {
                    rdrCompany.lngFKTaxDistrict = 0; 
                }
                else
                {
                    rdrCompany.lngFKTaxDistrict = rdrCompanyPortal.lngFKTaxDistrict; 
                }

                if (rdrCompanyPortal.IsNull("strAccountOfficeRef"))
                {
                    rdrCompany.strAccountOfficeRef = ""; 
                }
                else
                {
                    rdrCompany.strAccountOfficeRef = rdrCompanyPortal.strAccountOfficeRef; 
                }

                if (rdrCompanyPortal.IsNull("strAccountOffice"))
                {
                    rdrCompany.strAccountOffice = ""; 
                }
                else
                {
                    rdrCompany.strAccountOffice = rdrCompanyPortal.strAccountOffice; 
                }
                if (rdrCompanyPortal.IsNull("strCoRegNo"))
                {
                    rdrCompany.strCoRegNo = ""; 
                }
                else
                {
                    rdrCompany.strCoRegNo = rdrCompanyPortal.strCoRegNo;
                }
                if (rdrCompanyPortal.IsNull("strVATNo"))
                {
                    rdrCompany.strVATNo = ""; 
                }
                else
                {
                    rdrCompany.strVATNo = rdrCompanyPortal.strVATNo; 
                }

                if (rdrCompanyPortal.IsNull("strAccountNo"))
                {
                    rdrCompany.strAccountNo = ""; 
                }
                else
                {
                    rdrCompany.strAccountNo = rdrCompanyPortal.strAccountNo; 
                }

                // Null dates take clsDefaultColumnValues.dtm_DEFAULT_VALUE, so this column and the
                // other two date columns below get a real date value in every case.
                if (rdrCompanyPortal.IsNull("dtmDutyStart"))
                {
                    rdrCompany.dtmDutyStart = clsDefaultColumnValues.dtm_DEFAULT_VALUE; 
                }
                else
                {
                    rdrCompany.dtmDutyStart = rdrCompanyPortal.dtmDutyStart; 
                }

                // The postponement counts come per pay frequency (weekly, two-weekly, four-weekly,
                // monthly), and each falls back to 0 on its own, so a row can hold a count for one
                // frequency and 0 for the rest.
                if (rdrCompanyPortal.IsNull("lngWeeklyPostponement"))
                {
                    rdrCompany.lngWeeklyPostponement = 0; 
                }
                else
                {
                    rdrCompany.lngWeeklyPostponement = rdrCompanyPortal.lngWeeklyPostponement; 
                }

                if (rdrCompanyPortal.IsNull("lngTwoWeeklyPostponement"))
                {
                    rdrCompany.lngTwoWeeklyPostponement = 0; 
                }
                else
                {
                    rdrCompany.lngTwoWeeklyPostponement = rdrCompanyPortal.lngTwoWeeklyPostponement; 
                }

                if (rdrCompanyPortal.IsNull("lngFourWeeklyPostponement"))
                {
                    rdrCompany.lngFourWeeklyPostponement = 0; 
                }
                else
                {
                    rdrCompany.lngFourWeeklyPostponement = rdrCompanyPortal.lngFourWeeklyPostponement; 
                }

                if (rdrCompanyPortal.IsNull("lngMonthlyPostponement"))
                {
                    rdrCompany.lngMonthlyPostponement = 0; 
                }
                else
                {
                    rdrCompany.lngMonthlyPostponement = rdrCompanyPortal.lngMonthlyPostponement; 
                }

                if (rdrCompanyPortal.IsNull("blnAllowQtacToAssessWorkers"))
                {
                    rdrCompany.blnAllowTalmevikToAssessWorkers = false; 
                }
                else
                {
                    // The source column and the target property have different names here, so this
                    // pair has to be kept together by hand when either schema changes.
                    rdrCompany.blnAllowTalmevikToAssessWorkers = rdrCompanyPortal.blnAllowQtacToAssessWorkers; 
                }

                // The pension scheme type key follows the same null-to-0 rule as the other foreign
                // keys in this method.
                if (rdrCompanyPortal.IsNull("lngFKAEPensionSchemeType"))
                {
                    rdrCompany.lngFKAEPensionSchemeType = 0; 
                }
                else
                {
                    rdrCompany.lngFKAEPensionSchemeType = rdrCompanyPortal.lngFKAEPensionSchemeType; 
                }

                if (rdrCompanyPortal.IsNull("dtmThreeYearAnniversary"))
                {
                    rdrCompany.dtmThreeYearAnniversary = clsDefaultColumnValues.dtm_DEFAULT_VALUE; 
                }
                else
                {
                    rdrCompany.dtmThreeYearAnniversary = rdrCompanyPortal.dtmThreeYearAnniversary; 
                }

                if (rdrCompanyPortal.IsNull("lngEmploymentAllowance"))
                {
                    rdrCompany.lngEmploymentAllowance = 0; 
                }
                else
                {
                    rdrCompany.lngEmploymentAllowance = rdrCompanyPortal.lngEmploymentAllowance; 
                }

                 if (rdrCompanyPortal.IsNull("blnPostponeAssessonStaging"))
                {
                    // This flag and the staging and new-employee flags below all default to false
                    // when the portal column is null.
                    rdrCompany.blnPostponeAssessonStaging = false;
                }
                else
                {
                    rdrCompany.blnPostponeAssessonStaging = rdrCompanyPortal.blnPostponeAssessonStaging;
                }

                if (rdrCompanyPortal.IsNull("blnPostponeNewEmployees"))
                {
                    rdrCompany.blnPostponeNewEmployees = false;
                }
                else
                {
                    rdrCompany.blnPostponeNewEmployees = rdrCompanyPortal.blnPostponeNewEmployees;
                }

                if (rdrCompanyPortal.IsNull("blnEnableEJPostponement"))
                {
                    rdrCompany.blnEnableEJPostponement = false;
                }
                else
                {
                    rdrCompany.blnEnableEJPostponement = rdrCompanyPortal.blnEnableEJPostponement;
                }

                if (rdrCompanyPortal.IsNull("blnEnableEJPostponement"))
                {
                    rdrCompany.blnEnableEJPostponement = false;
                }
                else
                {
                    rdrCompany.blnEnableEJPostponement = rdrCompanyPortal.blnEnableEJPostponement;
                }
                if (rdrCompanyPortal.IsNull("blnPRPalignedToTaxperiod"))
                {
                    rdrCompany.blnPRPalignedToTaxperiod = false;
                }
                else
                {
                    // Aligning the period to the tax period is off unless the portal row sets it.
                    rdrCompany.blnPRPalignedToTaxperiod = rdrCompanyPortal.blnPRPalignedToTaxperiod;
                }
                if (rdrCompanyPortal.IsNull("blnProRataAgreement"))
                {
                    rdrCompany.blnProRataAgreement = false;
                }
                else
                {
                    rdrCompany.blnProRataAgreement = rdrCompanyPortal.blnProRataAgreement;
                }

                if (rdrCompanyPortal.IsNull("dtmDelayAssessmentDate"))
                {
                    // Same default-date rule as the other dates: a null portal value never reaches
                    // the company row.
                    rdrCompany.dtmDelayAssessmentDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE; 
                }
                else
                {
                    rdrCompany.dtmDelayAssessmentDate = rdrCompanyPortal.dtmDelayAssessmentDate; 
                }
                
                

                //begin new emp postponements
                if (rdrCompanyPortal.IsNull("lngWeeklyPostponementNewEmp"))
                {
                    // The new-employee postponement counts mirror the four frequency counts above
                    // but are held in separate columns, each defaulting to 0 on its own.
                    rdrCompany.lngWeeklyPostponementNewEmp = 0;
                }
                else
                {
                    rdrCompany.lngWeeklyPostponementNewEmp = rdrCompanyPortal.lngWeeklyPostponementNewEmp;
                }

                if (rdrCompanyPortal.IsNull("lngTwoWeeklyPostponementNewEmp"))
                {
                    rdrCompany.lngTwoWeeklyPostponementNewEmp = 0;
                }
                else
                {
                    rdrCompany.lngTwoWeeklyPostponementNewEmp = rdrCompanyPortal.lngTwoWeeklyPostponementNewEmp;
                }

                if (rdrCompanyPortal.IsNull("lngFourWeeklyPostponementNewEmp"))
                {
                    rdrCompany.lngFourWeeklyPostponementNewEmp = 0;
                }
                else
                {
                    rdrCompany.lngFourWeeklyPostponementNewEmp = rdrCompanyPortal.lngFourWeeklyPostponementNewEmp;
                }

                if (rdrCompanyPortal.IsNull("lngMonthlyPostponementNewEmp"))
                {
                    rdrCompany.lngMonthlyPostponementNewEmp = 0;
                }
                else
                {
                    rdrCompany.lngMonthlyPostponementNewEmp = rdrCompanyPortal.lngMonthlyPostponementNewEmp;
                }

                if (rdrCompanyPortal.IsNull("lngPostponeAllNewEmps"))
                {
                    // The catch-all new-employee value is a number, not a flag, and a null becomes
                    // 0.
                    rdrCompany.lngPostponeAllNewEmps = 0;
                }
                else
                {
                    rdrCompany.lngPostponeAllNewEmps = rdrCompanyPortal.lngPostponeAllNewEmps;
                }
                //end new emp postponements

                //begin Director Postponements
                if (rdrCompanyPortal.IsNull("lngWeeklyPostponementEJ"))
                {
                    // The second set of frequency counts mirrors the new-employee set, again one
                    // column per frequency with 0 for null.
                    rdrCompany.lngWeeklyPostponementEJ = 0;
                }
                else
                {
                    rdrCompany.lngWeeklyPostponementEJ = rdrCompanyPortal.lngWeeklyPostponementEJ;
                }

                if (rdrCompanyPortal.IsNull("lngTwoWeeklyPostponementEJ"))
                {
                    rdrCompany.lngTwoWeeklyPostponementEJ = 0;
                }
                else
                {
                    rdrCompany.lngTwoWeeklyPostponementEJ = rdrCompanyPortal.lngTwoWeeklyPostponementEJ;
                }

                if (rdrCompanyPortal.IsNull("lngFourWeeklyPostponementEJ"))
                {
                    rdrCompany.lngFourWeeklyPostponementEJ = 0;
                }
                else
                {
                    rdrCompany.lngFourWeeklyPostponementEJ = rdrCompanyPortal.lngFourWeeklyPostponementEJ;
                }

                if (rdrCompanyPortal.IsNull("lngMonthlyPostponementEJ"))
                {
                    rdrCompany.lngMonthlyPostponementEJ = 0;
                }
                else
                {
                    rdrCompany.lngMonthlyPostponementEJ = rdrCompanyPortal.lngMonthlyPostponementEJ;
                }

                if (rdrCompanyPortal.IsNull("lngMonthlyPostponementEJ"))
                {
                    rdrCompany.lngMonthlyPostponementEJ = 0;
                }
                else
                {
                    rdrCompany.lngMonthlyPostponementEJ = rdrCompanyPortal.lngMonthlyPostponementEJ;
                }

                if (rdrCompanyPortal.IsNull("lngPostponeAllEJs"))
                {
                    // Like its new-employee counterpart, this catch-all value is numeric and falls
                    // back to 0.
                    rdrCompany.lngPostponeAllEJs = 0;
                }
                else
                {
                    rdrCompany.lngPostponeAllEJs = rdrCompanyPortal.lngPostponeAllEJs;
                }

                if (rdrCompanyPortal.IsNull("blnDefineOwnPostponementOnStaging"))
                {
                    // The whole-month and define-own options below default to false, so a portal
                    // row that omits them leaves these behaviours off on the company.
                    rdrCompany.blnDefineOwnPostponementOnStaging = false;
                }
                else
                {
                    rdrCompany.blnDefineOwnPostponementOnStaging = rdrCompanyPortal.blnDefineOwnPostponementOnStaging;
                }

                if (rdrCompanyPortal.IsNull("blnWholeMonthPostponementOnNewEmp"))
                {
                    rdrCompany.blnWholeMonthPostponementOnNewEmp = false;
                }
                else
                {
                    rdrCompany.blnWholeMonthPostponementOnNewEmp = rdrCompanyPortal.blnWholeMonthPostponementOnNewEmp;
                }

                if (rdrCompanyPortal.IsNull("blnWholeMonthPostponementOnEJ"))
                {
                    rdrCompany.blnWholeMonthPostponementOnEJ = false;
                }
                else
                {
                    rdrCompany.blnWholeMonthPostponementOnEJ = rdrCompanyPortal.blnWholeMonthPostponementOnEJ;
                }
                
                if (rdrCompanyPortal.IsNull("lngenmPortalStatus"))
                {
                    // The status is held as a number; a null portal status is stored as 0.
                    rdrCompany.lngenmPortalStatus = 0;
                }
                else
                {
                    rdrCompany.lngenmPortalStatus = rdrCompanyPortal.lngenmPortalStatus;
                }

                if (rdrCompanyPortal.IsNull("lngWPKCompany"))
                {
                    // Copying the portal key onto the company row is what SavePortalCompany later
                    // compares: once a company holds key 17, a portal row with key 17 can update
                    // it and one with key 23 is turned away.
                    rdrCompany.lngWPKCompany = 0;
                }
                else
                {
                    rdrCompany.lngWPKCompany = rdrCompanyPortal.lngWPKCompany;
                }

                if (rdrCompanyPortal.IsNull("blnClosed"))
                {
                    // A null closed flag leaves the company open (false).
                    rdrCompany.blnClosed = false;
                }
                else
                {
                    rdrCompany.blnClosed = rdrCompanyPortal.blnClosed;
                }

                if (rdrCompanyPortal.IsNull("lngenmPortalRowStatus"))
                {
                    // The row status is held as a number like the portal status above, with 0 for
                    // null.
                    rdrCompany.lngenmPortalRowStatus = 0;
                }
                else
                {
                    rdrCompany.lngenmPortalRowStatus = rdrCompanyPortal.lngenmPortalRowStatus;
                }

            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                // The assignment has no effect for the caller, since the bare throw that follows
                // rethrows the same exception with its stack trace and no value is returned.
                blnReturn = false;
                throw;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw;
            }
            // Reached only when every copy succeeded, so the value here is true.
            return blnReturn;
        }
        /// <summary>
        /// Save a Portal Company.
        /// If the Portal Company holds a Company Key, we try to Obtain the tblCompany Row.
        /// If it does not, we have to create a new Row.
        /// </summary>
        /// <param name="vdrPortalCompany">
        /// The Portal Company Data Row containing the Portal Company Values
        /// </param>
        /// <param name="rlsBLLMessage">OUT: The Messages</param>
        /// <returns>Boolean denoting success (true) or failure (false)</returns>
        public bool SavePortalCompany(dstxPortalCompany.vwPortalCompanyRow vdrPortalCompany,
                                      ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Tracks the outcome of each step; the save and commit only run while it stays true.
            bool blnReturn = true;
            BELNETIX.clsDALCompany objDALCompany = new BELNETIX.clsDALCompany();
            // clsCompany supplies the row load, foreign key setup and row save used below.
            clsCompany objCompany = new clsCompany();
            clsConnection objConnection = new clsConnection();
            // The empty company table serves both as the target GetCompanyRow fills and as the
            // source of a new row with the company schema.
            dstCompany.tblCompanyDataTable tblCompany = new dstCompany.tblCompanyDataTable();
            // This placeholder row is only replaced when a company is found or a new row is made.
            // If GetCompanyRow fails, nothing is saved.
            dstCompany.tblCompanyRow dtrCompany = (BELNETIX.dstCompany.tblCompanyRow)tblCompany.NewRow();
            // Filled by GetConnectionString through its ref parameter before the connection is
            // built.
            string strConnectionString = "";
            // For an update this holds the existing company key; it is passed by ref to SaveRow,
            // and for a new company its value after that call is taken as the new company's key.
            int intPK = 0;
            int intPortalCompanyPK = 0;
            // Set only on the path that builds a new row, so related default rows are created only
            // for new companies.
            bool NewCompany = false;
            // Both start null so the catch and finally blocks can tell whether the transaction or
            // connection had been created before a failure.
            System.Data.SqlClient.SqlTransaction trnCompany = null;
            System.Data.SqlClient.SqlConnection cnnCompany = null;

            try
            {
                //Get the Local Connection String                
                objConnection.GetConnectionString(ref strConnectionString);
                cnnCompany =
                 new System.Data.SqlClient.SqlConnection(strConnectionString);


                System.Data.SqlClient.SqlCommand cmdSiteOrders = cnnCompany.CreateCommand();

                // The connection must be open before BeginTransaction; the transaction is then
                // passed by ref to SaveRow and to the related-table methods so every write commits
                // or rolls back as one unit.
                cnnCompany.Open();
                trnCompany = cnnCompany.BeginTransaction();
                cmdSiteOrders.Transaction = trnCompany;
                //Obtain a tblCompany Row    
                if (vdrPortalCompany.lngPKCompany > 0)
                {
                    // Keeping the portal's company key means SaveRow works on that existing
                    // company rather than inserting a new one.
                    intPK = vdrPortalCompany.lngPKCompany;
                    // An existing key is only trusted if the row can be loaded. If loading fails,
                    // blnReturn becomes false and no save is made.
                    if (objCompany.GetCompanyRow(intPK, ref tblCompany))
                    {
                        // The first row GetCompanyRow put into the table is taken as the company
                        // to update.
                        dtrCompany = (dstCompany.tblCompanyRow)tblCompany.Rows[0];

                        //Check to see if the WPK Keys match
                        if ((dtrCompany.lngWPKCompany != vdrPortalCompany.lngWPKCompany) &&
                            dtrCompany.lngWPKCompany > 0)
                        {
                            // Raised only when the stored company already holds a nonzero portal
                            // key that differs from the incoming one; a stored key of 0 accepts
                            // any portal key, so a company can be linked once.
                            rlsBLLMessage.Add(new clsBLLMessage("Error: The Portal Company Keys do not match. ",
                                                                     clsEnum.enmMessageType.Critical));
                            // No values are copied and nothing is saved on this path; the critical
                            // message explains why to the caller.
                            blnReturn = false;
                        }
                        else
                        {
                            //Set the Values
                            blnReturn = TransferPortalCompanyValuesToCompany(ref vdrPortalCompany, ref dtrCompany);
                        }
                    }
                    else
                    {
                        // The load failed, so the company named by the key can't be updated and
                        // the save is skipped.
                        blnReturn = false;
                    }
                }
                else //Company does not exist
                {
                    //Create a New Row
                    NewCompany = true;
                    // NewRow gives a detached row with the company schema; it has not been added
                    // to the table.
                    dtrCompany = (dstCompany.tblCompanyRow)tblCompany.NewRow();
                    //Set the Values
                    blnReturn = TransferPortalCompanyValuesToCompany(ref vdrPortalCompany, ref dtrCompany);
                    //Set the Foreign Keys
                    blnReturn = objCompany.SetCompanyForeignKeys(ref dtrCompany);
                }
                //Save
                if (blnReturn == true)
                {

                    // The row, key, messages, connection and transaction are all passed together,
                    // so the insert or update joins the open transaction.
                    if (objCompany.SaveRow(dtrCompany,
                                           ref intPK,
                                           ref rlsBLLMessage,
                                           ref cnnCompany,
                                           ref trnCompany))
                    {
                        if (NewCompany == true)
                        {
                            // The key SaveRow left in intPK identifies the newly inserted company
                            // for the related default rows.
                            intPortalCompanyPK = intPK;
                            // The related rows use the new key and the same transaction. A
                            // false return from them rolls the whole save back.
                            blnReturn = SavePortalCompanyRelatedTables(intPortalCompanyPK,
                                                                 ref rlsBLLMessage,
                                                                 ref cnnCompany,
                                                                 ref trnCompany);
                        }

                        if (blnReturn == true)
                        {
                            // Commits the company row together with any related default rows
                            // created for a new company.
                            trnCompany.Commit();
                            //return a True
                            blnReturn = true;
                        }
                        else
                        {
                            // A failure in the related rows also undoes the company row saved a
                            // moment earlier, so a new company is never left without its defaults.
                            trnCompany.Rollback();
                        }
                    }
                    else
                    {
                        // SaveRow reported failure, so everything written in this transaction is
                        // undone.
                        trnCompany.Rollback();
                        blnReturn = false;
                        //Nothing has changed
                    }
                }

                //closer connection
                cnnCompany.Close();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                // The transaction is null when the failure came before BeginTransaction, for
                // instance while getting the connection string or opening the connection.
                if (trnCompany != null)
                {
                    trnCompany.Rollback();
                }
                blnReturn = false;
                // Rethrows the original exception after rolling back, so callers get the SQL error
                // itself.
                throw;
            }
            catch (System.Exception ex)
            {
                if (trnCompany != null)
                {
                    trnCompany.Rollback();
                }
                blnReturn = false;
                throw;
            }
            finally
            {
                // Runs on every exit; when a check failed before the save, the transaction was
                // neither committed nor rolled back above, and disposing the connection ends it
                // without saving.
                if (cnnCompany != null)
                {
                    cnnCompany.Dispose();
                }
            }
            // False when the key check, the row load, the save or a related-table step failed;
            // true only after a commit.
            return blnReturn;
        }

        /// <summary>
        /// Save all Company Related Tables (CompanyCalendar etc)
        /// </summary>
        /// <param name="vintPKCompany">The PK of the Company Row</param>
        /// <param name="rlsBLLMessage">OUT: The Messages</param>
        /// <param name="rcnn">The Connection to use</param>
        /// <param name="rtrnCompany">The Transaction to use</param>
        /// <returns>Boolean denoting success (true) or failure (false)</returns>
        public bool SavePortalCompanyRelatedTables(int vintPKCompany,
                                                   ref List<clsBLLMessage> rlsBLLMessage,
                                                   ref System.Data.SqlClient.SqlConnection rcnn,
                                                   ref System.Data.SqlClient.SqlTransaction rtrnCompany)
        {

            // Each step below runs only if every earlier one returned true, so this ends as the
            // result of the first failing step or of the last step.
            bool blnReturn = true;
            bool Insurer = false; /* Must be false as this only creates the default */
            // These helper objects each create one group of default rows for the company, all
            // using the caller's connection and transaction.
            clsCompany objCompany = new clsCompany();
            clsUserCompany objUserCompany = new clsUserCompany();
            clsCompanyLink objCompanyLink = new clsCompanyLink();
            clsCompanyExtension objCompanyExtension = new clsCompanyExtension();
            clsEOYTotal objEOYTotal = new clsEOYTotal();
            clsP35Detail objEndOfYearDetail = new clsP35Detail();

            try
            {
                //Create the Company Calendar Records
                blnReturn = objCompany.CreateCompanyCalendarRows(vintPKCompany,
                                                                  ref rlsBLLMessage,
                                                                  ref rcnn,
                                                                  ref rtrnCompany);
                // Calendar rows must exist before the next step, which builds a row for each
                // available calendar row.
                if (blnReturn == true)
                {
                    // Now create the CompanyNone Rows for all available calendar rows
                    blnReturn = objCompany.CreateCompanyNoneRows(vintPKCompany,
                                                                 ref rlsBLLMessage,
                                                                 ref rcnn,
                                                                 ref rtrnCompany);
                    if (blnReturn == true)
                    {

                        //Create the UserCompany Default Row
                        blnReturn = objUserCompany.CreateUserCompanyDefaultRows(vintPKCompany,
                                                                          ref rlsBLLMessage,
                                                                          ref rcnn,
                                                                          ref rtrnCompany,
                                                                          Insurer);
                        // Only reached once the calendar and its per-calendar rows are in place.
                        if (blnReturn == true)
                        {
                            //Create the Company Link Default Row
                            blnReturn = objCompanyLink.CreateCompanyLinkDefaultRow(vintPKCompany,
                                                                             ref rlsBLLMessage,
                                                                             ref rcnn,
                                                                             ref rtrnCompany);
                            // The link and extension defaults follow the user-company row, in this
                            // fixed order.
                            if (blnReturn == true)
                            {
                                //Create the Company Extension Default Row
                                blnReturn = objCompanyExtension.CreateCompanyExtensionDefaultRow(vintPKCompany,
                                                                                     ref rlsBLLMessage,
                                                                                     ref rcnn,
                                                                                     ref rtrnCompany);
                                if (blnReturn == true)
                                {
                                    //Generate the P35 Default Row
                                    blnReturn = objEndOfYearDetail.CreateDefaultDeclarationsRow(vintPKCompany,
                                                                                                ref rlsBLLMessage,
                                                                                                ref rcnn,
                                                                                                ref rtrnCompany);
                                    // The year-end totals are the last defaults created; their
                                    // result becomes the method's result.
                                    if (blnReturn == true)
                                    {
                                        //Generate EOYTotals
                                        blnReturn = objEOYTotal.CreateDefaultEOYTotalRowsForCompany(vintPKCompany,
                                                                                     ref rlsBLLMessage,
                                                                                     ref rcnn,
                                                                                     ref rtrnCompany);

                                    }
                                }
                            }
                        }

                    }
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                // Rolls back the caller's shared transaction, which also undoes the company row
                // SavePortalCompany saved before calling here, then rethrows.
                rtrnCompany.Rollback();
                blnReturn = false;
                throw;
            }
            catch (System.Exception ex)
            {
                rtrnCompany.Rollback();
                blnReturn = false;
                throw;
            }
            finally
            {

            }
            // A false return here makes SavePortalCompany roll back the whole save.
            return blnReturn;
        }
        /// <summary>
        /// Test to see if the Portal Company Rows are awaiting upload
        /// </summary>
        /// <returns>True if Rows Awaiting Upload exist</returns>
        public bool GetPortalCompanyRowsPendingUpload(ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            // Overwritten by the data access call's result, so this true is never returned as is.
            bool blnReturn = true;
            BELNETIX.clsDALPortalCompany objPortalCompany = new BELNETIX.clsDALPortalCompany();
            try
            {
                // The caller's table is passed by ref and filled by SelectRowsPendingUpload; this
                // method returns that call's result unchanged.
                blnReturn = objPortalCompany.SelectRowsPendingUpload(ref rdtPortalCompany);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Test to see if the Portal Company Rows are awaiting upload for a Company
        /// </summary>
        /// <param name="vlngPKCompany">The CompanyPK</param>        
        /// <returns>True if Rows Awaiting Upload exist</returns>
        public bool GetPortalCompanyRowsPendingUploadByCompany(int vlngPKCompany,
                                                               ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            bool blnReturn = true;
            BELNETIX.clsDALPortalCompany objPortalCompany = new BELNETIX.clsDALPortalCompany();
            try
            {
                // The company key is passed on unchanged; filtering and filling the table are done
                // by SelectRowsPendingUploadByCompany.
                blnReturn = objPortalCompany.SelectRowsPendingUploadByCompany(vlngPKCompany,
                                                                              ref rdtPortalCompany);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Test to see if the Portal Company Rows are awaiting upload for a Section
        /// </summary>
        /// <param name="vlngFKSection">The lngFKSection</param>        
        /// <returns>True if Rows Awaiting Upload exist</returns>
        public bool GetPortalCompanyRowsPendingUploadBySection(int vlngFKSection,
                                                              ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            bool blnReturn = true;
            BELNETIX.clsDALPortalCompany objPortalCompany = new BELNETIX.clsDALPortalCompany();
            try
            {
                // The section key is passed on unchanged, and the result is whatever
                // SelectRowsPendingUploadBySection returns.
                blnReturn = objPortalCompany.SelectRowsPendingUploadBySection(vlngFKSection,
                                                                              ref rdtPortalCompany);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Gets a Portal Company Row. Defaults to PK
        /// </summary>
        /// <param name="vintPK">WPK</param>
        /// <param name="rdtPortalCompany">The Portal Company Data Table to be Populated</param>
        /// <returns>Boolean denoting success (true) or failure (false)</returns>
        public bool GetPortalCompanyRow(int vintPK, ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            bool blnReturn = true;
            BELNETIX.clsDALPortalCompany objPortalCompany = new BELNETIX.clsDALPortalCompany();
            try
            {
                // The key is handed to SelectRow as given; the table the caller passed is filled
                // by that call.
                blnReturn = objPortalCompany.SelectRow(vintPK,
                                                       ref rdtPortalCompany);         
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Gets Portal Company Rows (List)
        /// </summary>
        /// <param name="rdtPortalCompany">The Portal Company Data Table to be Populated</param>
        /// <returns>Boolean denoting success (true) or failure (false)</returns>
        public bool GetPortalCompanyRows(ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            bool blnReturn = true;
            BELNETIX.clsDALPortalCompany objPortalCompany = new BELNETIX.clsDALPortalCompany();
            try
            {
                // Fills the caller's table with the rows SelectRows returns and passes its result
                // back unchanged.
                blnReturn = objPortalCompany.SelectRows(ref rdtPortalCompany);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }
    }
}
