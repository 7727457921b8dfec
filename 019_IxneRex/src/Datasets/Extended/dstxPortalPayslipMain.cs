/*
 * Defines a typed DataSet whose payslip table, vwPortalPayslipMainDataTable, holds one row per
 * lngWPKPortalPay value, with typed staff, company, tax, pay, holiday and subcontractor fields.
 * InitClass builds the table's schema. It adds every column in a fixed order, makes
 * lngWPKPortalPay the primary key, and then sets the null, length and read-only rules that later
 * row edits must obey. Rows come from the table's NewRow path, which the overrides send to the
 * typed row class. Each row event is first raised by the base table and then raised again as a
 * typed event. GetTypedTableSchema supplies the XML schema type for serialization and adds the
 * dataset schema to the caller's schema set, unless a byte-identical copy is already there.
 */
#pragma warning disable 1591

namespace IxneRex.Datasets.Extended {
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema")]
    [global::System.Xml.Serialization.XmlRootAttribute("dstxPortalPayslipMain")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")]
    public partial class dstxPortalPayslipMain : global::System.Data.DataSet {
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        [global::System.Serializable()]
        [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")]
        public partial class vwPortalPayslipMainDataTable : global::System.Data.TypedTableBase<vwPortalPayslipMainRow> {
            /// <summary>
            /// Builds the table's schema in three ordered stages: create and add each column, add
            /// the primary-key constraint, then set the per-column rules. The order of the Add
            /// calls fixes each column's ordinal, so strStaffNo is column 0, lngWPKPortalPay is
            /// column 1 and strCompanyPostcode is the last; reordering them shifts every index
            /// after the moved column. The constraint must come after the adds, because a
            /// UniqueConstraint can only be added over columns that already belong to this table.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            private void InitClass() {
                // Each column is built with a null expression and MappingType.Element. It
                // therefore stores values rather than computing them, and it is written to XML as
                // a child element, not an attribute.
                this.columnstrStaffNo = new global::System.Data.DataColumn("strStaffNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrStaffNo);
                // The key column is typed long, as are lngWPKPortalCompany and lngPKEmployee, so
                // reading it needs a cast to long.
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
                // Despite the lng prefix this column is int, not long, as are lngPayStatus,
                // lngenmPayFrequency, lngenmPaymentMethod and lngPayWM. Unboxing the stored Int32
                // directly as long throws InvalidCastException, so readers must cast to int.
                this.columnlngTaxWM = new global::System.Data.DataColumn("lngTaxWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTaxWM);
                this.columndtmPayDate = new global::System.Data.DataColumn("dtmPayDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPayDate);
                this.columnstrTaxCode = new global::System.Data.DataColumn("strTaxCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxCode);
                // blnCumulativeTaxBasis, blnHolidayHours and blnFinalPayment are bool columns that
                // also disallow null further down, so each new row must set them.
                // blnForenamesOnPayslip and blnSubcontractor stay nullable.
                this.columnblnCumulativeTaxBasis = new global::System.Data.DataColumn("blnCumulativeTaxBasis", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCumulativeTaxBasis);
                // Every column with the dbl prefix, here and below, is typed decimal rather than
                // double, so amounts keep exact decimal digits. Reading one needs a cast to
                // decimal; unboxing it as double throws.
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
                // lngWPKPortalCompany is a long that is later marked as not allowing null, so
                // every row must carry a company value before it is added.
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
                // dblSubContractorUTR is a decimal like the other dbl columns, while
                // strSubcontractorVerificationNumber next to it is a string.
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
                // SUMOFDBLNIEE and SUMOFDBLNIEEREBATE lack the dbl prefix but are decimal, and
                // they are read-only like the other amount columns.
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
                // The third argument, true, makes this constraint the table's primary key, so
                // PrimaryKey becomes lngWPKPortalPay alone and Rows.Find can look rows up by that
                // value. While constraints are enforced, adding a second row with the same key,
                // for example two rows both holding 1001, throws ConstraintException.
                this.Constraints.Add(new global::System.Data.UniqueConstraint("Constraint1", new global::System.Data.DataColumn[] {
                                this.columnlngWPKPortalPay}, true));
                // MaxLength applies to string columns. A longer string assigned to a row is
                // rejected with an exception rather than truncated, so strStaffNo takes at most 20
                // characters and a 21-character staff number fails.
                this.columnstrStaffNo.MaxLength = 20;
                // This repeats what the primary key already implies: a new row left with DBNull in
                // the key cannot be added.
                this.columnlngWPKPortalPay.AllowDBNull = false;
                // The column is already covered by the unique constraint added above, so this
                // setting matches it rather than adding a second constraint.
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
                // strPostcode and strNINumber are both capped at 9 characters, so a 10-character
                // value is rejected; strCompanyPostcode uses the same limit of 9.
                this.columnstrPostcode.MaxLength = 9;
                this.columnstrNINumber.MaxLength = 9;
                this.columnstrTaxCode.MaxLength = 8;
                // Ten columns carry AllowDBNull false: the key, this one, lngenmPayFrequency,
                // strNICode, lngenmPaymentMethod, strDivisionName, strLocationName,
                // lngWPKPortalCompany, blnHolidayHours and blnFinalPayment. A row that leaves any
                // of them as DBNull makes Rows.Add throw NoNullAllowedException.
                this.columnblnCumulativeTaxBasis.AllowDBNull = false;
                // Every decimal column is read-only, and so are strStaffNoAdjusted and strEmpName.
                // Values can be supplied while rows are loaded, but once a row belongs to the
                // table, assigning one of these columns throws ReadOnlyException.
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
                // lngenmPayFrequency and lngenmPaymentMethod are required ints with no default
                // value set, so each new row must assign them explicitly.
                this.columnlngenmPayFrequency.AllowDBNull = false;
                // strNICode is both required and capped at 20 characters.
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
                // Division and location names must be present and fit in 40 characters.
                // strDepartmentName has the same 40-character cap but may stay null.
                this.columnstrDivisionName.AllowDBNull = false;
                this.columnstrDivisionName.MaxLength = 40;
                this.columnstrLocationName.AllowDBNull = false;
                this.columnstrLocationName.MaxLength = 40;
                this.columnstrDepartmentName.MaxLength = 40;
                this.columnlngWPKPortalCompany.AllowDBNull = false;
                // strStaffNoAdjusted is read-only and allows 50 characters, more than the 20
                // allowed in strStaffNo; strEmpName below is read-only with a limit of 131.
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
                // strEmployeeEmailAddress may be null and holds up to 255 characters.
                this.columnstrEmployeeEmailAddress.MaxLength = 255;
                this.columnblnFinalPayment.AllowDBNull = false;
                this.columnstrPayslipMessage.MaxLength = 50;
                // strSubcontractorVerificationNumber takes at most 13 characters and may be null.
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

            /// <summary>
            /// Returns a detached row created through NewRowFromBuilder, so the cast cannot fail.
            /// No column here sets a default value, so every field starts as DBNull. The required
            /// columns listed above must therefore be filled before Rows.Add, and the row is not in
            /// Rows until that call.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public vwPortalPayslipMainRow NewvwPortalPayslipMainRow() {
                return ((vwPortalPayslipMainRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this factory whenever it creates a row, including through
            /// NewRow, which is why its rows are vwPortalPayslipMainRow instances. The builder
            /// supplies the table and record that the row wraps.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalPayslipMainRow(builder);
            }
            
            /// <summary>
            /// Reports the typed row class to the base table, so rows and row arrays it builds use
            /// that type.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalPayslipMainRow);
            }
            
            /// <summary>
            /// Fires after a row change has been applied.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                // base.OnRowChanged runs first and raises the untyped RowChanged event; only then
                // is the typed event raised, so untyped handlers see each change before typed
                // ones.
                base.OnRowChanged(e);
                // The event field is null when nobody has subscribed, and then no event object is
                // built. Otherwise e.Row is cast to the typed row and passed on with the same
                // action, such as Add, Change or Commit.
                if ((this.vwPortalPayslipMainRowChanged != null)) {
                    this.vwPortalPayslipMainRowChanged(this, new vwPortalPayslipMainRowChangeEvent(((vwPortalPayslipMainRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Fires before a row change is applied and follows the same base-then-typed order as
            /// OnRowChanged, so handlers see the row while the change is still pending.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.vwPortalPayslipMainRowChanging != null)) {
                    this.vwPortalPayslipMainRowChanging(this, new vwPortalPayslipMainRowChangeEvent(((vwPortalPayslipMainRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Fires after deletion. For a row that had been loaded or accepted, its state is now
            /// Deleted, so reading its columns through the default version throws
            /// DeletedRowInaccessibleException; handlers must request DataRowVersion.Original.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.vwPortalPayslipMainRowDeleted != null)) {
                    this.vwPortalPayslipMainRowDeleted(this, new vwPortalPayslipMainRowChangeEvent(((vwPortalPayslipMainRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Fires before the row is marked as deleted, so its current values are still readable
            /// here.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.vwPortalPayslipMainRowDeleting != null)) {
                    this.vwPortalPayslipMainRowDeleting(this, new vwPortalPayslipMainRowChangeEvent(((vwPortalPayslipMainRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Rows.Remove detaches the row at once instead of marking it Deleted as row.Delete
            /// would. No deleted row remains for AcceptChanges or a data adapter update to act on.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public void RemovevwPortalPayslipMainRow(vwPortalPayslipMainRow row) {
                this.Rows.Remove(row);
            }
            
            /// <summary>
            /// Named by XmlSchemaProviderAttribute on the table, so XML serialization calls this
            /// method to get the table's schema type and to make sure the dataset schema is present
            /// in xs.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public static global::System.Xml.Schema.XmlSchemaComplexType GetTypedTableSchema(global::System.Xml.Schema.XmlSchemaSet xs) {
                // The returned complex type holds only a sequence of two wildcards and two fixed
                // attributes. The column definitions live in the dataset schema, which is added to
                // xs below.
                global::System.Xml.Schema.XmlSchemaComplexType type = new global::System.Xml.Schema.XmlSchemaComplexType();
                global::System.Xml.Schema.XmlSchemaSequence sequence = new global::System.Xml.Schema.XmlSchemaSequence();
                // A fresh dataset instance is built on every call, solely to read its Namespace
                // and produce its schema.
                dstxPortalPayslipMain ds = new dstxPortalPayslipMain();
                // The first wildcard accepts elements from the XML Schema namespace, from none up
                // to decimal.MaxValue, which the schema object model treats as unbounded. Lax
                // processing validates them only where a declaration is known.
                global::System.Xml.Schema.XmlSchemaAny any1 = new global::System.Xml.Schema.XmlSchemaAny();
                any1.Namespace = "http://www.w3.org/2001/XMLSchema";
                any1.MinOccurs = new decimal(0);
                any1.MaxOccurs = decimal.MaxValue;
                any1.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any1);
                // The second wildcard covers the diffgram namespace. A MinOccurs of 1 with the
                // default MaxOccurs of 1 means exactly one such element, also laxly validated.
                global::System.Xml.Schema.XmlSchemaAny any2 = new global::System.Xml.Schema.XmlSchemaAny();
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1";
                any2.MinOccurs = new decimal(1);
                any2.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any2);
                // Two fixed-value attributes are added: one pinned to the dataset's Namespace and
                // one pinned to the table class name.
                global::System.Xml.Schema.XmlSchemaAttribute attribute1 = new global::System.Xml.Schema.XmlSchemaAttribute();
                attribute1.Name = "namespace";
                attribute1.FixedValue = ds.Namespace;
                type.Attributes.Add(attribute1);
                global::System.Xml.Schema.XmlSchemaAttribute attribute2 = new global::System.Xml.Schema.XmlSchemaAttribute();
                attribute2.Name = "tableTypeName";
                attribute2.FixedValue = "vwPortalPayslipMainDataTable";
                type.Attributes.Add(attribute2);
                type.Particle = sequence;
                // This schema carries the table and column definitions; the rest of the method
                // decides whether xs still needs it.
                global::System.Xml.Schema.XmlSchema dsSchema = ds.GetSchemaSerializable();
                // A comparison is needed only when xs already holds a schema for the same target
                // namespace. Otherwise the method falls through and adds the schema at the end.
                if (xs.Contains(dsSchema.TargetNamespace)) {
                    // Two in-memory streams hold the serialized schemas for a byte-by-byte
                    // comparison. The finally block closes both streams even when the early return
                    // inside the loop is taken.
                    global::System.IO.MemoryStream s1 = new global::System.IO.MemoryStream();
                    global::System.IO.MemoryStream s2 = new global::System.IO.MemoryStream();
                    try {
                        global::System.Xml.Schema.XmlSchema schema = null;
                        // The dataset schema is written once; s1 is rewound for each candidate
                        // rather than written again.
                        dsSchema.Write(s1);
                        // Walks every schema in xs with this target namespace, and the first
                        // byte-identical one ends the method.
                        for (global::System.Collections.IEnumerator schemas = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator(); schemas.MoveNext(); ) {
                            schema = ((global::System.Xml.Schema.XmlSchema)(schemas.Current));
                            // s2 is truncated before each write, so leftover bytes from a longer
                            // earlier candidate cannot distort the length check or the comparison.
                            s2.SetLength(0);
                            schema.Write(s2);
                            // Unequal lengths prove the schemas differ, so the byte loop is
                            // skipped: for example, 1500 bytes against 1480 moves straight to the
                            // next candidate.
                            if ((s1.Length == s2.Length)) {
                                s1.Position = 0;
                                s2.Position = 0;
                                // Both streams are read in step until s1 is exhausted or two bytes
                                // differ, and the body is empty because the condition does the
                                // work. If the bytes first differ at index 4, reading them leaves
                                // s1 at position 5, below its length, so the test after the loop
                                // fails.
                                for (; ((s1.Position != s1.Length) 
                                            && (s1.ReadByte() == s2.ReadByte())); ) {
                                    ;
                                }
                                // Because the lengths were already equal, reaching the end of s1
                                // means every byte matched.
                                if ((s1.Position == s1.Length)) {
                                    // An identical schema is already in xs, so the type is
                                    // returned without adding a second copy.
                                    return type;
                                }
                            }
                        }
                    }
                    finally {
                        if ((s1 != null)) {
                            s1.Close();
                        }
                        if ((s2 != null)) {
                            s2.Close();
                        }
                    }
                }
                // Reached when no schema in xs has this target namespace or none matched byte for
                // byte. The dataset schema is added before the type is returned.
                xs.Add(dsSchema);
                return type;
            }
        }

        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalPayslipMainRow : global::System.Data.DataRow {
            /// <summary>
            /// Holds the owning table typed as vwPortalPayslipMainDataTable rather than as the base
            /// DataTable.
            /// </summary>
            private vwPortalPayslipMainDataTable tablevwPortalPayslipMain;
        }
    }
}

#pragma warning restore 1591
