namespace IxneRex.Datasets.Extended {
    
    
    public partial class dstxPortalPayslipMain : global::System.Data.DataSet {
        public partial class vwPortalPayslipMainDataTable : global::System.Data.TypedTableBase<vwPortalPayslipMainRow> {

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public vwPortalPayslipMainRow AddvwPortalPayslipMainRow(string strStaffNo, long lngWPKPortalPay, string strCompanyName, string strTaxDistrict, string strTaxRef, string strSurname, string strForenames, string strAddress1, string strAddress2, string strAddress3, string strAddress4, string strPostcode, string strNINumber, int lngTaxWM, System.DateTime dtmPayDate, string strTaxCode, bool blnCumulativeTaxBasis, decimal dblSumOfBFNIEE, decimal dblBFGP, decimal dblBFTax, decimal dblP45GP, decimal dblP45Tax, decimal dblBasicHrs, decimal dblBasicRate, decimal dblBasicPay, decimal dblSLoanDedn, decimal dblTaxGrs, decimal dblNIEE, decimal dblTax, decimal dblSSP, decimal dblSMP, decimal dblBFRound, decimal dblCFRound, decimal dblNetPay, int lngPayStatus, decimal dblTaxCredits, int lngenmPayFrequency, string strNICode, int lngenmPaymentMethod, decimal dblNIEeRebate, decimal dblNIEeRefund, decimal dblGrossPay, decimal dblPensionDeductions, decimal dblOtherDeductions, bool blnForenamesOnPayslip, decimal dblBFNIEarnings, decimal dblSumOfdblNIEarnings, decimal dblSAP, string strDivisionName, string strLocationName, string strDepartmentName, long lngWPKPortalCompany, string strStaffNoAdjusted, string strEmpName, decimal dblHolidayTaken, decimal dblBFHolidayTaken, bool blnHolidayHours, decimal dblSumOfdblBFHolidayPayCreditsTaken, decimal dblSumOfdblHolidayPayCreditsAccruedThisPeriod, decimal dblHolAllowance, decimal dblSumOfdblBFHolidayPayCreditsAccrued, decimal dblCFHolsTaken, decimal dblSumOfdblHolidayTaken, decimal dblSumOfdblHolidayPayCreditsTaken, decimal dblSUMOFDBLBFNIEEREBATE, decimal dblSUMOFDBLNIEEREFUND, decimal dblSUMOFDBLBFNIEEREFUND, decimal dblSUMOFDBLBFNIEARNINGS, decimal dblSumOfdblHolidayCreditsAdjustment, decimal dblSumOfdblBFHolCreditsAdjustment, decimal dblBFTaxGrs, string strEmployeeEmailAddress, bool blnFinalPayment, string strPayslipMessage, string strSubcontractorVerificationNumber, decimal dblSubContractorUTR, bool blnSubcontractor, long lngPKEmployee, decimal dblNIER, int lngPayWM, decimal SUMOFDBLNIEE, decimal SUMOFDBLNIEEREBATE, decimal dblOSPP, decimal dblASPP, string strCompanyAddress1, string strCompanyAddress2, string strCompanyAddress3, string strCompanyPostcode) {
                vwPortalPayslipMainRow rowvwPortalPayslipMainRow = ((vwPortalPayslipMainRow)(this.NewRow()));
                object[] columnValuesArray = new object[] {
                        strStaffNo,
                        lngWPKPortalPay,
                        strCompanyName,
                        strTaxDistrict,
                        strTaxRef,
                        strSurname,
                        strForenames,
                        strAddress1,
                        strAddress2,
                        strAddress3,
                        strAddress4,
                        strPostcode,
                        strNINumber,
                        lngTaxWM,
                        dtmPayDate,
                        strTaxCode,
                        blnCumulativeTaxBasis,
                        dblSumOfBFNIEE,
                        dblBFGP,
                        dblBFTax,
                        dblP45GP,
                        dblP45Tax,
                        dblBasicHrs,
                        dblBasicRate,
                        dblBasicPay,
                        dblSLoanDedn,
                        dblTaxGrs,
                        dblNIEE,
                        dblTax,
                        dblSSP,
                        dblSMP,
                        dblBFRound,
                        dblCFRound,
                        dblNetPay,
                        lngPayStatus,
                        dblTaxCredits,
                        lngenmPayFrequency,
                        strNICode,
                        lngenmPaymentMethod,
                        dblNIEeRebate,
                        dblNIEeRefund,
                        dblGrossPay,
                        dblPensionDeductions,
                        dblOtherDeductions,
                        blnForenamesOnPayslip,
                        dblBFNIEarnings,
                        dblSumOfdblNIEarnings,
                        dblSAP,
                        strDivisionName,
                        strLocationName,
                        strDepartmentName,
                        lngWPKPortalCompany,
                        strStaffNoAdjusted,
                        strEmpName,
                        dblHolidayTaken,
                        dblBFHolidayTaken,
                        blnHolidayHours,
                        dblSumOfdblBFHolidayPayCreditsTaken,
                        dblSumOfdblHolidayPayCreditsAccruedThisPeriod,
                        dblHolAllowance,
                        dblSumOfdblBFHolidayPayCreditsAccrued,
                        dblCFHolsTaken,
                        dblSumOfdblHolidayTaken,
                        dblSumOfdblHolidayPayCreditsTaken,
                        dblSUMOFDBLBFNIEEREBATE,
                        dblSUMOFDBLNIEEREFUND,
                        dblSUMOFDBLBFNIEEREFUND,
                        dblSUMOFDBLBFNIEARNINGS,
                        dblSumOfdblHolidayCreditsAdjustment,
                        dblSumOfdblBFHolCreditsAdjustment,
                        dblBFTaxGrs,
                        strEmployeeEmailAddress,
                        blnFinalPayment,
                        strPayslipMessage,
                        strSubcontractorVerificationNumber,
                        dblSubContractorUTR,
                        blnSubcontractor,
                        lngPKEmployee,
                        dblNIER,
                        lngPayWM,
                        SUMOFDBLNIEE,
                        SUMOFDBLNIEEREBATE,
                        dblOSPP,
                        dblASPP,
                        strCompanyAddress1,
                        strCompanyAddress2,
                        strCompanyAddress3,
                        strCompanyPostcode};
                rowvwPortalPayslipMainRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowvwPortalPayslipMainRow);
                return rowvwPortalPayslipMainRow;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public vwPortalPayslipMainRow FindBylngWPKPortalPay(long lngWPKPortalPay) {
                return ((vwPortalPayslipMainRow)(this.Rows.Find(new object[] {
                            lngWPKPortalPay})));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public override global::System.Data.DataTable Clone() {
                vwPortalPayslipMainDataTable cln = ((vwPortalPayslipMainDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataTable CreateInstance() {
                return new vwPortalPayslipMainDataTable();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            internal void InitVars() {
                this.columnstrStaffNo = base.Columns["strStaffNo"];
                this.columnlngWPKPortalPay = base.Columns["lngWPKPortalPay"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrTaxDistrict = base.Columns["strTaxDistrict"];
                this.columnstrTaxRef = base.Columns["strTaxRef"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnstrForenames = base.Columns["strForenames"];
                this.columnstrAddress1 = base.Columns["strAddress1"];
                this.columnstrAddress2 = base.Columns["strAddress2"];
                this.columnstrAddress3 = base.Columns["strAddress3"];
                this.columnstrAddress4 = base.Columns["strAddress4"];
                this.columnstrPostcode = base.Columns["strPostcode"];
                this.columnstrNINumber = base.Columns["strNINumber"];
                this.columnlngTaxWM = base.Columns["lngTaxWM"];
                this.columndtmPayDate = base.Columns["dtmPayDate"];
                this.columnstrTaxCode = base.Columns["strTaxCode"];
                this.columnblnCumulativeTaxBasis = base.Columns["blnCumulativeTaxBasis"];
                this.columndblSumOfBFNIEE = base.Columns["dblSumOfBFNIEE"];
                this.columndblBFGP = base.Columns["dblBFGP"];
                this.columndblBFTax = base.Columns["dblBFTax"];
                this.columndblP45GP = base.Columns["dblP45GP"];
                this.columndblP45Tax = base.Columns["dblP45Tax"];
                this.columndblBasicHrs = base.Columns["dblBasicHrs"];
                this.columndblBasicRate = base.Columns["dblBasicRate"];
                this.columndblBasicPay = base.Columns["dblBasicPay"];
                this.columndblSLoanDedn = base.Columns["dblSLoanDedn"];
                this.columndblTaxGrs = base.Columns["dblTaxGrs"];
                this.columndblNIEE = base.Columns["dblNIEE"];
                this.columndblTax = base.Columns["dblTax"];
                this.columndblSSP = base.Columns["dblSSP"];
                this.columndblSMP = base.Columns["dblSMP"];
                this.columndblBFRound = base.Columns["dblBFRound"];
                this.columndblCFRound = base.Columns["dblCFRound"];
                this.columndblNetPay = base.Columns["dblNetPay"];
                this.columnlngPayStatus = base.Columns["lngPayStatus"];
                this.columndblTaxCredits = base.Columns["dblTaxCredits"];
                this.columnlngenmPayFrequency = base.Columns["lngenmPayFrequency"];
                this.columnstrNICode = base.Columns["strNICode"];
                this.columnlngenmPaymentMethod = base.Columns["lngenmPaymentMethod"];
                this.columndblNIEeRebate = base.Columns["dblNIEeRebate"];
                this.columndblNIEeRefund = base.Columns["dblNIEeRefund"];
                this.columndblGrossPay = base.Columns["dblGrossPay"];
                this.columndblPensionDeductions = base.Columns["dblPensionDeductions"];
                this.columndblOtherDeductions = base.Columns["dblOtherDeductions"];
                this.columnblnForenamesOnPayslip = base.Columns["blnForenamesOnPayslip"];
                this.columndblBFNIEarnings = base.Columns["dblBFNIEarnings"];
                this.columndblSumOfdblNIEarnings = base.Columns["dblSumOfdblNIEarnings"];
                this.columndblSAP = base.Columns["dblSAP"];
                this.columnstrDivisionName = base.Columns["strDivisionName"];
                this.columnstrLocationName = base.Columns["strLocationName"];
                this.columnstrDepartmentName = base.Columns["strDepartmentName"];
                this.columnlngWPKPortalCompany = base.Columns["lngWPKPortalCompany"];
                this.columnstrStaffNoAdjusted = base.Columns["strStaffNoAdjusted"];
                this.columnstrEmpName = base.Columns["strEmpName"];
                this.columndblHolidayTaken = base.Columns["dblHolidayTaken"];
                this.columndblBFHolidayTaken = base.Columns["dblBFHolidayTaken"];
                this.columnblnHolidayHours = base.Columns["blnHolidayHours"];
                this.columndblSumOfdblBFHolidayPayCreditsTaken = base.Columns["dblSumOfdblBFHolidayPayCreditsTaken"];
                this.columndblSumOfdblHolidayPayCreditsAccruedThisPeriod = base.Columns["dblSumOfdblHolidayPayCreditsAccruedThisPeriod"];
                this.columndblHolAllowance = base.Columns["dblHolAllowance"];
                this.columndblSumOfdblBFHolidayPayCreditsAccrued = base.Columns["dblSumOfdblBFHolidayPayCreditsAccrued"];
                this.columndblCFHolsTaken = base.Columns["dblCFHolsTaken"];
                this.columndblSumOfdblHolidayTaken = base.Columns["dblSumOfdblHolidayTaken"];
                this.columndblSumOfdblHolidayPayCreditsTaken = base.Columns["dblSumOfdblHolidayPayCreditsTaken"];
                this.columndblSUMOFDBLBFNIEEREBATE = base.Columns["dblSUMOFDBLBFNIEEREBATE"];
                this.columndblSUMOFDBLNIEEREFUND = base.Columns["dblSUMOFDBLNIEEREFUND"];
                this.columndblSUMOFDBLBFNIEEREFUND = base.Columns["dblSUMOFDBLBFNIEEREFUND"];
                this.columndblSUMOFDBLBFNIEARNINGS = base.Columns["dblSUMOFDBLBFNIEARNINGS"];
                this.columndblSumOfdblHolidayCreditsAdjustment = base.Columns["dblSumOfdblHolidayCreditsAdjustment"];
                this.columndblSumOfdblBFHolCreditsAdjustment = base.Columns["dblSumOfdblBFHolCreditsAdjustment"];
                this.columndblBFTaxGrs = base.Columns["dblBFTaxGrs"];
                this.columnstrEmployeeEmailAddress = base.Columns["strEmployeeEmailAddress"];
                this.columnblnFinalPayment = base.Columns["blnFinalPayment"];
                this.columnstrPayslipMessage = base.Columns["strPayslipMessage"];
                this.columnstrSubcontractorVerificationNumber = base.Columns["strSubcontractorVerificationNumber"];
                this.columndblSubContractorUTR = base.Columns["dblSubContractorUTR"];
                this.columnblnSubcontractor = base.Columns["blnSubcontractor"];
                this.columnlngPKEmployee = base.Columns["lngPKEmployee"];
                this.columndblNIER = base.Columns["dblNIER"];
                this.columnlngPayWM = base.Columns["lngPayWM"];
                this.columnSUMOFDBLNIEE = base.Columns["SUMOFDBLNIEE"];
                this.columnSUMOFDBLNIEEREBATE = base.Columns["SUMOFDBLNIEEREBATE"];
                this.columndblOSPP = base.Columns["dblOSPP"];
                this.columndblASPP = base.Columns["dblASPP"];
                this.columnstrCompanyAddress1 = base.Columns["strCompanyAddress1"];
                this.columnstrCompanyAddress2 = base.Columns["strCompanyAddress2"];
                this.columnstrCompanyAddress3 = base.Columns["strCompanyAddress3"];
                this.columnstrCompanyPostcode = base.Columns["strCompanyPostcode"];
            }
        }
    }
}
