namespace IxneRex.Datasets.Multitables {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema")]
    [global::System.Xml.Serialization.XmlRootAttribute("dstxPortalPayslip")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")]
    public partial class dstxPortalPayslip : global::System.Data.DataSet {

        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        [global::System.Serializable()]
        [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")]
        public partial class vwPortalPayslipMainDataTable : global::System.Data.TypedTableBase<vwPortalPayslipMainRow> {
        
			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			[global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
			private void InitClass() {
				this.columnstrStaffNo = new global::System.Data.DataColumn("strStaffNo", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrStaffNo);
				this.columnlngWPKPortalPay = new global::System.Data.DataColumn("lngWPKPortalPay", typeof(long), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnlngWPKPortalPay);
				this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrCompanyName);
				this.columnstrTaxDistrict = new global::System.Data.DataColumn("strTaxDistrict", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrTaxDistrict);
				this.columnstrTaxRef = new global::System.Data.DataColumn("strTaxRef", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrTaxRef);
				this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrSurname);
				this.columnstrForenames = new global::System.Data.DataColumn("strForenames", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrForenames);
				this.columnstrAddress1 = new global::System.Data.DataColumn("strAddress1", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrAddress1);
				this.columnstrAddress2 = new global::System.Data.DataColumn("strAddress2", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrAddress2);
				this.columnstrAddress3 = new global::System.Data.DataColumn("strAddress3", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrAddress3);
				this.columnstrAddress4 = new global::System.Data.DataColumn("strAddress4", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrAddress4);
				this.columnstrPostcode = new global::System.Data.DataColumn("strPostcode", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrPostcode);
				this.columnstrNINumber = new global::System.Data.DataColumn("strNINumber", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrNINumber);
				this.columnlngTaxWM = new global::System.Data.DataColumn("lngTaxWM", typeof(int), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnlngTaxWM);
				this.columndtmPayDate = new global::System.Data.DataColumn("dtmPayDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndtmPayDate);
				this.columnstrTaxCode = new global::System.Data.DataColumn("strTaxCode", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrTaxCode);
				this.columnblnCumulativeTaxBasis = new global::System.Data.DataColumn("blnCumulativeTaxBasis", typeof(bool), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnblnCumulativeTaxBasis);
				this.columndblSumOfBFNIEE = new global::System.Data.DataColumn("dblSumOfBFNIEE", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblSumOfBFNIEE);
				this.columndblBFGP = new global::System.Data.DataColumn("dblBFGP", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblBFGP);
				this.columndblBFTax = new global::System.Data.DataColumn("dblBFTax", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblBFTax);
				this.columndblP45GP = new global::System.Data.DataColumn("dblP45GP", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblP45GP);
				this.columndblP45Tax = new global::System.Data.DataColumn("dblP45Tax", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblP45Tax);
				this.columndblBasicHrs = new global::System.Data.DataColumn("dblBasicHrs", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblBasicHrs);
				this.columndblBasicRate = new global::System.Data.DataColumn("dblBasicRate", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblBasicRate);
				this.columndblBasicPay = new global::System.Data.DataColumn("dblBasicPay", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblBasicPay);
				this.columndblSLoanDedn = new global::System.Data.DataColumn("dblSLoanDedn", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblSLoanDedn);
				this.columndblTaxGrs = new global::System.Data.DataColumn("dblTaxGrs", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblTaxGrs);
				this.columndblNIEE = new global::System.Data.DataColumn("dblNIEE", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblNIEE);
				this.columndblTax = new global::System.Data.DataColumn("dblTax", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblTax);
				this.columndblSSP = new global::System.Data.DataColumn("dblSSP", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblSSP);
				this.columndblSMP = new global::System.Data.DataColumn("dblSMP", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblSMP);
				this.columndblBFRound = new global::System.Data.DataColumn("dblBFRound", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblBFRound);
				this.columndblCFRound = new global::System.Data.DataColumn("dblCFRound", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblCFRound);
				this.columndblNetPay = new global::System.Data.DataColumn("dblNetPay", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblNetPay);
				this.columnlngPayStatus = new global::System.Data.DataColumn("lngPayStatus", typeof(int), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnlngPayStatus);
				this.columndblTaxCredits = new global::System.Data.DataColumn("dblTaxCredits", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblTaxCredits);
				this.columnlngenmPayFrequency = new global::System.Data.DataColumn("lngenmPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnlngenmPayFrequency);
				this.columnstrNICode = new global::System.Data.DataColumn("strNICode", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrNICode);
				this.columnlngenmPaymentMethod = new global::System.Data.DataColumn("lngenmPaymentMethod", typeof(int), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnlngenmPaymentMethod);
				this.columndblNIEeRebate = new global::System.Data.DataColumn("dblNIEeRebate", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblNIEeRebate);
				this.columndblNIEeRefund = new global::System.Data.DataColumn("dblNIEeRefund", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblNIEeRefund);
				this.columndblGrossPay = new global::System.Data.DataColumn("dblGrossPay", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblGrossPay);
				this.columndblPensionDeductions = new global::System.Data.DataColumn("dblPensionDeductions", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblPensionDeductions);
				this.columndblOtherDeductions = new global::System.Data.DataColumn("dblOtherDeductions", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblOtherDeductions);
				this.columnblnForenamesOnPayslip = new global::System.Data.DataColumn("blnForenamesOnPayslip", typeof(bool), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnblnForenamesOnPayslip);
				this.columndblBFNIEarnings = new global::System.Data.DataColumn("dblBFNIEarnings", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblBFNIEarnings);
				this.columndblSumOfdblNIEarnings = new global::System.Data.DataColumn("dblSumOfdblNIEarnings", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblSumOfdblNIEarnings);
				this.columndblSAP = new global::System.Data.DataColumn("dblSAP", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblSAP);
				this.columnstrDivisionName = new global::System.Data.DataColumn("strDivisionName", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrDivisionName);
				this.columnstrLocationName = new global::System.Data.DataColumn("strLocationName", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrLocationName);
				this.columnstrDepartmentName = new global::System.Data.DataColumn("strDepartmentName", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrDepartmentName);
				this.columnlngWPKPortalCompany = new global::System.Data.DataColumn("lngWPKPortalCompany", typeof(long), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnlngWPKPortalCompany);
				this.columnstrStaffNoAdjusted = new global::System.Data.DataColumn("strStaffNoAdjusted", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrStaffNoAdjusted);
				this.columnstrEmpName = new global::System.Data.DataColumn("strEmpName", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrEmpName);
				this.columndblHolidayTaken = new global::System.Data.DataColumn("dblHolidayTaken", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblHolidayTaken);
				this.columndblBFHolidayTaken = new global::System.Data.DataColumn("dblBFHolidayTaken", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblBFHolidayTaken);
				this.columnblnHolidayHours = new global::System.Data.DataColumn("blnHolidayHours", typeof(bool), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnblnHolidayHours);
				this.columndblSumOfdblBFHolidayPayCreditsTaken = new global::System.Data.DataColumn("dblSumOfdblBFHolidayPayCreditsTaken", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblSumOfdblBFHolidayPayCreditsTaken);
				this.columndblSumOfdblHolidayPayCreditsAccruedThisPeriod = new global::System.Data.DataColumn("dblSumOfdblHolidayPayCreditsAccruedThisPeriod", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblSumOfdblHolidayPayCreditsAccruedThisPeriod);
				this.columndblHolAllowance = new global::System.Data.DataColumn("dblHolAllowance", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblHolAllowance);
				this.columndblSumOfdblBFHolidayPayCreditsAccrued = new global::System.Data.DataColumn("dblSumOfdblBFHolidayPayCreditsAccrued", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblSumOfdblBFHolidayPayCreditsAccrued);
				this.columndblCFHolsTaken = new global::System.Data.DataColumn("dblCFHolsTaken", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblCFHolsTaken);
				this.columndblSumOfdblHolidayTaken = new global::System.Data.DataColumn("dblSumOfdblHolidayTaken", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblSumOfdblHolidayTaken);
				this.columndblSumOfdblHolidayPayCreditsTaken = new global::System.Data.DataColumn("dblSumOfdblHolidayPayCreditsTaken", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblSumOfdblHolidayPayCreditsTaken);
				this.columndblSUMOFDBLBFNIEEREBATE = new global::System.Data.DataColumn("dblSUMOFDBLBFNIEEREBATE", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblSUMOFDBLBFNIEEREBATE);
				this.columndblSUMOFDBLNIEEREFUND = new global::System.Data.DataColumn("dblSUMOFDBLNIEEREFUND", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblSUMOFDBLNIEEREFUND);
				this.columndblSUMOFDBLBFNIEEREFUND = new global::System.Data.DataColumn("dblSUMOFDBLBFNIEEREFUND", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblSUMOFDBLBFNIEEREFUND);
				this.columndblSUMOFDBLBFNIEARNINGS = new global::System.Data.DataColumn("dblSUMOFDBLBFNIEARNINGS", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblSUMOFDBLBFNIEARNINGS);
				this.columndblSumOfdblHolidayCreditsAdjustment = new global::System.Data.DataColumn("dblSumOfdblHolidayCreditsAdjustment", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblSumOfdblHolidayCreditsAdjustment);
				this.columndblSumOfdblBFHolCreditsAdjustment = new global::System.Data.DataColumn("dblSumOfdblBFHolCreditsAdjustment", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblSumOfdblBFHolCreditsAdjustment);
				this.columndblBFTaxGrs = new global::System.Data.DataColumn("dblBFTaxGrs", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblBFTaxGrs);
				this.columnstrEmployeeEmailAddress = new global::System.Data.DataColumn("strEmployeeEmailAddress", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrEmployeeEmailAddress);
				this.columnblnFinalPayment = new global::System.Data.DataColumn("blnFinalPayment", typeof(bool), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnblnFinalPayment);
				this.columnstrPayslipMessage = new global::System.Data.DataColumn("strPayslipMessage", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrPayslipMessage);
				this.columnstrSubcontractorVerificationNumber = new global::System.Data.DataColumn("strSubcontractorVerificationNumber", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrSubcontractorVerificationNumber);
				this.columndblSubContractorUTR = new global::System.Data.DataColumn("dblSubContractorUTR", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblSubContractorUTR);
				this.columnblnSubcontractor = new global::System.Data.DataColumn("blnSubcontractor", typeof(bool), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnblnSubcontractor);
				this.columnlngPKEmployee = new global::System.Data.DataColumn("lngPKEmployee", typeof(long), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnlngPKEmployee);
				this.columndblNIER = new global::System.Data.DataColumn("dblNIER", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblNIER);
				this.columnlngPayWM = new global::System.Data.DataColumn("lngPayWM", typeof(int), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnlngPayWM);
				this.columnSUMOFDBLNIEE = new global::System.Data.DataColumn("SUMOFDBLNIEE", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnSUMOFDBLNIEE);
				this.columnSUMOFDBLNIEEREBATE = new global::System.Data.DataColumn("SUMOFDBLNIEEREBATE", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnSUMOFDBLNIEEREBATE);
				this.columndblOSPP = new global::System.Data.DataColumn("dblOSPP", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblOSPP);
				this.columndblASPP = new global::System.Data.DataColumn("dblASPP", typeof(decimal), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columndblASPP);
				this.columnstrCompanyAddress1 = new global::System.Data.DataColumn("strCompanyAddress1", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrCompanyAddress1);
				this.columnstrCompanyAddress2 = new global::System.Data.DataColumn("strCompanyAddress2", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrCompanyAddress2);
				this.columnstrCompanyAddress3 = new global::System.Data.DataColumn("strCompanyAddress3", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrCompanyAddress3);
				this.columnstrCompanyPostcode = new global::System.Data.DataColumn("strCompanyPostcode", typeof(string), null, global::System.Data.MappingType.Element);
				base.Columns.Add(this.columnstrCompanyPostcode);
				this.Constraints.Add(new global::System.Data.UniqueConstraint("Constraint1", new global::System.Data.DataColumn[] {
								this.columnlngWPKPortalPay}, true));
				this.columnstrStaffNo.MaxLength = 20;
				this.columnlngWPKPortalPay.AllowDBNull = false;
				this.columnlngWPKPortalPay.Unique = true;
				this.columnstrCompanyName.MaxLength = 50;
				this.columnstrTaxDistrict.MaxLength = 12;
				this.columnstrTaxRef.MaxLength = 15;
				this.columnstrSurname.MaxLength = 50;
				this.columnstrForenames.MaxLength = 50;
				this.columnstrAddress1.MaxLength = 50;
				this.columnstrAddress2.MaxLength = 50;
				this.columnstrAddress3.MaxLength = 50;
				this.columnstrAddress4.MaxLength = 50;
				this.columnstrPostcode.MaxLength = 9;
				this.columnstrNINumber.MaxLength = 9;
				this.columnstrTaxCode.MaxLength = 8;
				this.columnblnCumulativeTaxBasis.AllowDBNull = false;
				this.columndblSumOfBFNIEE.ReadOnly = true;
				this.columndblBFGP.ReadOnly = true;
				this.columndblBFTax.ReadOnly = true;
				this.columndblP45GP.ReadOnly = true;
				this.columndblP45Tax.ReadOnly = true;
				this.columndblBasicHrs.ReadOnly = true;
				this.columndblBasicRate.ReadOnly = true;
				this.columndblBasicPay.ReadOnly = true;
				this.columndblSLoanDedn.ReadOnly = true;
				this.columndblTaxGrs.ReadOnly = true;
				this.columndblNIEE.ReadOnly = true;
				this.columndblTax.ReadOnly = true;
				this.columndblSSP.ReadOnly = true;
				this.columndblSMP.ReadOnly = true;
				this.columndblBFRound.ReadOnly = true;
				this.columndblCFRound.ReadOnly = true;
				this.columndblNetPay.ReadOnly = true;
				this.columndblTaxCredits.ReadOnly = true;
				this.columnlngenmPayFrequency.AllowDBNull = false;
				this.columnstrNICode.AllowDBNull = false;
				this.columnstrNICode.MaxLength = 20;
				this.columnlngenmPaymentMethod.AllowDBNull = false;
				this.columndblNIEeRebate.ReadOnly = true;
				this.columndblNIEeRefund.ReadOnly = true;
				this.columndblGrossPay.ReadOnly = true;
				this.columndblPensionDeductions.ReadOnly = true;
				this.columndblOtherDeductions.ReadOnly = true;
				this.columndblBFNIEarnings.ReadOnly = true;
				this.columndblSumOfdblNIEarnings.ReadOnly = true;
				this.columndblSAP.ReadOnly = true;
				this.columnstrDivisionName.AllowDBNull = false;
				this.columnstrDivisionName.MaxLength = 40;
				this.columnstrLocationName.AllowDBNull = false;
				this.columnstrLocationName.MaxLength = 40;
				this.columnstrDepartmentName.MaxLength = 40;
				this.columnlngWPKPortalCompany.AllowDBNull = false;
				this.columnstrStaffNoAdjusted.ReadOnly = true;
				this.columnstrStaffNoAdjusted.MaxLength = 50;
				this.columnstrEmpName.ReadOnly = true;
				this.columnstrEmpName.MaxLength = 131;
				this.columndblHolidayTaken.ReadOnly = true;
				this.columndblBFHolidayTaken.ReadOnly = true;
				this.columnblnHolidayHours.AllowDBNull = false;
				this.columndblSumOfdblBFHolidayPayCreditsTaken.ReadOnly = true;
				this.columndblSumOfdblHolidayPayCreditsAccruedThisPeriod.ReadOnly = true;
				this.columndblHolAllowance.ReadOnly = true;
				this.columndblSumOfdblBFHolidayPayCreditsAccrued.ReadOnly = true;
				this.columndblCFHolsTaken.ReadOnly = true;
				this.columndblSumOfdblHolidayTaken.ReadOnly = true;
				this.columndblSumOfdblHolidayPayCreditsTaken.ReadOnly = true;
				this.columndblSUMOFDBLBFNIEEREBATE.ReadOnly = true;
				this.columndblSUMOFDBLNIEEREFUND.ReadOnly = true;
				this.columndblSUMOFDBLBFNIEEREFUND.ReadOnly = true;
				this.columndblSUMOFDBLBFNIEARNINGS.ReadOnly = true;
				this.columndblSumOfdblHolidayCreditsAdjustment.ReadOnly = true;
				this.columndblSumOfdblBFHolCreditsAdjustment.ReadOnly = true;
				this.columndblBFTaxGrs.ReadOnly = true;
				this.columnstrEmployeeEmailAddress.MaxLength = 255;
				this.columnblnFinalPayment.AllowDBNull = false;
				this.columnstrPayslipMessage.MaxLength = 50;
				this.columnstrSubcontractorVerificationNumber.MaxLength = 13;
				this.columndblSubContractorUTR.ReadOnly = true;
				this.columndblNIER.ReadOnly = true;
				this.columnSUMOFDBLNIEE.ReadOnly = true;
				this.columnSUMOFDBLNIEEREBATE.ReadOnly = true;
				this.columndblOSPP.ReadOnly = true;
				this.columndblASPP.ReadOnly = true;
				this.columnstrCompanyAddress1.MaxLength = 50;
				this.columnstrCompanyAddress2.MaxLength = 50;
				this.columnstrCompanyAddress3.MaxLength = 50;
				this.columnstrCompanyPostcode.MaxLength = 9;
			}

			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			[global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
			public vwPortalPayslipMainRow NewvwPortalPayslipMainRow() {
				return ((vwPortalPayslipMainRow)(this.NewRow()));
			}

			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			[global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
			protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
				return new vwPortalPayslipMainRow(builder);
			}

			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			[global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
			protected override global::System.Type GetRowType() {
				return typeof(vwPortalPayslipMainRow);
			}

			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			[global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
			protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
				base.OnRowChanged(e);
				if ((this.vwPortalPayslipMainRowChanged != null)) {
					this.vwPortalPayslipMainRowChanged(this, new vwPortalPayslipMainRowChangeEvent(((vwPortalPayslipMainRow)(e.Row)), e.Action));
				}
			}

			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			[global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
			protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
				base.OnRowChanging(e);
				if ((this.vwPortalPayslipMainRowChanging != null)) {
					this.vwPortalPayslipMainRowChanging(this, new vwPortalPayslipMainRowChangeEvent(((vwPortalPayslipMainRow)(e.Row)), e.Action));
				}
			}

			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			[global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
			protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
				base.OnRowDeleted(e);
				if ((this.vwPortalPayslipMainRowDeleted != null)) {
					this.vwPortalPayslipMainRowDeleted(this, new vwPortalPayslipMainRowChangeEvent(((vwPortalPayslipMainRow)(e.Row)), e.Action));
				}
			}

			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			[global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
			protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
				base.OnRowDeleting(e);
				if ((this.vwPortalPayslipMainRowDeleting != null)) {
					this.vwPortalPayslipMainRowDeleting(this, new vwPortalPayslipMainRowChangeEvent(((vwPortalPayslipMainRow)(e.Row)), e.Action));
				}
			}

			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			[global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
			public void RemovevwPortalPayslipMainRow(vwPortalPayslipMainRow row) {
				this.Rows.Remove(row);
			}

			[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
			[global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
			public static global::System.Xml.Schema.XmlSchemaComplexType GetTypedTableSchema(global::System.Xml.Schema.XmlSchemaSet xs) {
				global::System.Xml.Schema.XmlSchemaComplexType tableType = new global::System.Xml.Schema.XmlSchemaComplexType();
				global::System.Xml.Schema.XmlSchemaSequence items = new global::System.Xml.Schema.XmlSchemaSequence();
				dstxPortalPayslip dataSet = new dstxPortalPayslip();
				global::System.Xml.Schema.XmlSchemaAny schemaAny = new global::System.Xml.Schema.XmlSchemaAny();
				schemaAny.Namespace = "http://www.w3.org/2001/XMLSchema";
				schemaAny.MinOccurs = 0m;
				schemaAny.MaxOccurs = decimal.MaxValue;
				schemaAny.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
				items.Items.Add(schemaAny);
				global::System.Xml.Schema.XmlSchemaAny diffgramAny = new global::System.Xml.Schema.XmlSchemaAny();
				diffgramAny.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1";
				diffgramAny.MinOccurs = 1m;
				diffgramAny.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
				items.Items.Add(diffgramAny);
				global::System.Xml.Schema.XmlSchemaAttribute namespaceAttribute = new global::System.Xml.Schema.XmlSchemaAttribute();
				namespaceAttribute.Name = "namespace";
				namespaceAttribute.FixedValue = dataSet.Namespace;
				tableType.Attributes.Add(namespaceAttribute);
				global::System.Xml.Schema.XmlSchemaAttribute typeNameAttribute = new global::System.Xml.Schema.XmlSchemaAttribute();
				typeNameAttribute.Name = "tableTypeName";
				typeNameAttribute.FixedValue = "vwPortalPayslipMainDataTable";
				tableType.Attributes.Add(typeNameAttribute);
				tableType.Particle = items;
				global::System.Xml.Schema.XmlSchema dataSetSchema = dataSet.GetSchemaSerializable();
				if (xs.Contains(dataSetSchema.TargetNamespace)) {
					global::System.IO.MemoryStream ownStream = new global::System.IO.MemoryStream();
					global::System.IO.MemoryStream otherStream = new global::System.IO.MemoryStream();
					try {
						dataSetSchema.Write(ownStream);
						global::System.Collections.IEnumerator existing = xs.Schemas(dataSetSchema.TargetNamespace).GetEnumerator();
						while (existing.MoveNext()) {
							global::System.Xml.Schema.XmlSchema candidate = ((global::System.Xml.Schema.XmlSchema)(existing.Current));
							otherStream.SetLength(0);
							candidate.Write(otherStream);
							if (ownStream.Length != otherStream.Length) {
								continue;
							}
							ownStream.Position = 0;
							otherStream.Position = 0;
							while (ownStream.Position != ownStream.Length
										&& ownStream.ReadByte() == otherStream.ReadByte()) {
							}
							if (ownStream.Position == ownStream.Length) {
								return tableType;
							}
						}
					}
					finally {
						if (ownStream != null) {
							ownStream.Close();
						}
						if (otherStream != null) {
							otherStream.Close();
						}
					}
				}
				xs.Add(dataSetSchema);
				return tableType;
			}
        }
    }
}

#pragma warning restore 1591
