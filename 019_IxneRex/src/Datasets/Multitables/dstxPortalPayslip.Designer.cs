namespace IxneRex.Datasets.Multitables {
    using System;
    
    
    public partial class dstxPortalPayslip : global::System.Data.DataSet {
        public partial class vwPortalPayslipMainDataTable : global::System.Data.TypedTableBase<vwPortalPayslipMainRow> {
            
            private global::System.Data.DataColumn columnstrStaffNo;
            
            private global::System.Data.DataColumn columnlngWPKPortalPay;
            
            private global::System.Data.DataColumn columnstrCompanyName;
            
            private global::System.Data.DataColumn columnstrTaxDistrict;
            
            private global::System.Data.DataColumn columnstrTaxRef;
            
            private global::System.Data.DataColumn columnstrSurname;
            
            private global::System.Data.DataColumn columnstrForenames;
            
            private global::System.Data.DataColumn columnstrAddress1;
            
            private global::System.Data.DataColumn columnstrAddress2;
            
            private global::System.Data.DataColumn columnstrAddress3;
            
            private global::System.Data.DataColumn columnstrAddress4;
            
            private global::System.Data.DataColumn columnstrPostcode;
            
            private global::System.Data.DataColumn columnstrNINumber;
            
            private global::System.Data.DataColumn columnlngTaxWM;
            
            private global::System.Data.DataColumn columndtmPayDate;
            
            private global::System.Data.DataColumn columnstrTaxCode;
            
            private global::System.Data.DataColumn columnblnCumulativeTaxBasis;
            
            private global::System.Data.DataColumn columndblSumOfBFNIEE;
            
            private global::System.Data.DataColumn columndblBFGP;
            
            private global::System.Data.DataColumn columndblBFTax;
            
            private global::System.Data.DataColumn columndblP45GP;
            
            private global::System.Data.DataColumn columndblP45Tax;
            
            private global::System.Data.DataColumn columndblBasicHrs;
            
            private global::System.Data.DataColumn columndblBasicRate;
            
            private global::System.Data.DataColumn columndblBasicPay;
            
            private global::System.Data.DataColumn columndblSLoanDedn;
            
            private global::System.Data.DataColumn columndblTaxGrs;
            
            private global::System.Data.DataColumn columndblNIEE;
            
            private global::System.Data.DataColumn columndblTax;
            
            private global::System.Data.DataColumn columndblSSP;
            
            private global::System.Data.DataColumn columndblSMP;
            
            private global::System.Data.DataColumn columndblBFRound;
            
            private global::System.Data.DataColumn columndblCFRound;
            
            private global::System.Data.DataColumn columndblNetPay;
            
            private global::System.Data.DataColumn columnlngPayStatus;
            
            private global::System.Data.DataColumn columndblTaxCredits;
            
            private global::System.Data.DataColumn columnlngenmPayFrequency;
            
            private global::System.Data.DataColumn columnstrNICode;
            
            private global::System.Data.DataColumn columnlngenmPaymentMethod;
            
            private global::System.Data.DataColumn columndblNIEeRebate;
            
            private global::System.Data.DataColumn columndblNIEeRefund;
            
            private global::System.Data.DataColumn columndblGrossPay;
            
            private global::System.Data.DataColumn columndblPensionDeductions;
            
            private global::System.Data.DataColumn columndblOtherDeductions;
            
            private global::System.Data.DataColumn columnblnForenamesOnPayslip;
            
            private global::System.Data.DataColumn columndblBFNIEarnings;
            
            private global::System.Data.DataColumn columndblSumOfdblNIEarnings;
            
            private global::System.Data.DataColumn columndblSAP;
            
            private global::System.Data.DataColumn columnstrDivisionName;
            
            private global::System.Data.DataColumn columnstrLocationName;
            
            private global::System.Data.DataColumn columnstrDepartmentName;
            
            private global::System.Data.DataColumn columnlngWPKPortalCompany;
            
            private global::System.Data.DataColumn columnstrStaffNoAdjusted;
            
            private global::System.Data.DataColumn columnstrEmpName;
            
            private global::System.Data.DataColumn columndblHolidayTaken;
            
            private global::System.Data.DataColumn columndblBFHolidayTaken;
            
            private global::System.Data.DataColumn columnblnHolidayHours;
            
            private global::System.Data.DataColumn columndblSumOfdblBFHolidayPayCreditsTaken;
            
            private global::System.Data.DataColumn columndblSumOfdblHolidayPayCreditsAccruedThisPeriod;
            
            private global::System.Data.DataColumn columndblHolAllowance;
            
            private global::System.Data.DataColumn columndblSumOfdblBFHolidayPayCreditsAccrued;
            
            private global::System.Data.DataColumn columndblCFHolsTaken;
            
            private global::System.Data.DataColumn columndblSumOfdblHolidayTaken;
            
            private global::System.Data.DataColumn columndblSumOfdblHolidayPayCreditsTaken;
            
            private global::System.Data.DataColumn columndblSUMOFDBLBFNIEEREBATE;
            
            private global::System.Data.DataColumn columndblSUMOFDBLNIEEREFUND;
            
            private global::System.Data.DataColumn columndblSUMOFDBLBFNIEEREFUND;
            
            private global::System.Data.DataColumn columndblSUMOFDBLBFNIEARNINGS;
            
            private global::System.Data.DataColumn columndblSumOfdblHolidayCreditsAdjustment;
            
            private global::System.Data.DataColumn columndblSumOfdblBFHolCreditsAdjustment;
            
            private global::System.Data.DataColumn columndblBFTaxGrs;
            
            private global::System.Data.DataColumn columnstrEmployeeEmailAddress;
            
            private global::System.Data.DataColumn columnblnFinalPayment;
            
            private global::System.Data.DataColumn columnstrPayslipMessage;
            
            private global::System.Data.DataColumn columnstrSubcontractorVerificationNumber;
            
            private global::System.Data.DataColumn columndblSubContractorUTR;
            
            private global::System.Data.DataColumn columnblnSubcontractor;
            
            private global::System.Data.DataColumn columnlngPKEmployee;
            
            private global::System.Data.DataColumn columndblNIER;
            
            private global::System.Data.DataColumn columnlngPayWM;
            
            private global::System.Data.DataColumn columnSUMOFDBLNIEE;
            
            private global::System.Data.DataColumn columnSUMOFDBLNIEEREBATE;
            
            private global::System.Data.DataColumn columndblOSPP;
            
            private global::System.Data.DataColumn columndblASPP;
            
            private global::System.Data.DataColumn columnstrCompanyAddress1;
            
            private global::System.Data.DataColumn columnstrCompanyAddress2;
            
            private global::System.Data.DataColumn columnstrCompanyAddress3;
            
            private global::System.Data.DataColumn columnstrCompanyPostcode;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn dblSubContractorUTRColumn {
                get {
                    return this.columndblSubContractorUTR;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn blnSubcontractorColumn {
                get {
                    return this.columnblnSubcontractor;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn lngPKEmployeeColumn {
                get {
                    return this.columnlngPKEmployee;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn dblNIERColumn {
                get {
                    return this.columndblNIER;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn lngPayWMColumn {
                get {
                    return this.columnlngPayWM;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn SUMOFDBLNIEEColumn {
                get {
                    return this.columnSUMOFDBLNIEE;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn SUMOFDBLNIEEREBATEColumn {
                get {
                    return this.columnSUMOFDBLNIEEREBATE;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn dblOSPPColumn {
                get {
                    return this.columndblOSPP;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn dblASPPColumn {
                get {
                    return this.columndblASPP;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn strCompanyAddress1Column {
                get {
                    return this.columnstrCompanyAddress1;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn strCompanyAddress2Column {
                get {
                    return this.columnstrCompanyAddress2;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn strCompanyAddress3Column {
                get {
                    return this.columnstrCompanyAddress3;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public global::System.Data.DataColumn strCompanyPostcodeColumn {
                get {
                    return this.columnstrCompanyPostcode;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.ComponentModel.Browsable(false)]
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public vwPortalPayslipMainRow this[int index] {
                get {
                    return ((vwPortalPayslipMainRow)(this.Rows[index]));
                }
            }
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event vwPortalPayslipMainRowChangeEventHandler vwPortalPayslipMainRowChanging;
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event vwPortalPayslipMainRowChangeEventHandler vwPortalPayslipMainRowChanged;
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event vwPortalPayslipMainRowChangeEventHandler vwPortalPayslipMainRowDeleting;
            
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public event vwPortalPayslipMainRowChangeEventHandler vwPortalPayslipMainRowDeleted;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public void AddvwPortalPayslipMainRow(vwPortalPayslipMainRow row) {
                this.Rows.Add(row);
            }
            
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
