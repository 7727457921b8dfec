#pragma warning disable 1591

namespace BELNETIX.dstCompanyTableAdapters {
    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.ComponentModel.DataObjectAttribute(true)]
    [global::System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner" +
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
    public partial class tblCompanyTableAdapter : global::System.ComponentModel.Component {
        

        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Insert, true)]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Insert(int lngFKBankAccount, int lngFKLUPayFrequency, int lngFKLUBACSFileFormat, global::System.Nullable<int> lngFKContact, global::System.Nullable<int> lngFKPayslipReport, string strGLCode, int lngGLCodeCompanyLength, int lngGLCodeDivisionLength, int lngGLCodeDepartmentLength, int lngGLCodeLocationLength, int lngGLCodeEventLength, int lngGLCodeCompanyPosition, int lngGLCodeDivisionPosition, int lngGLCodeDepartmentPosition, int lngGLCodeLocationPosition, int lngGLCodeEventPosition, string strVPCompanyRef, string strCompanyName, string strAddress1, string strAddress2, string strAddress3, string strAddress4, string strPostcode, string strCountry, string strPhoneNumber, string strTaxRef, string strAutoPayRef, string strAutoPayAcNo, string strAutoPayCustomerNumber, bool blnDepartment, bool blnDivision, bool blnLocation, global::System.Nullable<int> lngViewByDepartment, global::System.Nullable<int> lngViewByDivision, global::System.Nullable<int> lngViewByLocation, global::System.Nullable<int> lngNICMethod, global::System.Nullable<int> lngCalculationType, bool blnSERelief, bool blnForenamesOnPayslip, bool blnDisplayForenames, bool blnShowPayMethod, bool blnPrintZeroNetPay, string strEOYPermit, global::System.Nullable<double> dblRounding, global::System.Nullable<int> lngStaffNoLength, bool blnPayPeriodsAccepted, bool blnClosed, bool blnLocked, bool blnTaxCodesUplifted, bool blnPrintSecurityPayslipBoxes, bool blnSortByStaffNumber, bool blnSortByStaffName, bool blnSortByCurrentTaxPeriod, bool blnIncludeLeavers, bool blnAlwaysExpandDisplayTree, global::System.Nullable<int> lngMigrationToNextTaxYear, bool blnSinglePayslipPerPage, bool blnShowBACSHeader, global::System.Nullable<int> lngSchemeType, string strECON, string strECONSuffix, global::System.Nullable<int> lngECONSchemeType, global::System.Nullable<global::System.DateTime> dtmLockedDate, string strLockedBy, global::System.Nullable<global::System.DateTime> dtmCreationDate, global::System.Nullable<global::System.DateTime> dtmModificationDate, string strBACSDefaultPath, bool blnShowHolidayPay, bool blnShowEmployersPension, bool blnPrintSalutation, bool blnSuppressTitles, bool blnShowAddressOnPayrollLabels, bool blnPayifNoHours, global::System.Nullable<double> dblHolidayGPPer, global::System.Nullable<double> dblGrossPayLimit, global::System.Nullable<int> lngTreeViewDisplayOrder, bool blnShowHolidayCredits, string strRemittersNarrative, string strBeneficiaryNarrative, bool blnPageThrowSections, bool blnSupressSupercededP11, bool blnParallelRun, bool blnBacsReportIncOpenedEmp, global::System.Nullable<global::System.DateTime> dtmGoLiveDate, int lngFKTaxDistrict, string strCompanyGLCode, bool blnDisableHolCreditWarning, bool blnCalcAuditNINetRebate, bool blnSuppressTitleShading, bool blnHolCreditsIncStatPayments, string strSenderId, string strAuthenicationValue, string strP14UniqueID, global::System.Nullable<int> lngDefaultPayslipType, bool blnEOYAccepted, string strClientNumber, global::System.Nullable<int> lngCompanyIndex, global::System.Nullable<int> lngAverageHoursPeriod, global::System.Nullable<int> lngFontSize, bool blnShowEeCostIRRem, bool blnEmployeePayAdvice, int lngFKSection, string strEmailAddress, string strAccountOfficeRef, string strAccountOffice, string strEmailPassword, global::System.Nullable<global::System.DateTime> dtmCessationDate, bool blnFBI2Registered, bool blnCHAPSAdviceIndicator, string strCHAPSPaymentNarrative, string strEOYCorreleationID, string strEOYStatus, string strEOYP35PartCorreleationID, string strEOYP35PartStatus, string strEOYP14PartCorreleationID, string strEOYP14PartStatus, string strEOYError, string strEOYP35PartError, string strEOYP14PartError, bool blnYTDIRRem, string strUserDefinedLabel1, string strUserDefinedLabel2, string strUserDefinedLabel3, string strUserDefinedLabel4, string strUserDefinedLabel5, global::System.Nullable<int> lngFKCompanyExtension, bool blnWindowedOHPZ1, string strLogoLocation, byte[] imgLogo, string strCoRegNo, string strVATNo, string strAccountNo, bool blnPrePrintedStationary, bool blnNonDisclosure, global::System.Nullable<int> lngNextInvoiceNo, string strPaymentTerms, string strInvoiceSchedule, string strInvoiceTemplate, global::System.Nullable<int> lngInvoiceLines, string strInvCellEmployeeNo, string strInvCellEmployeeName, string strInvCellPosition, string strInvCellDescription, string strInvCellRate, string strInvCellHours, string strInvCellValue, string strInvCellReference, string strInvCellCoRegNo, string strInvCellVATNo, string strInvCellInvoiceNo, string strInvCellInvoiceDate, string strInvCellPONumber, string strInvCellAccountNo, string strInvCellPaymentTerms, string strInvCellLogo, string strInvCellTotalNet, string strInvCellTotalVAT, string strInvCellInvoiceTotal, global::System.Nullable<int> lngInvoiceDetailStartRow, string strInvCellInvoiceHeading, string strInvoiceFolder, string strInvCellCustomerAddress, bool blnSuppressTreeView, string strSubmissionSerialNo, global::System.Nullable<int> lngCompanyBacsNo, bool blnShowERNI, bool blnAllowHolAccRelease, string strTemplateRef, global::System.Nullable<int> lngMAMUTCompanyDatabaseID, global::System.Nullable<int> lngBasicPayAdjustment, bool blnThreePartP45Stat, int lngBacsPaymentType, bool blnExcludeOnHold, bool blnShowErsNIEarnOnCalcAudit, bool blnPrintBoxesOnMasterMailer, bool blnBankOfAmericaFormat, string strCMECReference, bool blnDEOFormat, bool blnEncryptemail, bool blnSuppressAddressOPHZ, string strAPACSBACSNumber, string strAutoReportsFolder, bool blnEmailPayslipToEmp, string strPayFreqMigrated, global::System.Nullable<bool> blnSalaried, global::System.Nullable<int> lngTargetPK, bool blnRTIEnabled, bool blnBACSTELIP, int lngFKRTILog, bool blnRTIOnboarded, bool blnFinalSubmissionSubmitted, bool blnIrregularPayment, string strNormalHoursWorked, bool blnHolidayHours, double dblHolsAllowance, int lngFKLUPaymentMethod, double dblPayRate, double dblStdHours, int lngFKLUPensionSchemeType, int lngFKLUNICode, int lngFKPensionFund, string strFaxNumber, string strWebsite, bool blnHMRCPaymentQuarterly, string strWorkTimes, string strQuarterlyRptText, string strQuartRptModified, string strSignature, bool blnPayDirect, global::System.Nullable<double> dblTotalDue, global::System.Nullable<double> dblEOYTotalSSPRecovery, string strFooter, int lngFKContactBureau, bool blnTotalLinesOnUmbrella, System.DateTime dtmDutyStart, System.DateTime dtmDBPasingEnd, int lngWeeklyPostponement, int lngTwoWeeklyPostponement, int lngFourWeeklyPostponement, int lngMonthlyPostponement, global::System.Nullable<int> lngEASNumberOfParts, string strEASUniquePartID, System.DateTime dtmEPSInactivityDate, int lngAnnualTaxMonth, int lngHMRCPayment, bool blnSplitPAYEScheme, bool blnOnePageCalcAuditReport, bool blnForiegnTaxDeduction, int lngFKAdditionDeductionForiegnTax, bool blnAllowTalmevikToAssessWorkers, int lngFKAEPensionSchemeType, System.DateTime dtmThreeYearAnniversary, bool blnStagingAssesmentRun, int lngEmploymentAllowance, string strCOTAXUTR, string strSAUTR, int lngFKBankAccountHMRC, bool blnUseBankForHMRCREpayments, bool blnBankAccountDetailsSentToHMRC, System.DateTime dtmEmpAllowSubmissionDate, bool blnMicroEmployerTempRelaxation, bool blnPostponeAssessonStaging, bool blnPostponeNewEmployees, bool blnEnableEJPostponement, bool blnPRPalignedToTaxperiod, bool blnProRataAgreement, System.DateTime dtmDelayAssessmentDate, int lngWeeklyPostponementNewEmp, int lngTwoWeeklyPostponementNewEmp, int lngFourWeeklyPostponementNewEmp, int lngMonthlyPostponementNewEmp, int lngPostponeAllNewEmps, int lngWeeklyPostponementEJ, int lngTwoWeeklyPostponementEJ, int lngFourWeeklyPostponementEJ, int lngMonthlyPostponementEJ, int lngPostponeAllEJs, bool blnDefineOwnPostponementOnStaging, bool blnWholeMonthPostponementOnNewEmp, bool blnWholeMonthPostponementOnEJ, int lngEffectiveDateOption, int lngEmailDeliveryMethodEnum, string strEmailSmtpServer, int lngEmailSmtpPortNo, string strEmailLoginName, string strEmailLoginPassword, string strEmailSenderName, double dblBFEmpAllowance, int lngEASetAndEPSSubmittedPeriod, bool blnEmailSmtpSSL, string strEmailSenderAddress, System.DateTime dtmLastDateOfReportedInactivity, string strEmailSubject, string strEmailMessage, int lngenmPortalStatus, int lngWPKCompany, int lngenmPortalRowStatus, int lngEABroughtForwardPeriod, bool blnAEActionPlanCreated, bool blnAECostAnalysisProduced, bool blnAEEmployerDataVerified, bool blnAEDeclarationOfComplianceSubmitted, bool blnTalmevikToSubmitAEComms, bool blnTalmevikToProduceAELetters, string strCompanyEmailSubject, string strCompanyEmailMessage, int lngenmPensionCalculated, bool blnNestRetrieveCurrentSetupDetails, int lngenmMonthlyPayslipDateSetting, int lngDayOfMonth, int lngenmWeekInMonth, int lngenmDayOfWeek, string strAutoEnrolmentNotes, int lngenmPayPeriodPRPType, string strAutoEnrolmentLetter, string strAutoEnrolmentInsert, string strNonEnrolmentLetter, string strPostponementLetter) {
            this.Adapter.InsertCommand.Parameters[0].Value = ((int)(lngFKBankAccount));
            this.Adapter.InsertCommand.Parameters[1].Value = ((int)(lngFKLUPayFrequency));
            this.Adapter.InsertCommand.Parameters[2].Value = ((int)(lngFKLUBACSFileFormat));
            if ((lngFKContact.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[3].Value = ((int)(lngFKContact.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[3].Value = global::System.DBNull.Value;
            }
            if ((lngFKPayslipReport.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[4].Value = ((int)(lngFKPayslipReport.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[4].Value = global::System.DBNull.Value;
            }
            if ((strGLCode == null)) {
                this.Adapter.InsertCommand.Parameters[5].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[5].Value = ((string)(strGLCode));
            }
            this.Adapter.InsertCommand.Parameters[6].Value = ((int)(lngGLCodeCompanyLength));
            this.Adapter.InsertCommand.Parameters[7].Value = ((int)(lngGLCodeDivisionLength));
            this.Adapter.InsertCommand.Parameters[8].Value = ((int)(lngGLCodeDepartmentLength));
            this.Adapter.InsertCommand.Parameters[9].Value = ((int)(lngGLCodeLocationLength));
            this.Adapter.InsertCommand.Parameters[10].Value = ((int)(lngGLCodeEventLength));
            this.Adapter.InsertCommand.Parameters[11].Value = ((int)(lngGLCodeCompanyPosition));
            this.Adapter.InsertCommand.Parameters[12].Value = ((int)(lngGLCodeDivisionPosition));
            this.Adapter.InsertCommand.Parameters[13].Value = ((int)(lngGLCodeDepartmentPosition));
            this.Adapter.InsertCommand.Parameters[14].Value = ((int)(lngGLCodeLocationPosition));
            this.Adapter.InsertCommand.Parameters[15].Value = ((int)(lngGLCodeEventPosition));
            if ((strVPCompanyRef == null)) {
                this.Adapter.InsertCommand.Parameters[16].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[16].Value = ((string)(strVPCompanyRef));
            }
            if ((strCompanyName == null)) {
                this.Adapter.InsertCommand.Parameters[17].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[17].Value = ((string)(strCompanyName));
            }
            if ((strAddress1 == null)) {
                this.Adapter.InsertCommand.Parameters[18].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[18].Value = ((string)(strAddress1));
            }
            if ((strAddress2 == null)) {
                this.Adapter.InsertCommand.Parameters[19].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[19].Value = ((string)(strAddress2));
            }
            if ((strAddress3 == null)) {
                this.Adapter.InsertCommand.Parameters[20].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[20].Value = ((string)(strAddress3));
            }
            if ((strAddress4 == null)) {
                this.Adapter.InsertCommand.Parameters[21].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[21].Value = ((string)(strAddress4));
            }
            if ((strPostcode == null)) {
                this.Adapter.InsertCommand.Parameters[22].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[22].Value = ((string)(strPostcode));
            }
            if ((strCountry == null)) {
                this.Adapter.InsertCommand.Parameters[23].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[23].Value = ((string)(strCountry));
            }
            if ((strPhoneNumber == null)) {
                this.Adapter.InsertCommand.Parameters[24].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[24].Value = ((string)(strPhoneNumber));
            }
            if ((strTaxRef == null)) {
                this.Adapter.InsertCommand.Parameters[25].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[25].Value = ((string)(strTaxRef));
            }
            if ((strAutoPayRef == null)) {
                this.Adapter.InsertCommand.Parameters[26].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[26].Value = ((string)(strAutoPayRef));
            }
            if ((strAutoPayAcNo == null)) {
                this.Adapter.InsertCommand.Parameters[27].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[27].Value = ((string)(strAutoPayAcNo));
            }
            if ((strAutoPayCustomerNumber == null)) {
                this.Adapter.InsertCommand.Parameters[28].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[28].Value = ((string)(strAutoPayCustomerNumber));
            }
            this.Adapter.InsertCommand.Parameters[29].Value = ((bool)(blnDepartment));
            this.Adapter.InsertCommand.Parameters[30].Value = ((bool)(blnDivision));
            this.Adapter.InsertCommand.Parameters[31].Value = ((bool)(blnLocation));
            if ((lngViewByDepartment.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[32].Value = ((int)(lngViewByDepartment.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[32].Value = global::System.DBNull.Value;
            }
            if ((lngViewByDivision.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[33].Value = ((int)(lngViewByDivision.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[33].Value = global::System.DBNull.Value;
            }
            if ((lngViewByLocation.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[34].Value = ((int)(lngViewByLocation.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[34].Value = global::System.DBNull.Value;
            }
            if ((lngNICMethod.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[35].Value = ((int)(lngNICMethod.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[35].Value = global::System.DBNull.Value;
            }
            if ((lngCalculationType.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[36].Value = ((int)(lngCalculationType.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[36].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[37].Value = ((bool)(blnSERelief));
            this.Adapter.InsertCommand.Parameters[38].Value = ((bool)(blnForenamesOnPayslip));
            this.Adapter.InsertCommand.Parameters[39].Value = ((bool)(blnDisplayForenames));
            this.Adapter.InsertCommand.Parameters[40].Value = ((bool)(blnShowPayMethod));
            this.Adapter.InsertCommand.Parameters[41].Value = ((bool)(blnPrintZeroNetPay));
            if ((strEOYPermit == null)) {
                this.Adapter.InsertCommand.Parameters[42].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[42].Value = ((string)(strEOYPermit));
            }
            if ((dblRounding.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[43].Value = ((double)(dblRounding.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[43].Value = global::System.DBNull.Value;
            }
            if ((lngStaffNoLength.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[44].Value = ((int)(lngStaffNoLength.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[44].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[45].Value = ((bool)(blnPayPeriodsAccepted));
            this.Adapter.InsertCommand.Parameters[46].Value = ((bool)(blnClosed));
            this.Adapter.InsertCommand.Parameters[47].Value = ((bool)(blnLocked));
            this.Adapter.InsertCommand.Parameters[48].Value = ((bool)(blnTaxCodesUplifted));
            this.Adapter.InsertCommand.Parameters[49].Value = ((bool)(blnPrintSecurityPayslipBoxes));
            this.Adapter.InsertCommand.Parameters[50].Value = ((bool)(blnSortByStaffNumber));
            this.Adapter.InsertCommand.Parameters[51].Value = ((bool)(blnSortByStaffName));
            this.Adapter.InsertCommand.Parameters[52].Value = ((bool)(blnSortByCurrentTaxPeriod));
            this.Adapter.InsertCommand.Parameters[53].Value = ((bool)(blnIncludeLeavers));
            this.Adapter.InsertCommand.Parameters[54].Value = ((bool)(blnAlwaysExpandDisplayTree));
            if ((lngMigrationToNextTaxYear.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[55].Value = ((int)(lngMigrationToNextTaxYear.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[55].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[56].Value = ((bool)(blnSinglePayslipPerPage));
            this.Adapter.InsertCommand.Parameters[57].Value = ((bool)(blnShowBACSHeader));
            if ((lngSchemeType.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[58].Value = ((int)(lngSchemeType.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[58].Value = global::System.DBNull.Value;
            }
            if ((strECON == null)) {
                this.Adapter.InsertCommand.Parameters[59].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[59].Value = ((string)(strECON));
            }
            if ((strECONSuffix == null)) {
                this.Adapter.InsertCommand.Parameters[60].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[60].Value = ((string)(strECONSuffix));
            }
            if ((lngECONSchemeType.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[61].Value = ((int)(lngECONSchemeType.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[61].Value = global::System.DBNull.Value;
            }
            if ((dtmLockedDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[62].Value = ((System.DateTime)(dtmLockedDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[62].Value = global::System.DBNull.Value;
            }
            if ((strLockedBy == null)) {
                this.Adapter.InsertCommand.Parameters[63].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[63].Value = ((string)(strLockedBy));
            }
            if ((dtmCreationDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[64].Value = ((System.DateTime)(dtmCreationDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[64].Value = global::System.DBNull.Value;
            }
            if ((dtmModificationDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[65].Value = ((System.DateTime)(dtmModificationDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[65].Value = global::System.DBNull.Value;
            }
            if ((strBACSDefaultPath == null)) {
                this.Adapter.InsertCommand.Parameters[66].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[66].Value = ((string)(strBACSDefaultPath));
            }
            this.Adapter.InsertCommand.Parameters[67].Value = ((bool)(blnShowHolidayPay));
            this.Adapter.InsertCommand.Parameters[68].Value = ((bool)(blnShowEmployersPension));
            this.Adapter.InsertCommand.Parameters[69].Value = ((bool)(blnPrintSalutation));
            this.Adapter.InsertCommand.Parameters[70].Value = ((bool)(blnSuppressTitles));
            this.Adapter.InsertCommand.Parameters[71].Value = ((bool)(blnShowAddressOnPayrollLabels));
            this.Adapter.InsertCommand.Parameters[72].Value = ((bool)(blnPayifNoHours));
            if ((dblHolidayGPPer.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[73].Value = ((double)(dblHolidayGPPer.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[73].Value = global::System.DBNull.Value;
            }
            if ((dblGrossPayLimit.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[74].Value = ((double)(dblGrossPayLimit.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[74].Value = global::System.DBNull.Value;
            }
            if ((lngTreeViewDisplayOrder.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[75].Value = ((int)(lngTreeViewDisplayOrder.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[75].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[76].Value = ((bool)(blnShowHolidayCredits));
            if ((strRemittersNarrative == null)) {
                this.Adapter.InsertCommand.Parameters[77].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[77].Value = ((string)(strRemittersNarrative));
            }
            if ((strBeneficiaryNarrative == null)) {
                this.Adapter.InsertCommand.Parameters[78].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[78].Value = ((string)(strBeneficiaryNarrative));
            }
            this.Adapter.InsertCommand.Parameters[79].Value = ((bool)(blnPageThrowSections));
            this.Adapter.InsertCommand.Parameters[80].Value = ((bool)(blnSupressSupercededP11));
            this.Adapter.InsertCommand.Parameters[81].Value = ((bool)(blnParallelRun));
            this.Adapter.InsertCommand.Parameters[82].Value = ((bool)(blnBacsReportIncOpenedEmp));
            if ((dtmGoLiveDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[83].Value = ((System.DateTime)(dtmGoLiveDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[83].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[84].Value = ((int)(lngFKTaxDistrict));
            if ((strCompanyGLCode == null)) {
                this.Adapter.InsertCommand.Parameters[85].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[85].Value = ((string)(strCompanyGLCode));
            }
            this.Adapter.InsertCommand.Parameters[86].Value = ((bool)(blnDisableHolCreditWarning));
            this.Adapter.InsertCommand.Parameters[87].Value = ((bool)(blnCalcAuditNINetRebate));
            this.Adapter.InsertCommand.Parameters[88].Value = ((bool)(blnSuppressTitleShading));
            this.Adapter.InsertCommand.Parameters[89].Value = ((bool)(blnHolCreditsIncStatPayments));
            if ((strSenderId == null)) {
                this.Adapter.InsertCommand.Parameters[90].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[90].Value = ((string)(strSenderId));
            }
            if ((strAuthenicationValue == null)) {
                this.Adapter.InsertCommand.Parameters[91].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[91].Value = ((string)(strAuthenicationValue));
            }
            if ((strP14UniqueID == null)) {
                this.Adapter.InsertCommand.Parameters[92].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[92].Value = ((string)(strP14UniqueID));
            }
            if ((lngDefaultPayslipType.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[93].Value = ((int)(lngDefaultPayslipType.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[93].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[94].Value = ((bool)(blnEOYAccepted));
            if ((strClientNumber == null)) {
                this.Adapter.InsertCommand.Parameters[95].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[95].Value = ((string)(strClientNumber));
            }
            if ((lngCompanyIndex.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[96].Value = ((int)(lngCompanyIndex.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[96].Value = global::System.DBNull.Value;
            }
            if ((lngAverageHoursPeriod.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[97].Value = ((int)(lngAverageHoursPeriod.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[97].Value = global::System.DBNull.Value;
            }
            if ((lngFontSize.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[98].Value = ((int)(lngFontSize.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[98].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[99].Value = ((bool)(blnShowEeCostIRRem));
            this.Adapter.InsertCommand.Parameters[100].Value = ((bool)(blnEmployeePayAdvice));
            this.Adapter.InsertCommand.Parameters[101].Value = ((int)(lngFKSection));
            if ((strEmailAddress == null)) {
                this.Adapter.InsertCommand.Parameters[102].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[102].Value = ((string)(strEmailAddress));
            }
            if ((strAccountOfficeRef == null)) {
                this.Adapter.InsertCommand.Parameters[103].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[103].Value = ((string)(strAccountOfficeRef));
            }
            if ((strAccountOffice == null)) {
                this.Adapter.InsertCommand.Parameters[104].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[104].Value = ((string)(strAccountOffice));
            }
            if ((strEmailPassword == null)) {
                this.Adapter.InsertCommand.Parameters[105].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[105].Value = ((string)(strEmailPassword));
            }
            if ((dtmCessationDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[106].Value = ((System.DateTime)(dtmCessationDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[106].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[107].Value = ((bool)(blnFBI2Registered));
            this.Adapter.InsertCommand.Parameters[108].Value = ((bool)(blnCHAPSAdviceIndicator));
            if ((strCHAPSPaymentNarrative == null)) {
                this.Adapter.InsertCommand.Parameters[109].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[109].Value = ((string)(strCHAPSPaymentNarrative));
            }
            if ((strEOYCorreleationID == null)) {
                this.Adapter.InsertCommand.Parameters[110].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[110].Value = ((string)(strEOYCorreleationID));
            }
            if ((strEOYStatus == null)) {
                this.Adapter.InsertCommand.Parameters[111].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[111].Value = ((string)(strEOYStatus));
            }
            if ((strEOYP35PartCorreleationID == null)) {
                this.Adapter.InsertCommand.Parameters[112].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[112].Value = ((string)(strEOYP35PartCorreleationID));
            }
            if ((strEOYP35PartStatus == null)) {
                this.Adapter.InsertCommand.Parameters[113].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[113].Value = ((string)(strEOYP35PartStatus));
            }
            if ((strEOYP14PartCorreleationID == null)) {
                this.Adapter.InsertCommand.Parameters[114].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[114].Value = ((string)(strEOYP14PartCorreleationID));
            }
            if ((strEOYP14PartStatus == null)) {
                this.Adapter.InsertCommand.Parameters[115].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[115].Value = ((string)(strEOYP14PartStatus));
            }
            if ((strEOYError == null)) {
                this.Adapter.InsertCommand.Parameters[116].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[116].Value = ((string)(strEOYError));
            }
            if ((strEOYP35PartError == null)) {
                this.Adapter.InsertCommand.Parameters[117].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[117].Value = ((string)(strEOYP35PartError));
            }
            if ((strEOYP14PartError == null)) {
                this.Adapter.InsertCommand.Parameters[118].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[118].Value = ((string)(strEOYP14PartError));
            }
            this.Adapter.InsertCommand.Parameters[119].Value = ((bool)(blnYTDIRRem));
            if ((strUserDefinedLabel1 == null)) {
                this.Adapter.InsertCommand.Parameters[120].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[120].Value = ((string)(strUserDefinedLabel1));
            }
            if ((strUserDefinedLabel2 == null)) {
                this.Adapter.InsertCommand.Parameters[121].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[121].Value = ((string)(strUserDefinedLabel2));
            }
            if ((strUserDefinedLabel3 == null)) {
                this.Adapter.InsertCommand.Parameters[122].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[122].Value = ((string)(strUserDefinedLabel3));
            }
            if ((strUserDefinedLabel4 == null)) {
                this.Adapter.InsertCommand.Parameters[123].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[123].Value = ((string)(strUserDefinedLabel4));
            }
            if ((strUserDefinedLabel5 == null)) {
                this.Adapter.InsertCommand.Parameters[124].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[124].Value = ((string)(strUserDefinedLabel5));
            }
            if ((lngFKCompanyExtension.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[125].Value = ((int)(lngFKCompanyExtension.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[125].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[126].Value = ((bool)(blnWindowedOHPZ1));
            if ((strLogoLocation == null)) {
                this.Adapter.InsertCommand.Parameters[127].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[127].Value = ((string)(strLogoLocation));
            }
            if ((imgLogo == null)) {
                this.Adapter.InsertCommand.Parameters[128].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[128].Value = ((byte[])(imgLogo));
            }
            if ((strCoRegNo == null)) {
                this.Adapter.InsertCommand.Parameters[129].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[129].Value = ((string)(strCoRegNo));
            }
            if ((strVATNo == null)) {
                this.Adapter.InsertCommand.Parameters[130].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[130].Value = ((string)(strVATNo));
            }
            if ((strAccountNo == null)) {
                this.Adapter.InsertCommand.Parameters[131].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[131].Value = ((string)(strAccountNo));
            }
            this.Adapter.InsertCommand.Parameters[132].Value = ((bool)(blnPrePrintedStationary));
            this.Adapter.InsertCommand.Parameters[133].Value = ((bool)(blnNonDisclosure));
            if ((lngNextInvoiceNo.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[134].Value = ((int)(lngNextInvoiceNo.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[134].Value = global::System.DBNull.Value;
            }
            if ((strPaymentTerms == null)) {
                this.Adapter.InsertCommand.Parameters[135].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[135].Value = ((string)(strPaymentTerms));
            }
            if ((strInvoiceSchedule == null)) {
                this.Adapter.InsertCommand.Parameters[136].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[136].Value = ((string)(strInvoiceSchedule));
            }
            if ((strInvoiceTemplate == null)) {
                this.Adapter.InsertCommand.Parameters[137].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[137].Value = ((string)(strInvoiceTemplate));
            }
            if ((lngInvoiceLines.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[138].Value = ((int)(lngInvoiceLines.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[138].Value = global::System.DBNull.Value;
            }
            if ((strInvCellEmployeeNo == null)) {
                this.Adapter.InsertCommand.Parameters[139].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[139].Value = ((string)(strInvCellEmployeeNo));
            }
            if ((strInvCellEmployeeName == null)) {
                this.Adapter.InsertCommand.Parameters[140].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[140].Value = ((string)(strInvCellEmployeeName));
            }
            if ((strInvCellPosition == null)) {
                this.Adapter.InsertCommand.Parameters[141].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[141].Value = ((string)(strInvCellPosition));
            }
            if ((strInvCellDescription == null)) {
                this.Adapter.InsertCommand.Parameters[142].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[142].Value = ((string)(strInvCellDescription));
            }
            if ((strInvCellRate == null)) {
                this.Adapter.InsertCommand.Parameters[143].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[143].Value = ((string)(strInvCellRate));
            }
            if ((strInvCellHours == null)) {
                this.Adapter.InsertCommand.Parameters[144].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[144].Value = ((string)(strInvCellHours));
            }
            if ((strInvCellValue == null)) {
                this.Adapter.InsertCommand.Parameters[145].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[145].Value = ((string)(strInvCellValue));
            }
            if ((strInvCellReference == null)) {
                this.Adapter.InsertCommand.Parameters[146].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[146].Value = ((string)(strInvCellReference));
            }
            if ((strInvCellCoRegNo == null)) {
                this.Adapter.InsertCommand.Parameters[147].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[147].Value = ((string)(strInvCellCoRegNo));
            }
            if ((strInvCellVATNo == null)) {
                this.Adapter.InsertCommand.Parameters[148].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[148].Value = ((string)(strInvCellVATNo));
            }
            if ((strInvCellInvoiceNo == null)) {
                this.Adapter.InsertCommand.Parameters[149].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[149].Value = ((string)(strInvCellInvoiceNo));
            }
            if ((strInvCellInvoiceDate == null)) {
                this.Adapter.InsertCommand.Parameters[150].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[150].Value = ((string)(strInvCellInvoiceDate));
            }
            if ((strInvCellPONumber == null)) {
                this.Adapter.InsertCommand.Parameters[151].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[151].Value = ((string)(strInvCellPONumber));
            }
            if ((strInvCellAccountNo == null)) {
                this.Adapter.InsertCommand.Parameters[152].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[152].Value = ((string)(strInvCellAccountNo));
            }
            if ((strInvCellPaymentTerms == null)) {
                this.Adapter.InsertCommand.Parameters[153].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[153].Value = ((string)(strInvCellPaymentTerms));
            }
            if ((strInvCellLogo == null)) {
                this.Adapter.InsertCommand.Parameters[154].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[154].Value = ((string)(strInvCellLogo));
            }
            if ((strInvCellTotalNet == null)) {
                this.Adapter.InsertCommand.Parameters[155].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[155].Value = ((string)(strInvCellTotalNet));
            }
            if ((strInvCellTotalVAT == null)) {
                this.Adapter.InsertCommand.Parameters[156].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[156].Value = ((string)(strInvCellTotalVAT));
            }
            if ((strInvCellInvoiceTotal == null)) {
                this.Adapter.InsertCommand.Parameters[157].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[157].Value = ((string)(strInvCellInvoiceTotal));
            }
            if ((lngInvoiceDetailStartRow.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[158].Value = ((int)(lngInvoiceDetailStartRow.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[158].Value = global::System.DBNull.Value;
            }
            if ((strInvCellInvoiceHeading == null)) {
                this.Adapter.InsertCommand.Parameters[159].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[159].Value = ((string)(strInvCellInvoiceHeading));
            }
            if ((strInvoiceFolder == null)) {
                this.Adapter.InsertCommand.Parameters[160].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[160].Value = ((string)(strInvoiceFolder));
            }
            if ((strInvCellCustomerAddress == null)) {
                this.Adapter.InsertCommand.Parameters[161].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[161].Value = ((string)(strInvCellCustomerAddress));
            }
            this.Adapter.InsertCommand.Parameters[162].Value = ((bool)(blnSuppressTreeView));
            if ((strSubmissionSerialNo == null)) {
                this.Adapter.InsertCommand.Parameters[163].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[163].Value = ((string)(strSubmissionSerialNo));
            }
            if ((lngCompanyBacsNo.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[164].Value = ((int)(lngCompanyBacsNo.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[164].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[165].Value = ((bool)(blnShowERNI));
            this.Adapter.InsertCommand.Parameters[166].Value = ((bool)(blnAllowHolAccRelease));
            if ((strTemplateRef == null)) {
                this.Adapter.InsertCommand.Parameters[167].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[167].Value = ((string)(strTemplateRef));
            }
            if ((lngMAMUTCompanyDatabaseID.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[168].Value = ((int)(lngMAMUTCompanyDatabaseID.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[168].Value = global::System.DBNull.Value;
            }
            if ((lngBasicPayAdjustment.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[169].Value = ((int)(lngBasicPayAdjustment.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[169].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[170].Value = ((bool)(blnThreePartP45Stat));
            this.Adapter.InsertCommand.Parameters[171].Value = ((int)(lngBacsPaymentType));
            this.Adapter.InsertCommand.Parameters[172].Value = ((bool)(blnExcludeOnHold));
            this.Adapter.InsertCommand.Parameters[173].Value = ((bool)(blnShowErsNIEarnOnCalcAudit));
            this.Adapter.InsertCommand.Parameters[174].Value = ((bool)(blnPrintBoxesOnMasterMailer));
            this.Adapter.InsertCommand.Parameters[175].Value = ((bool)(blnBankOfAmericaFormat));
            if ((strCMECReference == null)) {
                this.Adapter.InsertCommand.Parameters[176].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[176].Value = ((string)(strCMECReference));
            }
            this.Adapter.InsertCommand.Parameters[177].Value = ((bool)(blnDEOFormat));
            this.Adapter.InsertCommand.Parameters[178].Value = ((bool)(blnEncryptemail));
            this.Adapter.InsertCommand.Parameters[179].Value = ((bool)(blnSuppressAddressOPHZ));
            if ((strAPACSBACSNumber == null)) {
                this.Adapter.InsertCommand.Parameters[180].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[180].Value = ((string)(strAPACSBACSNumber));
            }
            if ((strAutoReportsFolder == null)) {
                this.Adapter.InsertCommand.Parameters[181].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[181].Value = ((string)(strAutoReportsFolder));
            }
            this.Adapter.InsertCommand.Parameters[182].Value = ((bool)(blnEmailPayslipToEmp));
            if ((strPayFreqMigrated == null)) {
                this.Adapter.InsertCommand.Parameters[183].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[183].Value = ((string)(strPayFreqMigrated));
            }
            if ((blnSalaried.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[184].Value = ((bool)(blnSalaried.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[184].Value = global::System.DBNull.Value;
            }
            if ((lngTargetPK.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[185].Value = ((int)(lngTargetPK.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[185].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[186].Value = ((bool)(blnRTIEnabled));
            this.Adapter.InsertCommand.Parameters[187].Value = ((bool)(blnBACSTELIP));
            this.Adapter.InsertCommand.Parameters[188].Value = ((int)(lngFKRTILog));
            this.Adapter.InsertCommand.Parameters[189].Value = ((bool)(blnRTIOnboarded));
            this.Adapter.InsertCommand.Parameters[190].Value = ((bool)(blnFinalSubmissionSubmitted));
            this.Adapter.InsertCommand.Parameters[191].Value = ((bool)(blnIrregularPayment));
            if ((strNormalHoursWorked == null)) {
                throw new global::System.ArgumentNullException("strNormalHoursWorked");
            }
            else {
                this.Adapter.InsertCommand.Parameters[192].Value = ((string)(strNormalHoursWorked));
            }
            this.Adapter.InsertCommand.Parameters[193].Value = ((bool)(blnHolidayHours));
            this.Adapter.InsertCommand.Parameters[194].Value = ((double)(dblHolsAllowance));
            this.Adapter.InsertCommand.Parameters[195].Value = ((int)(lngFKLUPaymentMethod));
            this.Adapter.InsertCommand.Parameters[196].Value = ((double)(dblPayRate));
            this.Adapter.InsertCommand.Parameters[197].Value = ((double)(dblStdHours));
            this.Adapter.InsertCommand.Parameters[198].Value = ((int)(lngFKLUPensionSchemeType));
            this.Adapter.InsertCommand.Parameters[199].Value = ((int)(lngFKLUNICode));
            this.Adapter.InsertCommand.Parameters[200].Value = ((int)(lngFKPensionFund));
            if ((strFaxNumber == null)) {
                this.Adapter.InsertCommand.Parameters[201].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[201].Value = ((string)(strFaxNumber));
            }
            if ((strWebsite == null)) {
                this.Adapter.InsertCommand.Parameters[202].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[202].Value = ((string)(strWebsite));
            }
            this.Adapter.InsertCommand.Parameters[203].Value = ((bool)(blnHMRCPaymentQuarterly));
            if ((strWorkTimes == null)) {
                this.Adapter.InsertCommand.Parameters[204].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[204].Value = ((string)(strWorkTimes));
            }
            if ((strQuarterlyRptText == null)) {
                this.Adapter.InsertCommand.Parameters[205].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[205].Value = ((string)(strQuarterlyRptText));
            }
            if ((strQuartRptModified == null)) {
                this.Adapter.InsertCommand.Parameters[206].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[206].Value = ((string)(strQuartRptModified));
            }
            if ((strSignature == null)) {
                this.Adapter.InsertCommand.Parameters[207].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[207].Value = ((string)(strSignature));
            }
            this.Adapter.InsertCommand.Parameters[208].Value = ((bool)(blnPayDirect));
            if ((dblTotalDue.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[209].Value = ((double)(dblTotalDue.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[209].Value = global::System.DBNull.Value;
            }
            if ((dblEOYTotalSSPRecovery.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[210].Value = ((double)(dblEOYTotalSSPRecovery.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[210].Value = global::System.DBNull.Value;
            }
            if ((strFooter == null)) {
                this.Adapter.InsertCommand.Parameters[211].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[211].Value = ((string)(strFooter));
            }
            this.Adapter.InsertCommand.Parameters[212].Value = ((int)(lngFKContactBureau));
            this.Adapter.InsertCommand.Parameters[213].Value = ((bool)(blnTotalLinesOnUmbrella));
            this.Adapter.InsertCommand.Parameters[214].Value = ((System.DateTime)(dtmDutyStart));
            this.Adapter.InsertCommand.Parameters[215].Value = ((System.DateTime)(dtmDBPasingEnd));
            this.Adapter.InsertCommand.Parameters[216].Value = ((int)(lngWeeklyPostponement));
            this.Adapter.InsertCommand.Parameters[217].Value = ((int)(lngTwoWeeklyPostponement));
            this.Adapter.InsertCommand.Parameters[218].Value = ((int)(lngFourWeeklyPostponement));
            this.Adapter.InsertCommand.Parameters[219].Value = ((int)(lngMonthlyPostponement));
            if ((lngEASNumberOfParts.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[220].Value = ((int)(lngEASNumberOfParts.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[220].Value = global::System.DBNull.Value;
            }
            if ((strEASUniquePartID == null)) {
                this.Adapter.InsertCommand.Parameters[221].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[221].Value = ((string)(strEASUniquePartID));
            }
            this.Adapter.InsertCommand.Parameters[222].Value = ((System.DateTime)(dtmEPSInactivityDate));
            this.Adapter.InsertCommand.Parameters[223].Value = ((int)(lngAnnualTaxMonth));
            this.Adapter.InsertCommand.Parameters[224].Value = ((int)(lngHMRCPayment));
            this.Adapter.InsertCommand.Parameters[225].Value = ((bool)(blnSplitPAYEScheme));
            this.Adapter.InsertCommand.Parameters[226].Value = ((bool)(blnOnePageCalcAuditReport));
            this.Adapter.InsertCommand.Parameters[227].Value = ((bool)(blnForiegnTaxDeduction));
            this.Adapter.InsertCommand.Parameters[228].Value = ((int)(lngFKAdditionDeductionForiegnTax));
            this.Adapter.InsertCommand.Parameters[229].Value = ((bool)(blnAllowTalmevikToAssessWorkers));
            this.Adapter.InsertCommand.Parameters[230].Value = ((int)(lngFKAEPensionSchemeType));
            this.Adapter.InsertCommand.Parameters[231].Value = ((System.DateTime)(dtmThreeYearAnniversary));
            this.Adapter.InsertCommand.Parameters[232].Value = ((bool)(blnStagingAssesmentRun));
            this.Adapter.InsertCommand.Parameters[233].Value = ((int)(lngEmploymentAllowance));
            if ((strCOTAXUTR == null)) {
                throw new global::System.ArgumentNullException("strCOTAXUTR");
            }
            else {
                this.Adapter.InsertCommand.Parameters[234].Value = ((string)(strCOTAXUTR));
            }
            if ((strSAUTR == null)) {
                throw new global::System.ArgumentNullException("strSAUTR");
            }
            else {
                this.Adapter.InsertCommand.Parameters[235].Value = ((string)(strSAUTR));
            }
            this.Adapter.InsertCommand.Parameters[236].Value = ((int)(lngFKBankAccountHMRC));
            this.Adapter.InsertCommand.Parameters[237].Value = ((bool)(blnUseBankForHMRCREpayments));
            this.Adapter.InsertCommand.Parameters[238].Value = ((bool)(blnBankAccountDetailsSentToHMRC));
            this.Adapter.InsertCommand.Parameters[239].Value = ((System.DateTime)(dtmEmpAllowSubmissionDate));
            this.Adapter.InsertCommand.Parameters[240].Value = ((bool)(blnMicroEmployerTempRelaxation));
            this.Adapter.InsertCommand.Parameters[241].Value = ((bool)(blnPostponeAssessonStaging));
            this.Adapter.InsertCommand.Parameters[242].Value = ((bool)(blnPostponeNewEmployees));
            this.Adapter.InsertCommand.Parameters[243].Value = ((bool)(blnEnableEJPostponement));
            this.Adapter.InsertCommand.Parameters[244].Value = ((bool)(blnPRPalignedToTaxperiod));
            this.Adapter.InsertCommand.Parameters[245].Value = ((bool)(blnProRataAgreement));
            this.Adapter.InsertCommand.Parameters[246].Value = ((System.DateTime)(dtmDelayAssessmentDate));
            this.Adapter.InsertCommand.Parameters[247].Value = ((int)(lngWeeklyPostponementNewEmp));
            this.Adapter.InsertCommand.Parameters[248].Value = ((int)(lngTwoWeeklyPostponementNewEmp));
            this.Adapter.InsertCommand.Parameters[249].Value = ((int)(lngFourWeeklyPostponementNewEmp));
            this.Adapter.InsertCommand.Parameters[250].Value = ((int)(lngMonthlyPostponementNewEmp));
            this.Adapter.InsertCommand.Parameters[251].Value = ((int)(lngPostponeAllNewEmps));
            this.Adapter.InsertCommand.Parameters[252].Value = ((int)(lngWeeklyPostponementEJ));
            this.Adapter.InsertCommand.Parameters[253].Value = ((int)(lngTwoWeeklyPostponementEJ));
            this.Adapter.InsertCommand.Parameters[254].Value = ((int)(lngFourWeeklyPostponementEJ));
            this.Adapter.InsertCommand.Parameters[255].Value = ((int)(lngMonthlyPostponementEJ));
            this.Adapter.InsertCommand.Parameters[256].Value = ((int)(lngPostponeAllEJs));
            this.Adapter.InsertCommand.Parameters[257].Value = ((bool)(blnDefineOwnPostponementOnStaging));
            this.Adapter.InsertCommand.Parameters[258].Value = ((bool)(blnWholeMonthPostponementOnNewEmp));
            this.Adapter.InsertCommand.Parameters[259].Value = ((bool)(blnWholeMonthPostponementOnEJ));
            this.Adapter.InsertCommand.Parameters[260].Value = ((int)(lngEffectiveDateOption));
            this.Adapter.InsertCommand.Parameters[261].Value = ((int)(lngEmailDeliveryMethodEnum));
            if ((strEmailSmtpServer == null)) {
                throw new global::System.ArgumentNullException("strEmailSmtpServer");
            }
            else {
                this.Adapter.InsertCommand.Parameters[262].Value = ((string)(strEmailSmtpServer));
            }
            this.Adapter.InsertCommand.Parameters[263].Value = ((int)(lngEmailSmtpPortNo));
            if ((strEmailLoginName == null)) {
                throw new global::System.ArgumentNullException("strEmailLoginName");
            }
            else {
                this.Adapter.InsertCommand.Parameters[264].Value = ((string)(strEmailLoginName));
            }
            if ((strEmailLoginPassword == null)) {
                throw new global::System.ArgumentNullException("strEmailLoginPassword");
            }
            else {
                this.Adapter.InsertCommand.Parameters[265].Value = ((string)(strEmailLoginPassword));
            }
            if ((strEmailSenderName == null)) {
                throw new global::System.ArgumentNullException("strEmailSenderName");
            }
            else {
                this.Adapter.InsertCommand.Parameters[266].Value = ((string)(strEmailSenderName));
            }
            this.Adapter.InsertCommand.Parameters[267].Value = ((double)(dblBFEmpAllowance));
            this.Adapter.InsertCommand.Parameters[268].Value = ((int)(lngEASetAndEPSSubmittedPeriod));
            this.Adapter.InsertCommand.Parameters[269].Value = ((bool)(blnEmailSmtpSSL));
            if ((strEmailSenderAddress == null)) {
                throw new global::System.ArgumentNullException("strEmailSenderAddress");
            }
            else {
                this.Adapter.InsertCommand.Parameters[270].Value = ((string)(strEmailSenderAddress));
            }
            this.Adapter.InsertCommand.Parameters[271].Value = ((System.DateTime)(dtmLastDateOfReportedInactivity));
            if ((strEmailSubject == null)) {
                this.Adapter.InsertCommand.Parameters[272].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[272].Value = ((string)(strEmailSubject));
            }
            if ((strEmailMessage == null)) {
                this.Adapter.InsertCommand.Parameters[273].Value = global::System.DBNull.Value;
            }
            else {
                this.Adapter.InsertCommand.Parameters[273].Value = ((string)(strEmailMessage));
            }
            this.Adapter.InsertCommand.Parameters[274].Value = ((int)(lngenmPortalStatus));
            this.Adapter.InsertCommand.Parameters[275].Value = ((int)(lngWPKCompany));
            this.Adapter.InsertCommand.Parameters[276].Value = ((int)(lngenmPortalRowStatus));
            this.Adapter.InsertCommand.Parameters[277].Value = ((int)(lngEABroughtForwardPeriod));
            this.Adapter.InsertCommand.Parameters[278].Value = ((bool)(blnAEActionPlanCreated));
            this.Adapter.InsertCommand.Parameters[279].Value = ((bool)(blnAECostAnalysisProduced));
            this.Adapter.InsertCommand.Parameters[280].Value = ((bool)(blnAEEmployerDataVerified));
            this.Adapter.InsertCommand.Parameters[281].Value = ((bool)(blnAEDeclarationOfComplianceSubmitted));
            this.Adapter.InsertCommand.Parameters[282].Value = ((bool)(blnTalmevikToSubmitAEComms));
            this.Adapter.InsertCommand.Parameters[283].Value = ((bool)(blnTalmevikToProduceAELetters));
            if ((strCompanyEmailSubject == null)) {
                throw new global::System.ArgumentNullException("strCompanyEmailSubject");
            }
            else {
                this.Adapter.InsertCommand.Parameters[284].Value = ((string)(strCompanyEmailSubject));
            }
            if ((strCompanyEmailMessage == null)) {
                throw new global::System.ArgumentNullException("strCompanyEmailMessage");
            }
            else {
                this.Adapter.InsertCommand.Parameters[285].Value = ((string)(strCompanyEmailMessage));
            }
            this.Adapter.InsertCommand.Parameters[286].Value = ((int)(lngenmPensionCalculated));
            this.Adapter.InsertCommand.Parameters[287].Value = ((bool)(blnNestRetrieveCurrentSetupDetails));
            this.Adapter.InsertCommand.Parameters[288].Value = ((int)(lngenmMonthlyPayslipDateSetting));
            this.Adapter.InsertCommand.Parameters[289].Value = ((int)(lngDayOfMonth));
            this.Adapter.InsertCommand.Parameters[290].Value = ((int)(lngenmWeekInMonth));
            this.Adapter.InsertCommand.Parameters[291].Value = ((int)(lngenmDayOfWeek));
            if ((strAutoEnrolmentNotes == null)) {
                throw new global::System.ArgumentNullException("strAutoEnrolmentNotes");
            }
            else {
                this.Adapter.InsertCommand.Parameters[292].Value = ((string)(strAutoEnrolmentNotes));
            }
            this.Adapter.InsertCommand.Parameters[293].Value = ((int)(lngenmPayPeriodPRPType));
            if ((strAutoEnrolmentLetter == null)) {
                throw new global::System.ArgumentNullException("strAutoEnrolmentLetter");
            }
            else {
                this.Adapter.InsertCommand.Parameters[294].Value = ((string)(strAutoEnrolmentLetter));
            }
            if ((strAutoEnrolmentInsert == null)) {
                throw new global::System.ArgumentNullException("strAutoEnrolmentInsert");
            }
            else {
                this.Adapter.InsertCommand.Parameters[295].Value = ((string)(strAutoEnrolmentInsert));
            }
            if ((strNonEnrolmentLetter == null)) {
                throw new global::System.ArgumentNullException("strNonEnrolmentLetter");
            }
            else {
                this.Adapter.InsertCommand.Parameters[296].Value = ((string)(strNonEnrolmentLetter));
            }
            if ((strPostponementLetter == null)) {
                throw new global::System.ArgumentNullException("strPostponementLetter");
            }
            else {
                this.Adapter.InsertCommand.Parameters[297].Value = ((string)(strPostponementLetter));
            }
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.InsertCommand.Connection.State;
            if (((this.Adapter.InsertCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.InsertCommand.Connection.Open();
            }
            int returnValue;
            try {
                returnValue = this.Adapter.InsertCommand.ExecuteNonQuery();
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.InsertCommand.Connection.Close();
                }
            }
            return returnValue;
        }
    }
}

#pragma warning restore 1591
