/*
 * Collects every record of one company that is pending upload and nests it into a single payload,
 * which is submitted to the portal under "/Company" as a sync. SendComplexCompany drives the work:
 * it reads the company and its six child collections first, and only if a company row exists does
 * it read employees. For each employee it reads pension funds, then calls GetComplexPayUpload,
 * which gathers each pay with its ten kinds of pay sub-record. The caller's rlsMessages list is
 * passed by ref through every step, and each step appends its own progress messages to it.
 */
using System;
using System.Collections.Generic;
using System.Data;

using CALDATIX;
using OBROTOR.Classes.WebAPI;
using OBROTOR.Classes.WebAPI.Complex;
using OBROTOR.Classes.WebAPI.Responses;
using WebAPIStandard = OBROTOR.Classes.WebAPI.Standard;
using WebAPIComplex = OBROTOR.Classes.WebAPI.Complex;

namespace CyteFen.Complex
{
    using OBROTOR.Classes.WebAPI.Standard;

    /// <summary>
    /// Holds no fields. Each call creates its own lookup objects, typed tables and lists, so the
    /// only state shared between the methods is what is passed by ref: the message list and the
    /// object or list being filled.
    /// </summary>
    public class clsSync
    {
        #region Public Routines

        /// <summary>
        /// Returns the result of the portal submission, or false without submitting when the
        /// company itself has no pending rows. Messages from every stage are appended to
        /// rlsMessages, whatever the result. vlngFKSoftwareSubmittingUser is only passed on to the
        /// submission.
        /// </summary>
        public bool SendComplexCompany(int vlngFKCompany, bool vblnDetailedOutputLog, int vlngFKSoftwareSubmittingUser, ref List<DraleRix.Generic.clsMessage> rlsMessages)
        {
            bool lblnReturn = true;

            string lstrMessageHeading = "";
            string lstrMessageBody = "";
            string lstrErrorMessage = "";

            clsUserSession lobjUserSession = new clsUserSession();
            List<clsBLLMessage> llstBLLMessages = new List<clsBLLMessage>();
            Object llsObject = new Object();

            WebAPIComplex.clsCompany lclsCompany = new WebAPIComplex.clsCompany();
            List<WebAPIComplex.clsEmployee> llstEmployees = new List<WebAPIComplex.clsEmployee>();

            #region get synced company pending upload and related objects

            // The company lookup decides whether anything happens at all. Employees are read only
            // after it succeeds, and lclsCompany is filled through the ref argument only in that
            // case.
            if (GetComplexCompanyPendingUpload(vlngFKCompany, true, vblnDetailedOutputLog, ref lclsCompany, ref rlsMessages))
            {
                //get employee upload
                if (GetComplexEmployeePendingUpload(vlngFKCompany, true, vblnDetailedOutputLog, ref llstEmployees, ref rlsMessages))
                {
                    // GetComplexEmployeePendingUpload returns false only when it found no
                    // employees and detailed logging is on. In that case Employee is left
                    // unassigned, but lblnReturn stays true and the company is still sent. With
                    // logging off and no employees, the call returns true and Employee becomes an
                    // empty list.
                    lclsCompany.Employee = llstEmployees;
                }
            }
            else
            {
                // No pending company row means there is nothing to send, so the submission below
                // is skipped.
                lblnReturn = false;
            }

            #endregion

            #region send to API if something to send

            if (lblnReturn)
            {
                // Sends the whole nested object, with company, child collections and employees, in
                // one call, and the method's result becomes the submission's boolean result.
                lblnReturn = CyteFen.clsWebApi.SubmitObjectToPortal(lclsCompany, vlngFKSoftwareSubmittingUser, "/Company", DraleRix.WebResponse.Enums.Action.Sync, ref rlsMessages);
            }

            #endregion

            return lblnReturn;
        }

        #endregion

        #region Private Routines

        #region Company

        /// <summary>
        /// Returns true and fills robjCPXCompany when company rows are pending for vlngFKCompany.
        /// Returns false and leaves robjCPXCompany untouched when there are none. Child lookups run
        /// only after the company lookup succeeds, and none of them can turn the result to false.
        /// </summary>
        private bool GetComplexCompanyPendingUpload(int vlngFKCompany, bool vblnFirstTimeSync, bool vblnDetailedOutputLog, ref WebAPIComplex.clsCompany robjCPXCompany, ref List<DraleRix.Generic.clsMessage> rlsMessages)
        {
            bool lblnReturn = true;

            List<clsBLLMessage> llstBLLMessages = new List<clsBLLMessage>();

            string lstrMessageHeading = "SET ME!";

            clsPortalCompany lclsPortalCompany = new clsPortalCompany();
            clsPortalAdditionDeduction lclsPortalAdditionDeduction = new clsPortalAdditionDeduction();
            clsPortalDivision lclsPortalDivision = new clsPortalDivision();
            clsPortalDepartment lclsPortalDepartment = new clsPortalDepartment();
            clsPortalLocation lclsPortalLocation = new clsPortalLocation();
            clsPortalEOYTotal lclsPortalEOYTotal = new clsPortalEOYTotal();
            clsPortalPensionFund lclsPortalPensionFund = new clsPortalPensionFund();
            
            // These typed tables are passed by ref to the lookup methods, which fill them. Each
            // filled table is then copied to a plain DataTable for conversion.
            BELNETIX.dstxPortalCompany.vwPortalCompanyDataTable ldstPortalCompany = new BELNETIX.dstxPortalCompany.vwPortalCompanyDataTable();
            BELNETIX.dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable ldstPortalAdditionDeduction = new BELNETIX.dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable();
            BELNETIX.dstxPortalDivision.vwPortalDivisionDataTable ldstPortalDivision = new BELNETIX.dstxPortalDivision.vwPortalDivisionDataTable();
            BELNETIX.dstxPortalDepartment.vwPortalDepartmentDataTable ldstPortalDepartment = new BELNETIX.dstxPortalDepartment.vwPortalDepartmentDataTable();
            BELNETIX.dstxPortalLocation.vwPortalLocationDataTable ldstPortalLocation = new BELNETIX.dstxPortalLocation.vwPortalLocationDataTable();
            BELNETIX.dstxPortalEOYTotal.vwPortalEOYTotalDataTable ldstEOYTotal = new BELNETIX.dstxPortalEOYTotal.vwPortalEOYTotalDataTable();
            BELNETIX.dstxPortalPensionFund.vwPortalPensionFundDataTable ldstPortalPensionFund = new BELNETIX.dstxPortalPensionFund.vwPortalPensionFundDataTable();
            
            WebAPIStandard.clsCompany lclsCompany = new WebAPIStandard.clsCompany();
            clsAdditionDeduction lclsAdditionDeduction = new clsAdditionDeduction();
            clsDepartment lclsDepartment = new clsDepartment();
            clsDivision lclsDivision = new clsDivision();
            clsEOYTotal lclsEOYTotal = new clsEOYTotal();
            clsLocation lclsLocation = new clsLocation();
            clsPensionFund lclsPensionFund = new clsPensionFund();
            // The lists start empty rather than null. Any child type with no pending rows is
            // therefore still assigned below as an empty list.
            List<clsAdditionDeduction> llstAdditionDeductions = new List<clsAdditionDeduction>();
            List<clsDepartment> llstDepartments = new List<clsDepartment>();
            List<clsDivision> llstDivisions = new List<clsDivision>();
            List<clsEOYTotal> llstEOYTotals = new List<clsEOYTotal>();
            List<clsLocation> llstLocations = new List<clsLocation>();
            List<clsPensionFund> llstPensionFunds = new List<clsPensionFund>();

            try
            {
                #region get data objects

                //get company
                if (lclsPortalCompany.GetPortalCompanyRowsPendingUploadByCompany(vlngFKCompany, ref ldstPortalCompany))
                {
                    // Converts the whole company table into one company object, not a list, using
                    // the type of the placeholder instance as the target type.
                    lclsCompany = (WebAPIStandard.clsCompany)Complex.clsConversion.PopulateObjectFromDataTable(ldstPortalCompany.CopyToDataTable(), lclsCompany.GetType(), true);

                    //get additioninal deduction
                    if (lclsPortalAdditionDeduction.GetPortalAdditionDeductionRowsPendingUploadByCompany(vlngFKCompany, ref ldstPortalAdditionDeduction))
                    {
                        // The result is cast because the conversion's declared return type is
                        // IList, not the typed list. If the runtime list type differs from
                        // List<clsAdditionDeduction>, this cast throws. The same pattern is used
                        // for every list below.
                        llstAdditionDeductions = (List<clsAdditionDeduction>)Complex.clsConversion.PopulateObjectListFromDataTable(ldstPortalAdditionDeduction.CopyToDataTable(), lclsAdditionDeduction.GetType(), true);
                        // A success message is added whenever rows were found. The matching "no
                        // records" message in the else branch is added only when detailed logging
                        // is requested.
                        rlsMessages.Add(new DraleRix.Generic.clsMessage("Addition Deduction", lstrMessageHeading, "Records synchronised", DraleRix.Generic.Enums.MessageType.Success));
                    }
                    else
                    {
                        // Finding no addition or deduction rows does not fail the method. The list
                        // keeps its empty starting value, and the same holds for each child type
                        // below.
                        if (vblnDetailedOutputLog) rlsMessages.Add(new DraleRix.Generic.clsMessage("Addition Deduction", lstrMessageHeading, "No records require synchronisation", DraleRix.Generic.Enums.MessageType.Success));
                    }

                    //get division
                    if (lclsPortalDivision.GetPortalDivisionRowsPendingUploadByCompany(vlngFKCompany, ref ldstPortalDivision))
                    {
                        // Divisions are looked up by company, independently of the addition and
                        // deduction result above.
                        llstDivisions = (List<clsDivision>)Complex.clsConversion.PopulateObjectListFromDataTable(ldstPortalDivision.CopyToDataTable(), lclsDivision.GetType(), true);
                        rlsMessages.Add(new DraleRix.Generic.clsMessage("Division", lstrMessageHeading, "Records synchronised", DraleRix.Generic.Enums.MessageType.Success));
                    }
                    else
                    {
                        if (vblnDetailedOutputLog) rlsMessages.Add(new DraleRix.Generic.clsMessage("Division", lstrMessageHeading, "No records require synchronisation", DraleRix.Generic.Enums.MessageType.Success));
                    }

                    //get department
                    if (lclsPortalDepartment.GetPortalDepartmentRowsPendingUploadByCompany(vlngFKCompany, ref ldstPortalDepartment))
                    {
                        // Departments are read the same way; their rows do not depend on divisions
                        // in this code.
                        llstDepartments = (List<clsDepartment>)Complex.clsConversion.PopulateObjectListFromDataTable(ldstPortalDepartment.CopyToDataTable(), lclsDepartment.GetType(), true);
                        rlsMessages.Add(new DraleRix.Generic.clsMessage("Department", lstrMessageHeading, "Records synchronised", DraleRix.Generic.Enums.MessageType.Success));
                    }
                    else
                    {
                        if (vblnDetailedOutputLog) rlsMessages.Add(new DraleRix.Generic.clsMessage("Department", lstrMessageHeading, "No records require synchronisation", DraleRix.Generic.Enums.MessageType.Success));
                    }

                    //get location
                    if (lclsPortalLocation.GetPortalLocationRowsPendingUploadByCompany(vlngFKCompany, ref ldstPortalLocation))
                    {
                        // Locations are converted from the pending rows for the same company key.
                        llstLocations = (List<clsLocation>)Complex.clsConversion.PopulateObjectListFromDataTable(ldstPortalLocation.CopyToDataTable(), lclsLocation.GetType(), true);
                        rlsMessages.Add(new DraleRix.Generic.clsMessage("Location", lstrMessageHeading, "Records synchronised", DraleRix.Generic.Enums.MessageType.Success));
                    }
                    else
                    {
                        if (vblnDetailedOutputLog) rlsMessages.Add(new DraleRix.Generic.clsMessage("Location", lstrMessageHeading, "No records require synchronisation", DraleRix.Generic.Enums.MessageType.Success));
                    }

                    //get EOY Total
                    if (lclsPortalEOYTotal.GetPortalEOYTotalRowsPendingUploadByCompany(vlngFKCompany, ref ldstEOYTotal))
                    {
                        // End of year totals use the table ldstEOYTotal, which is filled by the
                        // ref lookup just as the others are.
                        llstEOYTotals = (List<clsEOYTotal>)Complex.clsConversion.PopulateObjectListFromDataTable(ldstEOYTotal.CopyToDataTable(), lclsEOYTotal.GetType(), true);
                        rlsMessages.Add(new DraleRix.Generic.clsMessage("EOY Total", lstrMessageHeading, "Records synchronised", DraleRix.Generic.Enums.MessageType.Success));
                    }
                    else
                    {
                        if (vblnDetailedOutputLog) rlsMessages.Add(new DraleRix.Generic.clsMessage("EOY Total", lstrMessageHeading, "No records require synchronisation", DraleRix.Generic.Enums.MessageType.Success));
                    }

                    //get pension fund
                    if (lclsPortalPensionFund.GetPortalPensionFundRowsPendingUploadByCompany(vlngFKCompany, ref ldstPortalPensionFund))
                    {
                        // Pension funds are the last company child. After this step all six lists
                        // hold either converted rows or their empty starting value.
                        llstPensionFunds = (List<clsPensionFund>)Complex.clsConversion.PopulateObjectListFromDataTable(ldstPortalPensionFund.CopyToDataTable(), lclsPensionFund.GetType(), true);
                        rlsMessages.Add(new DraleRix.Generic.clsMessage("Pension Fund", lstrMessageHeading, "Records synchronised", DraleRix.Generic.Enums.MessageType.Success));
                    }
                    else
                    {
                        if (vblnDetailedOutputLog) rlsMessages.Add(new DraleRix.Generic.clsMessage("Pension Fund", lstrMessageHeading, "No records require synchronisation", DraleRix.Generic.Enums.MessageType.Success));
                    }
                }
                else
                {
                    // Unlike the child messages, this one is always added, with Information type,
                    // whatever the logging flag.
                    rlsMessages.Add(new DraleRix.Generic.clsMessage("Company", lstrMessageHeading, "No records require synchronisation", DraleRix.Generic.Enums.MessageType.Information));
                    // A false result here makes the caller skip both the employee lookup and the
                    // submission.
                    lblnReturn = false;
                }

                #endregion
                
                #region assign return

                if (lblnReturn)
                {
                    // Assignment happens only on success. If an exception escapes partway through,
                    // the caller's object is never partly filled by this block.
                    robjCPXCompany.Company = lclsCompany;
                    robjCPXCompany.AdditionDeductions = llstAdditionDeductions;
                    robjCPXCompany.Departments = llstDepartments;
                    robjCPXCompany.Divisions = llstDivisions;
                    robjCPXCompany.EOYTotals = llstEOYTotals;
                    robjCPXCompany.Locations = llstLocations;
                    robjCPXCompany.PensionFunds = llstPensionFunds;
                }

                #endregion
            }
            catch (Exception ex)
            {
                // Any failure in a lookup or conversion, including a failed list cast, leaves the
                // method here and reaches the caller. No message is added to rlsMessages for it.
                throw ex;
            }

            return lblnReturn;
        }

        #endregion

        #region Employee

        /// <summary>
        /// Appends one complex employee to rlsEmployeeComplex for each pending employee row of the
        /// company. Each entry holds the employee, its pension funds and its pays. Items already in
        /// the list are kept, because the method only adds to it.
        /// </summary>
        private bool GetComplexEmployeePendingUpload(int vlngFKCompany, bool vblnFirstTimeSync, bool vblnDetailedOutputLog, ref List<WebAPIComplex.clsEmployee> rlsEmployeeComplex, ref List<DraleRix.Generic.clsMessage> rlsMessages)
        {
            bool lblnReturn = true;

            List<clsBLLMessage> llstBLLMessages = new List<clsBLLMessage>();

            string lstrMessageHeading = "SET ME!";

            Object llsObject = new Object();
            
            // Two lookup objects serve every employee in the loop: one for the employee rows and
            // one for per-employee pension fund rows.
            clsPortalEmployee lclsPortalEmployee = new clsPortalEmployee();
            clsPortalEmployeePensionFund lclsPortalEmployeePensionFund = new clsPortalEmployeePensionFund();
            
            BELNETIX.dstxPortalEmployee.vwPortalEmployeeDataTable ldstPortalEmployee = new BELNETIX.dstxPortalEmployee.vwPortalEmployeeDataTable();
            // This table is refilled for each employee through the ref argument of the pension
            // fund lookup.
            BELNETIX.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable ldstPortalEmployeePensionFund = new BELNETIX.dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable();
            
            // Both values are recreated at the top of each loop pass. What is declared here is
            // only the starting value.
            WebAPIComplex.clsEmployee lclsEmployeeComplex = new WebAPIComplex.clsEmployee();
            List<WebAPIComplex.clsPay> llstPayComplex = new List<WebAPIComplex.clsPay>();
            
            #region standard objects

            WebAPIStandard.clsEmployee lclsEmployee = new WebAPIStandard.clsEmployee();
            clsEmployeePensionFund lclsEmployeePensionFund = new clsEmployeePensionFund();
            List<WebAPIStandard.clsEmployee> llstEmployees = new List<WebAPIStandard.clsEmployee>();
            List<clsEmployeePensionFund> llstSrcEmployeePensionFund = new List<clsEmployeePensionFund>();
            
            #endregion

            try
            {
                #region get employee to upload

                //get employee
                if (lclsPortalEmployee.GetPortalEmployeeRowsPendingUploadByCompany(vlngFKCompany, ref ldstPortalEmployee))
                {
                    //itterate through employee data
                    foreach (BELNETIX.dstxPortalEmployee.vwPortalEmployeeRow lrowEmp in ldstPortalEmployee.Rows)
                    {
                        // A fresh complex employee and pay list are needed on each pass, because
                        // the object is added to the output list. Reusing one instance would make
                        // every list entry the same object, holding the last employee's data.
                        lclsEmployeeComplex = new WebAPIComplex.clsEmployee();
                        // This list is passed by ref to GetComplexPayUpload, which appends to it.
                        // Starting empty here keeps one employee's pays out of the next employee's
                        // entry.
                        llstPayComplex = new List<WebAPIComplex.clsPay>();

                        //get employee
                        lclsEmployee = (WebAPIStandard.clsEmployee)Complex.clsConversion.PopulateObjectFromDataRow(lrowEmp, lclsEmployee.GetType(), true);

                        //get employee pension fund
                        if (lclsPortalEmployeePensionFund.GetPortalEmployeePensionFundRowsPendingUploadByEmployee(lrowEmp.lngPKEmployee, ref ldstPortalEmployeePensionFund))
                        {
                            // Pension funds are read per employee using the row's lngPKEmployee.
                            // If none are found, EmployeePensionFunds is simply not set on the
                            // fresh object.
                            llstSrcEmployeePensionFund = (List<clsEmployeePensionFund>)Complex.clsConversion.PopulateObjectListFromDataTable(ldstPortalEmployeePensionFund.CopyToDataTable(), lclsEmployeePensionFund.GetType(), true);
                            // This message is added once per employee that has pension funds. For
                            // example, three such employees produce three identical success
                            // messages.
                            rlsMessages.Add(new DraleRix.Generic.clsMessage("Employee Pension Fund", lstrMessageHeading, "Records synchronised", DraleRix.Generic.Enums.MessageType.Success));

                            //assign to complex
                            lclsEmployeeComplex.EmployeePensionFunds = llstSrcEmployeePensionFund;
                        }

                        //get pay
                        if (GetComplexPayUpload(lrowEmp.lngPKEmployee, true, vblnDetailedOutputLog, ref llstPayComplex, ref rlsMessages))
                        {
                            //get all pay and related
                            lclsEmployeeComplex.Pays = llstPayComplex;
                        }

                        //assign employee
                        lclsEmployeeComplex.Employee = lclsEmployee;

                        //add to complex list
                        rlsEmployeeComplex.Add(lclsEmployeeComplex);
                    }
                }
                else
                {
                    // The false result depends on the logging flag. With logging on and no
                    // employees, the method returns false with a message. With logging off, it
                    // returns true and leaves the list unchanged and silent.
                    if (vblnDetailedOutputLog)
                    {
                        rlsMessages.Add(new DraleRix.Generic.clsMessage("Employee", lstrMessageHeading, "No records require synchronisation", DraleRix.Generic.Enums.MessageType.Success));
                        lblnReturn = false;
                    }
                }

                #endregion
            }
            catch (Exception ex)
            {
                // Exceptions from the employee loop, including those raised inside
                // GetComplexPayUpload, leave through here to SendComplexCompany.
                throw ex;
            }

            // True unless no employee rows were found while detailed logging was on. Pay lookups
            // never affect this result.
            return lblnReturn;
        }

        /// <summary>
        /// Appends one complex pay to rlsPayComplex for each pending pay row of the employee. Each
        /// entry carries up to ten kinds of sub-record, each looked up by that pay's key. The false
        /// result follows the same rule as the employee method: only when no pay rows exist and
        /// detailed logging is on.
        /// </summary>
        private bool GetComplexPayUpload(int vlngFKEmployee, bool vblnFirstTimeSync, bool vblnDetailedOutputLog, ref List<WebAPIComplex.clsPay> rlsPayComplex, ref List<DraleRix.Generic.clsMessage> rlsMessages)
        {
            bool lblnReturn = true;

            string lstrMessageHeading = "";
            
            // One lookup object per sub-record type serves every pay row in the loop below.
            clsPortalPay lclsPortalPay = new clsPortalPay();
            clsPortalPayAdditionDeduction lclsPortalPayAdditionDeduction = new clsPortalPayAdditionDeduction();
            clsPortalPayAEO lclsPortalPayAEO = new clsPortalPayAEO();
            clsPortalPayHoliday lclsPortalPayHoliday = new clsPortalPayHoliday();
            clsPortalPaySAP lclsPortalPaySAP = new clsPortalPaySAP();
            clsPortalPaySMP lclsPortalPaySMP = new clsPortalPaySMP();
            clsPortalPayNI lclsPortalPayNI = new clsPortalPayNI();
            clsPortalPayPensionFund lclsPortalPayPensionFund = new clsPortalPayPensionFund();
            clsPortalPaySPP lclsPortalPaySPP = new clsPortalPaySPP();
            clsPortalPaySharedPL lclsPortalPaySharedPL = new clsPortalPaySharedPL();
            clsPortalPaySick lclsPortalPaySick = new clsPortalPaySick();
            
            // Each typed table is refilled by its lookup through the ref argument for each pay
            // row.
            BELNETIX.dstxPortalPay.vwPortalPayDataTable ldstPortalPay = new BELNETIX.dstxPortalPay.vwPortalPayDataTable();
            BELNETIX.dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionDataTable ldstPortalPayAdditionDeduction = new BELNETIX.dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionDataTable();
            BELNETIX.dstxPortalPayAEO.vwPortalPayAEODataTable ldstPortalPayAEO = new BELNETIX.dstxPortalPayAEO.vwPortalPayAEODataTable();
            BELNETIX.dstxPortalPayHoliday.vwPortalPayHolidayDataTable ldstPortalPayHoliday = new BELNETIX.dstxPortalPayHoliday.vwPortalPayHolidayDataTable();
            BELNETIX.dstxPortalPaySAP.vwPortalPaySAPDataTable ldstPortalPaySAP = new BELNETIX.dstxPortalPaySAP.vwPortalPaySAPDataTable();
            BELNETIX.dstxPortalPaySMP.vwPortalPaySMPDataTable ldstPortalPaySMP = new BELNETIX.dstxPortalPaySMP.vwPortalPaySMPDataTable();
            BELNETIX.dstxPortalPayNI.vwPortalPayNIDataTable ldstPortalPayNI = new BELNETIX.dstxPortalPayNI.vwPortalPayNIDataTable();
            BELNETIX.dstxPortalPayPensionFund.vwPortalPayPensionFundDataTable ldstPortalPayPensionFund = new BELNETIX.dstxPortalPayPensionFund.vwPortalPayPensionFundDataTable();
            BELNETIX.dstxPortalPaySPP.vwPortalPaySPPDataTable ldstPortalPaySPP = new BELNETIX.dstxPortalPaySPP.vwPortalPaySPPDataTable();
            BELNETIX.dstxPortalPaySharedPL.vwPortalPaySharedPLDataTable ldstPortalPaySharedPL = new BELNETIX.dstxPortalPaySharedPL.vwPortalPaySharedPLDataTable();
            BELNETIX.dstxPortalPaySick.vwPortalPaySickDataTable ldstPortalPaySick = new BELNETIX.dstxPortalPaySick.vwPortalPaySickDataTable();
            
            // These instances serve as the target type passed to each conversion, and the lists
            // hold the converted rows.
            WebAPIStandard.clsPay lclsPay = new WebAPIStandard.clsPay();
            clsPayAdditionDeduction lclsPayAdditionDeduction = new clsPayAdditionDeduction();
            clsPayAEO lclsPayAEO = new clsPayAEO();
            clsPayHoliday lclsPayHoliday = new clsPayHoliday();
            clsPayNI lclsPayNI = new clsPayNI();
            clsPayPensionFund lclsPayPensionFund = new clsPayPensionFund();
            clsPaySAP lclsPaySAP = new clsPaySAP();
            clsPaySharedPL lclsPaySharedPL = new clsPaySharedPL();
            clsPaySick lclsPaySick = new clsPaySick();
            clsPaySMP lclsPaySMP = new clsPaySMP();
            clsPaySPP lclsPaySPP = new clsPaySPP();
            WebAPIComplex.clsPay lclsPayComplex = new WebAPIComplex.clsPay();
            List<WebAPIStandard.clsPay> llstPay = new List<WebAPIStandard.clsPay>();
            List<clsPayAdditionDeduction> llstPayAdditionDeductions = new List<clsPayAdditionDeduction>();
            List<clsPayAEO> llstPayAEO = new List<clsPayAEO>();
            List<clsPayHoliday> llstPayHoliday = new List<clsPayHoliday>();
            List<clsPayNI> llstPayNI = new List<clsPayNI>();
            List<clsPayPensionFund> llstPayPensionFund = new List<clsPayPensionFund>();
            List<clsPaySAP> llstPaySAP = new List<clsPaySAP>();
            List<clsPaySharedPL> llstPaySharedPL = new List<clsPaySharedPL>();
            List<clsPaySick> llstPaySick = new List<clsPaySick>();
            List<clsPaySMP> llstPaySMP = new List<clsPaySMP>();
            List<clsPaySPP> llstPaySPP = new List<clsPaySPP>();
            
            try
            {
                #region get pay

                //get pay
                if (lclsPortalPay.GetPortalPayPendingUploadByEmployee(vlngFKEmployee, ref ldstPortalPay))
                {
                    //itterate through pay data
                    foreach (BELNETIX.dstxPortalPay.vwPortalPayRow lrowPay in ldstPortalPay.Rows)
                    {
                        // A new complex pay for each row means that a sub-record lookup returning
                        // false leaves that property unset on this pay. Nothing carries over from
                        // the previous pay row.
                        lclsPayComplex = new WebAPIComplex.clsPay();

                        //get pay
                        lclsPay = (WebAPIStandard.clsPay)Complex.clsConversion.PopulateObjectFromDataRow(lrowPay, lclsPay.GetType(), true);

                        //get pay addition deduction
                        if (lclsPortalPayAdditionDeduction.GetPortalPayAdditionDeductionRowByPay(lrowPay.lngPKPay, ref ldstPortalPayAdditionDeduction))
                        {
                            // Sub-records are fetched with lrowPay.lngPKPay, so each list belongs
                            // to exactly one pay. The variable is reassigned from the conversion
                            // result rather than added to.
                            llstPayAdditionDeductions = (List<clsPayAdditionDeduction>)Complex.clsConversion.PopulateObjectListFromDataTable(ldstPortalPayAdditionDeduction.CopyToDataTable(), lclsPayAdditionDeduction.GetType(), true);
                            rlsMessages.Add(new DraleRix.Generic.clsMessage("Addition Deduction", lstrMessageHeading, "Records synchronised", DraleRix.Generic.Enums.MessageType.Success));

                            // The property is set only inside the success branch. A pay with no
                            // additions or deductions keeps whatever default the complex pay type
                            // has.
                            lclsPayComplex.PayAdditionDeductions = llstPayAdditionDeductions;
                        }
                        
                        //get pay aeo
                        if (lclsPortalPayAEO.GetPortalPayAEORowByPay(lrowPay.lngPKPay, ref ldstPortalPayAEO))
                        {
                            // AEO rows follow the same pattern: look up by pay key, convert, add a
                            // message, attach.
                            llstPayAEO = (List<clsPayAEO>)Complex.clsConversion.PopulateObjectListFromDataTable(ldstPortalPayAEO.CopyToDataTable(), lclsPayAEO.GetType(), true);
                            rlsMessages.Add(new DraleRix.Generic.clsMessage("AEO", lstrMessageHeading, "Records synchronised", DraleRix.Generic.Enums.MessageType.Success));

                            lclsPayComplex.PayAEOs = llstPayAEO;
                        }

                        //get pay holiday
                        if (lclsPortalPayHoliday.GetPortalPayHolidayRowByPay(lrowPay.lngPKPay, ref ldstPortalPayHoliday))
                        {
                            // Holiday rows are attached to the same complex pay object created at
                            // the top of this pass.
                            llstPayHoliday = (List<clsPayHoliday>)Complex.clsConversion.PopulateObjectListFromDataTable(ldstPortalPayHoliday.CopyToDataTable(), lclsPayHoliday.GetType(), true);
                            rlsMessages.Add(new DraleRix.Generic.clsMessage("Pay Holiday", lstrMessageHeading, "Records synchronised", DraleRix.Generic.Enums.MessageType.Success));

                            lclsPayComplex.PayHolidays = llstPayHoliday;
                        }

                        //get pay ni
                        if (lclsPortalPayNI.GetPortalPayNIRowByPay(lrowPay.lngPKPay, ref ldstPortalPayNI))
                        {
                            // NI rows for the pay are converted and attached when found.
                            llstPayNI = (List<clsPayNI>)Complex.clsConversion.PopulateObjectListFromDataTable(ldstPortalPayNI.CopyToDataTable(), lclsPayNI.GetType(), true);
                            rlsMessages.Add(new DraleRix.Generic.clsMessage("Pay NI", lstrMessageHeading, "Records synchronised", DraleRix.Generic.Enums.MessageType.Success));

                            lclsPayComplex.PayNIs = llstPayNI;
                        }

                        //get pay pension fund
                        if (lclsPortalPayPensionFund.GetPortalPayPensionFundRowByPay(lrowPay.lngPKPay, ref ldstPortalPayPensionFund))
                        {
                            // Pay pension fund rows are read here, separately from the
                            // employee-level pension funds read by the caller.
                            llstPayPensionFund = (List<clsPayPensionFund>)Complex.clsConversion.PopulateObjectListFromDataTable(ldstPortalPayPensionFund.CopyToDataTable(), lclsPayPensionFund.GetType(), true);
                            rlsMessages.Add(new DraleRix.Generic.clsMessage("Pay Pension Fund", lstrMessageHeading, "Records synchronised", DraleRix.Generic.Enums.MessageType.Success));

                            lclsPayComplex.PayPensionFunds = llstPayPensionFund;
                        }

                        //get pay sap
                        if (lclsPortalPaySAP.GetPortalPaySAPRowByPay(lrowPay.lngPKPay, ref ldstPortalPaySAP))
                        {
                            // SAP rows for this pay are converted and attached when found.
                            llstPaySAP = (List<clsPaySAP>)Complex.clsConversion.PopulateObjectListFromDataTable(ldstPortalPaySAP.CopyToDataTable(), lclsPaySAP.GetType(), true);
                            rlsMessages.Add(new DraleRix.Generic.clsMessage("Pay SAP", lstrMessageHeading, "Records synchronised", DraleRix.Generic.Enums.MessageType.Success));

                            lclsPayComplex.PaySAPs = llstPaySAP;
                        }

                        //get pay shared pl
                        if (lclsPortalPaySharedPL.GetPortalPaySharedPLByPay(lrowPay.lngPKPay, ref ldstPortalPaySharedPL))
                        {
                            // Shared PL rows are read through a lookup whose method name has no
                            // Row segment, unlike the others, but the call pattern is the same.
                            llstPaySharedPL = (List<clsPaySharedPL>)Complex.clsConversion.PopulateObjectListFromDataTable(ldstPortalPaySharedPL.CopyToDataTable(), lclsPaySharedPL.GetType(), true);
                            rlsMessages.Add(new DraleRix.Generic.clsMessage("Pay SAP", lstrMessageHeading, "Records synchronised", DraleRix.Generic.Enums.MessageType.Success));

                            lclsPayComplex.PaySharedPLs = llstPaySharedPL;
                        }

                        //get pay sick
                        if (lclsPortalPaySick.GetPortalPaySickRowByPay(lrowPay.lngPKPay, ref ldstPortalPaySick))
                        {
                            // Sick rows for this pay are converted and attached when found.
                            llstPaySick = (List<clsPaySick>)Complex.clsConversion.PopulateObjectListFromDataTable(ldstPortalPaySick.CopyToDataTable(), lclsPaySick.GetType(), true);
                            rlsMessages.Add(new DraleRix.Generic.clsMessage("Pay Sick", lstrMessageHeading, "Records synchronised", DraleRix.Generic.Enums.MessageType.Success));

                            lclsPayComplex.PaySicks = llstPaySick;
                        }

                        //get pay smp
                        if (lclsPortalPaySMP.GetPortalPaySMPRowByPay(lrowPay.lngPKPay, ref ldstPortalPaySMP))
                        {
                            // SMP rows for this pay are converted and attached when found.
                            llstPaySMP = (List<clsPaySMP>)Complex.clsConversion.PopulateObjectListFromDataTable(ldstPortalPaySMP.CopyToDataTable(), lclsPaySMP.GetType(), true);
                            rlsMessages.Add(new DraleRix.Generic.clsMessage("Pay SMP", lstrMessageHeading, "Records synchronised", DraleRix.Generic.Enums.MessageType.Success));

                            lclsPayComplex.PaySMPs = llstPaySMP;
                        }

                        //get pay spp
                        if (lclsPortalPaySPP.GetPortalPaySPPRowByPay(lrowPay.lngPKPay, ref ldstPortalPaySPP))
                        {
                            // SPP is the last of the ten sub-record types read for each pay row.
                            llstPaySPP = (List<clsPaySPP>)Complex.clsConversion.PopulateObjectListFromDataTable(ldstPortalPaySPP.CopyToDataTable(), lclsPaySPP.GetType(), true);
                            rlsMessages.Add(new DraleRix.Generic.clsMessage("Pay SPP", lstrMessageHeading, "Records synchronised", DraleRix.Generic.Enums.MessageType.Success));

                            lclsPayComplex.PaySPPs = llstPaySPP;
                        }

                        //assign pay
                        lclsPayComplex.Pay = lclsPay;

                        //add to list
                        rlsPayComplex.Add(lclsPayComplex);
                    }
                }
                else
                {
                    // With logging off, an employee without pending pays still returns true. The
                    // caller then assigns the empty list to Pays.
                    if (vblnDetailedOutputLog)
                    {
                        rlsMessages.Add(new DraleRix.Generic.clsMessage("Pay", lstrMessageHeading, "No records require synchronisation", DraleRix.Generic.Enums.MessageType.Success));
                        // This false tells GetComplexEmployeePendingUpload to leave Pays unset for
                        // this employee. It does not stop the employee from being added.
                        lblnReturn = false;
                    }
                }

                #endregion
            }
            catch (Exception ex)
            {
                // An exception here stops the loop over pays and also the caller's loop over
                // employees. Entries already appended to the ref lists remain.
                throw ex;
            }

            // The result reflects only whether pay rows were found, not whether any sub-record
            // lookups succeeded.
            return lblnReturn;
        }

        #endregion

        #endregion
    }
}
