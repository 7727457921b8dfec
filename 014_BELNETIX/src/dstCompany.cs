namespace BELNETIX {
    
    
    public partial class dstCompany : global::System.Data.DataSet {
        
        public partial class tblCompanyDataTable : global::System.Data.TypedTableBase<tblCompanyRow> {
            
            private global::System.Data.DataColumn columnlngPKCompany;
            
            private global::System.Data.DataColumn columnlngFKBankAccount;
            
            private global::System.Data.DataColumn columnlngFKLUPayFrequency;
            
            private global::System.Data.DataColumn columnlngFKLUBACSFileFormat;
            
            private global::System.Data.DataColumn columnlngFKContact;
            
            private global::System.Data.DataColumn columnlngFKPayslipReport;
            
            private global::System.Data.DataColumn columnstrGLCode;
            
            private global::System.Data.DataColumn columnlngGLCodeCompanyLength;
            
            private global::System.Data.DataColumn columnlngGLCodeDivisionLength;
            
            private global::System.Data.DataColumn columnlngGLCodeDepartmentLength;
            
            private global::System.Data.DataColumn columnlngGLCodeLocationLength;
            
            private global::System.Data.DataColumn columnlngGLCodeEventLength;
            
            private global::System.Data.DataColumn columnlngGLCodeCompanyPosition;
            
            private global::System.Data.DataColumn columnlngGLCodeDivisionPosition;
            
            private global::System.Data.DataColumn columnlngGLCodeDepartmentPosition;
            
            private global::System.Data.DataColumn columnlngGLCodeLocationPosition;
            
            private global::System.Data.DataColumn columnlngGLCodeEventPosition;
            
            private global::System.Data.DataColumn columnstrVPCompanyRef;
            
            private global::System.Data.DataColumn columnstrCompanyName;
            
            private global::System.Data.DataColumn columnstrAddress1;
            
            private global::System.Data.DataColumn columnstrAddress2;
            
            private global::System.Data.DataColumn columnstrAddress3;
            
            private global::System.Data.DataColumn columnstrAddress4;
            
            private global::System.Data.DataColumn columnstrPostcode;
            
            private global::System.Data.DataColumn columnstrCountry;
            
            private global::System.Data.DataColumn columnstrPhoneNumber;
            
            private global::System.Data.DataColumn columnstrTaxRef;
            
            private global::System.Data.DataColumn columnstrAutoPayRef;
            
            private global::System.Data.DataColumn columnstrAutoPayAcNo;
            
            private global::System.Data.DataColumn columnstrAutoPayCustomerNumber;
            
            private global::System.Data.DataColumn columnblnDepartment;
            
            private global::System.Data.DataColumn columnblnDivision;
            
            private global::System.Data.DataColumn columnblnLocation;
            
            private global::System.Data.DataColumn columnlngViewByDepartment;
            
            private global::System.Data.DataColumn columnlngViewByDivision;
            
            private global::System.Data.DataColumn columnlngViewByLocation;
            
            private global::System.Data.DataColumn columnlngNICMethod;
            
            private global::System.Data.DataColumn columnlngCalculationType;
            
            private global::System.Data.DataColumn columnblnSERelief;
            
            private global::System.Data.DataColumn columnblnForenamesOnPayslip;
            
            private global::System.Data.DataColumn columnblnDisplayForenames;
            
            private global::System.Data.DataColumn columnblnShowPayMethod;
            
            private global::System.Data.DataColumn columnblnPrintZeroNetPay;
            
            private global::System.Data.DataColumn columnstrEOYPermit;
            
            private global::System.Data.DataColumn columndblRounding;
            
            private global::System.Data.DataColumn columnlngStaffNoLength;
            
            private global::System.Data.DataColumn columnblnPayPeriodsAccepted;
            
            private global::System.Data.DataColumn columnblnClosed;
            
            private global::System.Data.DataColumn columnblnLocked;
            
            private global::System.Data.DataColumn columnblnTaxCodesUplifted;
            
            private global::System.Data.DataColumn columnblnPrintSecurityPayslipBoxes;
            
            private global::System.Data.DataColumn columnblnSortByStaffNumber;
            
            private global::System.Data.DataColumn columnblnSortByStaffName;
            
            private global::System.Data.DataColumn columnblnSortByCurrentTaxPeriod;
            
            private global::System.Data.DataColumn columnblnIncludeLeavers;
            
            private global::System.Data.DataColumn columnblnAlwaysExpandDisplayTree;
            
            private global::System.Data.DataColumn columnlngMigrationToNextTaxYear;
            
            private global::System.Data.DataColumn columnblnSinglePayslipPerPage;
            
            private global::System.Data.DataColumn columnblnShowBACSHeader;
            
            private global::System.Data.DataColumn columnlngSchemeType;
            
            private global::System.Data.DataColumn columnstrECON;
            
            private global::System.Data.DataColumn columnstrECONSuffix;
            
            private global::System.Data.DataColumn columnlngECONSchemeType;
            
            private global::System.Data.DataColumn columndtmLockedDate;
            
            private global::System.Data.DataColumn columnstrLockedBy;
            
            private global::System.Data.DataColumn columndtmCreationDate;
            
            private global::System.Data.DataColumn columndtmModificationDate;
            
            private global::System.Data.DataColumn columnstrBACSDefaultPath;
            
            private global::System.Data.DataColumn columnblnShowHolidayPay;
            
            private global::System.Data.DataColumn columnblnShowEmployersPension;
            
            private global::System.Data.DataColumn columnblnPrintSalutation;
            
            private global::System.Data.DataColumn columnblnSuppressTitles;
            
            private global::System.Data.DataColumn columnblnShowAddressOnPayrollLabels;
            
            private global::System.Data.DataColumn columnblnPayifNoHours;
            
            private global::System.Data.DataColumn columndblHolidayGPPer;
            
            private global::System.Data.DataColumn columndblGrossPayLimit;
            
            private global::System.Data.DataColumn columnlngTreeViewDisplayOrder;
            
            private global::System.Data.DataColumn columnblnShowHolidayCredits;
            
            private global::System.Data.DataColumn columnstrRemittersNarrative;
            
            private global::System.Data.DataColumn columnstrBeneficiaryNarrative;
            
            private global::System.Data.DataColumn columnblnPageThrowSections;
            
            private global::System.Data.DataColumn columnblnSupressSupercededP11;
            
            private global::System.Data.DataColumn columnblnParallelRun;
            
            private global::System.Data.DataColumn columnblnBacsReportIncOpenedEmp;
            
            private global::System.Data.DataColumn columndtmGoLiveDate;
            
            private global::System.Data.DataColumn columnlngFKTaxDistrict;
            
            private global::System.Data.DataColumn columnstrCompanyGLCode;
            
            private global::System.Data.DataColumn columnblnDisableHolCreditWarning;
            
            private global::System.Data.DataColumn columnblnCalcAuditNINetRebate;
            
            private global::System.Data.DataColumn columnblnSuppressTitleShading;
            
            private global::System.Data.DataColumn columnblnHolCreditsIncStatPayments;
            
            private global::System.Data.DataColumn columnstrSenderId;
            
            private global::System.Data.DataColumn columnstrAuthenicationValue;
            
            private global::System.Data.DataColumn columnstrP14UniqueID;
            
            private global::System.Data.DataColumn columnlngDefaultPayslipType;
            
            private global::System.Data.DataColumn columnblnEOYAccepted;
            
            private global::System.Data.DataColumn columnstrClientNumber;
            
            private global::System.Data.DataColumn columnlngCompanyIndex;
            
            private global::System.Data.DataColumn columnlngAverageHoursPeriod;
            
            private global::System.Data.DataColumn columnlngFontSize;
            
            private global::System.Data.DataColumn columnblnShowEeCostIRRem;
            
            private global::System.Data.DataColumn columnblnEmployeePayAdvice;
            
            private global::System.Data.DataColumn columnlngFKSection;
            
            private global::System.Data.DataColumn columnstrEmailAddress;
            
            private global::System.Data.DataColumn columnstrAccountOfficeRef;
            
            private global::System.Data.DataColumn columnstrAccountOffice;
            
            private global::System.Data.DataColumn columnstrEmailPassword;
            
            private global::System.Data.DataColumn columndtmCessationDate;
            
            private global::System.Data.DataColumn columnblnFBI2Registered;
            
            private global::System.Data.DataColumn columnblnCHAPSAdviceIndicator;
            
            private global::System.Data.DataColumn columnstrCHAPSPaymentNarrative;
            
            private global::System.Data.DataColumn columnstrEOYCorreleationID;
            
            private global::System.Data.DataColumn columnstrEOYStatus;
            
            private global::System.Data.DataColumn columnstrEOYP35PartCorreleationID;
            
            private global::System.Data.DataColumn columnstrEOYP35PartStatus;
            
            private global::System.Data.DataColumn columnstrEOYP14PartCorreleationID;
            
            private global::System.Data.DataColumn columnstrEOYP14PartStatus;
            
            private global::System.Data.DataColumn columnstrEOYError;
            
            private global::System.Data.DataColumn columnstrEOYP35PartError;
            
            private global::System.Data.DataColumn columnstrEOYP14PartError;
            
            private global::System.Data.DataColumn columnblnYTDIRRem;
            
            private global::System.Data.DataColumn columnstrUserDefinedLabel1;
            
            private global::System.Data.DataColumn columnstrUserDefinedLabel2;
            
            private global::System.Data.DataColumn columnstrUserDefinedLabel3;
            
            private global::System.Data.DataColumn columnstrUserDefinedLabel4;
            
            private global::System.Data.DataColumn columnstrUserDefinedLabel5;
            
            private global::System.Data.DataColumn columnlngFKCompanyExtension;
            
            private global::System.Data.DataColumn columnblnWindowedOHPZ1;
            
            private global::System.Data.DataColumn columnstrLogoLocation;
            
            private global::System.Data.DataColumn columnimgLogo;
            
            private global::System.Data.DataColumn columnstrCoRegNo;
            
            private global::System.Data.DataColumn columnstrVATNo;
            
            private global::System.Data.DataColumn columnstrAccountNo;
            
            private global::System.Data.DataColumn columnblnPrePrintedStationary;
            
            private global::System.Data.DataColumn columnblnNonDisclosure;
            
            private global::System.Data.DataColumn columnlngNextInvoiceNo;
            
            private global::System.Data.DataColumn columnstrPaymentTerms;
            
            private global::System.Data.DataColumn columnstrInvoiceSchedule;
            
            private global::System.Data.DataColumn columnstrInvoiceTemplate;
            
            private global::System.Data.DataColumn columnlngInvoiceLines;
            
            private global::System.Data.DataColumn columnstrInvCellEmployeeNo;
            
            private global::System.Data.DataColumn columnstrInvCellEmployeeName;
            
            private global::System.Data.DataColumn columnstrInvCellPosition;
            
            private global::System.Data.DataColumn columnstrInvCellDescription;
            
            private global::System.Data.DataColumn columnstrInvCellRate;
            
            private global::System.Data.DataColumn columnstrInvCellHours;
            
            private global::System.Data.DataColumn columnstrInvCellValue;
            
            private global::System.Data.DataColumn columnstrInvCellReference;
            
            private global::System.Data.DataColumn columnstrInvCellCoRegNo;
            
            private global::System.Data.DataColumn columnstrInvCellVATNo;
            
            private global::System.Data.DataColumn columnstrInvCellInvoiceNo;
            
            private global::System.Data.DataColumn columnstrInvCellInvoiceDate;
            
            private global::System.Data.DataColumn columnstrInvCellPONumber;
            
            private global::System.Data.DataColumn columnstrInvCellAccountNo;
            
            private global::System.Data.DataColumn columnstrInvCellPaymentTerms;
            
            private global::System.Data.DataColumn columnstrInvCellLogo;
            
            private global::System.Data.DataColumn columnstrInvCellTotalNet;
            
            private global::System.Data.DataColumn columnstrInvCellTotalVAT;
            
            private global::System.Data.DataColumn columnstrInvCellInvoiceTotal;
            
            private global::System.Data.DataColumn columnlngInvoiceDetailStartRow;
            
            private global::System.Data.DataColumn columnstrInvCellInvoiceHeading;
            
            private global::System.Data.DataColumn columnstrInvoiceFolder;
            
            private global::System.Data.DataColumn columnstrInvCellCustomerAddress;
            
            private global::System.Data.DataColumn columnblnSuppressTreeView;
            
            private global::System.Data.DataColumn columnstrSubmissionSerialNo;
            
            private global::System.Data.DataColumn columnlngCompanyBacsNo;
            
            private global::System.Data.DataColumn columnblnShowERNI;
            
            private global::System.Data.DataColumn columnblnAllowHolAccRelease;
            
            private global::System.Data.DataColumn columnstrTemplateRef;
            
            private global::System.Data.DataColumn columnlngMAMUTCompanyDatabaseID;
            
            private global::System.Data.DataColumn columnlngBasicPayAdjustment;
            
            private global::System.Data.DataColumn columnblnThreePartP45Stat;
            
            private global::System.Data.DataColumn columnlngBacsPaymentType;
            
            private global::System.Data.DataColumn columnblnExcludeOnHold;
            
            private global::System.Data.DataColumn columnblnShowErsNIEarnOnCalcAudit;
            
            private global::System.Data.DataColumn columnblnPrintBoxesOnMasterMailer;
            
            private global::System.Data.DataColumn columnblnBankOfAmericaFormat;
            
            private global::System.Data.DataColumn columnstrCMECReference;
            
            private global::System.Data.DataColumn columnblnDEOFormat;
            
            private global::System.Data.DataColumn columnblnEncryptemail;
            
            private global::System.Data.DataColumn columnblnSuppressAddressOPHZ;
            
            private global::System.Data.DataColumn columnstrAPACSBACSNumber;
            
            private global::System.Data.DataColumn columnstrAutoReportsFolder;
            
            private global::System.Data.DataColumn columnblnEmailPayslipToEmp;
            
            private global::System.Data.DataColumn columnstrPayFreqMigrated;
            
            private global::System.Data.DataColumn columnblnSalaried;
            
            private global::System.Data.DataColumn columnlngTargetPK;
            
            private global::System.Data.DataColumn columnblnRTIEnabled;
            
            private global::System.Data.DataColumn columnblnBACSTELIP;
            
            private global::System.Data.DataColumn columnlngFKRTILog;
            
            private global::System.Data.DataColumn columnblnRTIOnboarded;
            
            private global::System.Data.DataColumn columnblnFinalSubmissionSubmitted;
            
            private global::System.Data.DataColumn columnblnIrregularPayment;
            
            private global::System.Data.DataColumn columnstrNormalHoursWorked;
            
            private global::System.Data.DataColumn columnblnHolidayHours;
            
            private global::System.Data.DataColumn columndblHolsAllowance;
            
            private global::System.Data.DataColumn columnlngFKLUPaymentMethod;
            
            private global::System.Data.DataColumn columndblPayRate;
            
            private global::System.Data.DataColumn columndblStdHours;
            
            private global::System.Data.DataColumn columnlngFKLUPensionSchemeType;
            
            private global::System.Data.DataColumn columnlngFKLUNICode;
            
            private global::System.Data.DataColumn columnlngFKPensionFund;
            
            private global::System.Data.DataColumn columnstrFaxNumber;
            
            private global::System.Data.DataColumn columnstrWebsite;
            
            private global::System.Data.DataColumn columnblnHMRCPaymentQuarterly;
            
            private global::System.Data.DataColumn columnstrWorkTimes;
            
            private global::System.Data.DataColumn columnstrQuarterlyRptText;
            
            private global::System.Data.DataColumn columnstrQuartRptModified;
            
            private global::System.Data.DataColumn columnstrSignature;
            
            private global::System.Data.DataColumn columnblnPayDirect;
            
            private global::System.Data.DataColumn columndblTotalDue;
            
            private global::System.Data.DataColumn columndblEOYTotalSSPRecovery;
            
            private global::System.Data.DataColumn columnstrFooter;
            
            private global::System.Data.DataColumn columnlngFKContactBureau;
            
            private global::System.Data.DataColumn columnblnTotalLinesOnUmbrella;
            
            private global::System.Data.DataColumn columndtmDutyStart;
            
            private global::System.Data.DataColumn columndtmDBPasingEnd;
            
            private global::System.Data.DataColumn columnlngWeeklyPostponement;
            
            private global::System.Data.DataColumn columnlngTwoWeeklyPostponement;
            
            private global::System.Data.DataColumn columnlngFourWeeklyPostponement;
            
            private global::System.Data.DataColumn columnlngMonthlyPostponement;
            
            private global::System.Data.DataColumn columnlngEASNumberOfParts;
            
            private global::System.Data.DataColumn columnstrEASUniquePartID;
            
            private global::System.Data.DataColumn columndtmEPSInactivityDate;
            
            private global::System.Data.DataColumn columnlngAnnualTaxMonth;
            
            private global::System.Data.DataColumn columnlngHMRCPayment;
            
            private global::System.Data.DataColumn columnblnSplitPAYEScheme;
            
            private global::System.Data.DataColumn columnblnOnePageCalcAuditReport;
            
            private global::System.Data.DataColumn columnblnForiegnTaxDeduction;
            
            private global::System.Data.DataColumn columnlngFKAdditionDeductionForiegnTax;
            
            private global::System.Data.DataColumn columnblnAllowTalmevikToAssessWorkers;
            
            private global::System.Data.DataColumn columnlngFKAEPensionSchemeType;
            
            private global::System.Data.DataColumn columndtmThreeYearAnniversary;
            
            private global::System.Data.DataColumn columnblnStagingAssesmentRun;
            
            private global::System.Data.DataColumn columnlngEmploymentAllowance;
            
            private global::System.Data.DataColumn columnstrCOTAXUTR;
            
            private global::System.Data.DataColumn columnstrSAUTR;
            
            private global::System.Data.DataColumn columnlngFKBankAccountHMRC;
            
            private global::System.Data.DataColumn columnblnUseBankForHMRCREpayments;
            
            private global::System.Data.DataColumn columnblnBankAccountDetailsSentToHMRC;
            
            private global::System.Data.DataColumn columndtmEmpAllowSubmissionDate;
            
            private global::System.Data.DataColumn columnblnMicroEmployerTempRelaxation;
            
            private global::System.Data.DataColumn columnblnPostponeAssessonStaging;
            
            private global::System.Data.DataColumn columnblnPostponeNewEmployees;
            
            private global::System.Data.DataColumn columnblnEnableEJPostponement;
            
            private global::System.Data.DataColumn columnblnPRPalignedToTaxperiod;
            
            private global::System.Data.DataColumn columnblnProRataAgreement;
            
            private global::System.Data.DataColumn columndtmDelayAssessmentDate;
            
            private global::System.Data.DataColumn columnlngWeeklyPostponementNewEmp;
            
            private global::System.Data.DataColumn columnlngTwoWeeklyPostponementNewEmp;
            
            private global::System.Data.DataColumn columnlngFourWeeklyPostponementNewEmp;
            
            private global::System.Data.DataColumn columnlngMonthlyPostponementNewEmp;
            
            private global::System.Data.DataColumn columnlngPostponeAllNewEmps;
            
            private global::System.Data.DataColumn columnlngWeeklyPostponementEJ;
            
            private global::System.Data.DataColumn columnlngTwoWeeklyPostponementEJ;
            
            private global::System.Data.DataColumn columnlngFourWeeklyPostponementEJ;
            
            private global::System.Data.DataColumn columnlngMonthlyPostponementEJ;
            
            private global::System.Data.DataColumn columnlngPostponeAllEJs;
            
            private global::System.Data.DataColumn columnblnDefineOwnPostponementOnStaging;
            
            private global::System.Data.DataColumn columnblnWholeMonthPostponementOnNewEmp;
            
            private global::System.Data.DataColumn columnblnWholeMonthPostponementOnEJ;
            
            private global::System.Data.DataColumn columnlngEffectiveDateOption;
            
            private global::System.Data.DataColumn columnlngEmailDeliveryMethodEnum;
            
            private global::System.Data.DataColumn columnstrEmailSmtpServer;
            
            private global::System.Data.DataColumn columnlngEmailSmtpPortNo;
            
            private global::System.Data.DataColumn columnstrEmailLoginName;
            
            private global::System.Data.DataColumn columnstrEmailLoginPassword;
            
            private global::System.Data.DataColumn columnstrEmailSenderName;
            
            private global::System.Data.DataColumn columndblBFEmpAllowance;
            
            private global::System.Data.DataColumn columnlngEASetAndEPSSubmittedPeriod;
            
            private global::System.Data.DataColumn columnblnEmailSmtpSSL;
            
            private global::System.Data.DataColumn columnstrEmailSenderAddress;
            
            private global::System.Data.DataColumn columndtmLastDateOfReportedInactivity;
            
            private global::System.Data.DataColumn columnstrEmailSubject;
            
            private global::System.Data.DataColumn columnstrEmailMessage;
            
            private global::System.Data.DataColumn columnlngenmPortalStatus;
            
            private global::System.Data.DataColumn columnlngWPKCompany;
            
            private global::System.Data.DataColumn columnlngenmPortalRowStatus;
            
            private global::System.Data.DataColumn columnlngEABroughtForwardPeriod;
            
            private global::System.Data.DataColumn columnblnAEActionPlanCreated;
            
            private global::System.Data.DataColumn columnblnAECostAnalysisProduced;
            
            private global::System.Data.DataColumn columnblnAEEmployerDataVerified;
            
            private global::System.Data.DataColumn columnblnAEDeclarationOfComplianceSubmitted;
            
            private global::System.Data.DataColumn columnblnTalmevikToSubmitAEComms;
            
            private global::System.Data.DataColumn columnblnTalmevikToProduceAELetters;
            
            private global::System.Data.DataColumn columnstrCompanyEmailSubject;
            
            private global::System.Data.DataColumn columnstrCompanyEmailMessage;
            
            private global::System.Data.DataColumn columnlngenmPensionCalculated;
            
            private global::System.Data.DataColumn columnblnNestRetrieveCurrentSetupDetails;
            
            private global::System.Data.DataColumn columnlngenmMonthlyPayslipDateSetting;
            
            private global::System.Data.DataColumn columnlngDayOfMonth;
            
            private global::System.Data.DataColumn columnlngenmWeekInMonth;
            
            private global::System.Data.DataColumn columnlngenmDayOfWeek;
            
            private global::System.Data.DataColumn columnstrAutoEnrolmentNotes;
            
            private global::System.Data.DataColumn columnlngenmPayPeriodPRPType;
            
            private global::System.Data.DataColumn columnstrAutoEnrolmentLetter;
            
            private global::System.Data.DataColumn columnstrAutoEnrolmentInsert;
            
            private global::System.Data.DataColumn columnstrNonEnrolmentLetter;
            
            private global::System.Data.DataColumn columnstrPostponementLetter;
            
            public tblCompanyDataTable() {
                this.TableName = "tblCompany";
                this.InitClass();
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblCompanyRow this[int index] {
                get {
                    return ((tblCompanyRow)(this.Rows[index]));
                }
            }
            
            public tblCompanyRow NewtblCompanyRow() {
                return ((tblCompanyRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblCompanyRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblCompanyRow);
            }
            
            internal void InitVars() {
                this.columnlngPKCompany = base.Columns["lngPKCompany"];
                this.columnlngFKBankAccount = base.Columns["lngFKBankAccount"];
                this.columnlngFKLUPayFrequency = base.Columns["lngFKLUPayFrequency"];
                this.columnlngFKLUBACSFileFormat = base.Columns["lngFKLUBACSFileFormat"];
                this.columnlngFKContact = base.Columns["lngFKContact"];
                this.columnlngFKPayslipReport = base.Columns["lngFKPayslipReport"];
                this.columnstrGLCode = base.Columns["strGLCode"];
                this.columnlngGLCodeCompanyLength = base.Columns["lngGLCodeCompanyLength"];
                this.columnlngGLCodeDivisionLength = base.Columns["lngGLCodeDivisionLength"];
                this.columnlngGLCodeDepartmentLength = base.Columns["lngGLCodeDepartmentLength"];
                this.columnlngGLCodeLocationLength = base.Columns["lngGLCodeLocationLength"];
                this.columnlngGLCodeEventLength = base.Columns["lngGLCodeEventLength"];
                this.columnlngGLCodeCompanyPosition = base.Columns["lngGLCodeCompanyPosition"];
                this.columnlngGLCodeDivisionPosition = base.Columns["lngGLCodeDivisionPosition"];
                this.columnlngGLCodeDepartmentPosition = base.Columns["lngGLCodeDepartmentPosition"];
                this.columnlngGLCodeLocationPosition = base.Columns["lngGLCodeLocationPosition"];
                this.columnlngGLCodeEventPosition = base.Columns["lngGLCodeEventPosition"];
                this.columnstrVPCompanyRef = base.Columns["strVPCompanyRef"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrAddress1 = base.Columns["strAddress1"];
                this.columnstrAddress2 = base.Columns["strAddress2"];
                this.columnstrAddress3 = base.Columns["strAddress3"];
                this.columnstrAddress4 = base.Columns["strAddress4"];
                this.columnstrPostcode = base.Columns["strPostcode"];
                this.columnstrCountry = base.Columns["strCountry"];
                this.columnstrPhoneNumber = base.Columns["strPhoneNumber"];
                this.columnstrTaxRef = base.Columns["strTaxRef"];
                this.columnstrAutoPayRef = base.Columns["strAutoPayRef"];
                this.columnstrAutoPayAcNo = base.Columns["strAutoPayAcNo"];
                this.columnstrAutoPayCustomerNumber = base.Columns["strAutoPayCustomerNumber"];
                this.columnblnDepartment = base.Columns["blnDepartment"];
                this.columnblnDivision = base.Columns["blnDivision"];
                this.columnblnLocation = base.Columns["blnLocation"];
                this.columnlngViewByDepartment = base.Columns["lngViewByDepartment"];
                this.columnlngViewByDivision = base.Columns["lngViewByDivision"];
                this.columnlngViewByLocation = base.Columns["lngViewByLocation"];
                this.columnlngNICMethod = base.Columns["lngNICMethod"];
                this.columnlngCalculationType = base.Columns["lngCalculationType"];
                this.columnblnSERelief = base.Columns["blnSERelief"];
                this.columnblnForenamesOnPayslip = base.Columns["blnForenamesOnPayslip"];
                this.columnblnDisplayForenames = base.Columns["blnDisplayForenames"];
                this.columnblnShowPayMethod = base.Columns["blnShowPayMethod"];
                this.columnblnPrintZeroNetPay = base.Columns["blnPrintZeroNetPay"];
                this.columnstrEOYPermit = base.Columns["strEOYPermit"];
                this.columndblRounding = base.Columns["dblRounding"];
                this.columnlngStaffNoLength = base.Columns["lngStaffNoLength"];
                this.columnblnPayPeriodsAccepted = base.Columns["blnPayPeriodsAccepted"];
                this.columnblnClosed = base.Columns["blnClosed"];
                this.columnblnLocked = base.Columns["blnLocked"];
                this.columnblnTaxCodesUplifted = base.Columns["blnTaxCodesUplifted"];
                this.columnblnPrintSecurityPayslipBoxes = base.Columns["blnPrintSecurityPayslipBoxes"];
                this.columnblnSortByStaffNumber = base.Columns["blnSortByStaffNumber"];
                this.columnblnSortByStaffName = base.Columns["blnSortByStaffName"];
                this.columnblnSortByCurrentTaxPeriod = base.Columns["blnSortByCurrentTaxPeriod"];
                this.columnblnIncludeLeavers = base.Columns["blnIncludeLeavers"];
                this.columnblnAlwaysExpandDisplayTree = base.Columns["blnAlwaysExpandDisplayTree"];
                this.columnlngMigrationToNextTaxYear = base.Columns["lngMigrationToNextTaxYear"];
                this.columnblnSinglePayslipPerPage = base.Columns["blnSinglePayslipPerPage"];
                this.columnblnShowBACSHeader = base.Columns["blnShowBACSHeader"];
                this.columnlngSchemeType = base.Columns["lngSchemeType"];
                this.columnstrECON = base.Columns["strECON"];
                this.columnstrECONSuffix = base.Columns["strECONSuffix"];
                this.columnlngECONSchemeType = base.Columns["lngECONSchemeType"];
                this.columndtmLockedDate = base.Columns["dtmLockedDate"];
                this.columnstrLockedBy = base.Columns["strLockedBy"];
                this.columndtmCreationDate = base.Columns["dtmCreationDate"];
                this.columndtmModificationDate = base.Columns["dtmModificationDate"];
                this.columnstrBACSDefaultPath = base.Columns["strBACSDefaultPath"];
                this.columnblnShowHolidayPay = base.Columns["blnShowHolidayPay"];
                this.columnblnShowEmployersPension = base.Columns["blnShowEmployersPension"];
                this.columnblnPrintSalutation = base.Columns["blnPrintSalutation"];
                this.columnblnSuppressTitles = base.Columns["blnSuppressTitles"];
                this.columnblnShowAddressOnPayrollLabels = base.Columns["blnShowAddressOnPayrollLabels"];
                this.columnblnPayifNoHours = base.Columns["blnPayifNoHours"];
                this.columndblHolidayGPPer = base.Columns["dblHolidayGPPer"];
                this.columndblGrossPayLimit = base.Columns["dblGrossPayLimit"];
                this.columnlngTreeViewDisplayOrder = base.Columns["lngTreeViewDisplayOrder"];
                this.columnblnShowHolidayCredits = base.Columns["blnShowHolidayCredits"];
                this.columnstrRemittersNarrative = base.Columns["strRemittersNarrative"];
                this.columnstrBeneficiaryNarrative = base.Columns["strBeneficiaryNarrative"];
                this.columnblnPageThrowSections = base.Columns["blnPageThrowSections"];
                this.columnblnSupressSupercededP11 = base.Columns["blnSupressSupercededP11"];
                this.columnblnParallelRun = base.Columns["blnParallelRun"];
                this.columnblnBacsReportIncOpenedEmp = base.Columns["blnBacsReportIncOpenedEmp"];
                this.columndtmGoLiveDate = base.Columns["dtmGoLiveDate"];
                this.columnlngFKTaxDistrict = base.Columns["lngFKTaxDistrict"];
                this.columnstrCompanyGLCode = base.Columns["strCompanyGLCode"];
                this.columnblnDisableHolCreditWarning = base.Columns["blnDisableHolCreditWarning"];
                this.columnblnCalcAuditNINetRebate = base.Columns["blnCalcAuditNINetRebate"];
                this.columnblnSuppressTitleShading = base.Columns["blnSuppressTitleShading"];
                this.columnblnHolCreditsIncStatPayments = base.Columns["blnHolCreditsIncStatPayments"];
                this.columnstrSenderId = base.Columns["strSenderId"];
                this.columnstrAuthenicationValue = base.Columns["strAuthenicationValue"];
                this.columnstrP14UniqueID = base.Columns["strP14UniqueID"];
                this.columnlngDefaultPayslipType = base.Columns["lngDefaultPayslipType"];
                this.columnblnEOYAccepted = base.Columns["blnEOYAccepted"];
                this.columnstrClientNumber = base.Columns["strClientNumber"];
                this.columnlngCompanyIndex = base.Columns["lngCompanyIndex"];
                this.columnlngAverageHoursPeriod = base.Columns["lngAverageHoursPeriod"];
                this.columnlngFontSize = base.Columns["lngFontSize"];
                this.columnblnShowEeCostIRRem = base.Columns["blnShowEeCostIRRem"];
                this.columnblnEmployeePayAdvice = base.Columns["blnEmployeePayAdvice"];
                this.columnlngFKSection = base.Columns["lngFKSection"];
                this.columnstrEmailAddress = base.Columns["strEmailAddress"];
                this.columnstrAccountOfficeRef = base.Columns["strAccountOfficeRef"];
                this.columnstrAccountOffice = base.Columns["strAccountOffice"];
                this.columnstrEmailPassword = base.Columns["strEmailPassword"];
                this.columndtmCessationDate = base.Columns["dtmCessationDate"];
                this.columnblnFBI2Registered = base.Columns["blnFBI2Registered"];
                this.columnblnCHAPSAdviceIndicator = base.Columns["blnCHAPSAdviceIndicator"];
                this.columnstrCHAPSPaymentNarrative = base.Columns["strCHAPSPaymentNarrative"];
                this.columnstrEOYCorreleationID = base.Columns["strEOYCorreleationID"];
                this.columnstrEOYStatus = base.Columns["strEOYStatus"];
                this.columnstrEOYP35PartCorreleationID = base.Columns["strEOYP35PartCorreleationID"];
                this.columnstrEOYP35PartStatus = base.Columns["strEOYP35PartStatus"];
                this.columnstrEOYP14PartCorreleationID = base.Columns["strEOYP14PartCorreleationID"];
                this.columnstrEOYP14PartStatus = base.Columns["strEOYP14PartStatus"];
                this.columnstrEOYError = base.Columns["strEOYError"];
                this.columnstrEOYP35PartError = base.Columns["strEOYP35PartError"];
                this.columnstrEOYP14PartError = base.Columns["strEOYP14PartError"];
                this.columnblnYTDIRRem = base.Columns["blnYTDIRRem"];
                this.columnstrUserDefinedLabel1 = base.Columns["strUserDefinedLabel1"];
                this.columnstrUserDefinedLabel2 = base.Columns["strUserDefinedLabel2"];
                this.columnstrUserDefinedLabel3 = base.Columns["strUserDefinedLabel3"];
                this.columnstrUserDefinedLabel4 = base.Columns["strUserDefinedLabel4"];
                this.columnstrUserDefinedLabel5 = base.Columns["strUserDefinedLabel5"];
                this.columnlngFKCompanyExtension = base.Columns["lngFKCompanyExtension"];
                this.columnblnWindowedOHPZ1 = base.Columns["blnWindowedOHPZ1"];
                this.columnstrLogoLocation = base.Columns["strLogoLocation"];
                this.columnimgLogo = base.Columns["imgLogo"];
                this.columnstrCoRegNo = base.Columns["strCoRegNo"];
                this.columnstrVATNo = base.Columns["strVATNo"];
                this.columnstrAccountNo = base.Columns["strAccountNo"];
                this.columnblnPrePrintedStationary = base.Columns["blnPrePrintedStationary"];
                this.columnblnNonDisclosure = base.Columns["blnNonDisclosure"];
                this.columnlngNextInvoiceNo = base.Columns["lngNextInvoiceNo"];
                this.columnstrPaymentTerms = base.Columns["strPaymentTerms"];
                this.columnstrInvoiceSchedule = base.Columns["strInvoiceSchedule"];
                this.columnstrInvoiceTemplate = base.Columns["strInvoiceTemplate"];
                this.columnlngInvoiceLines = base.Columns["lngInvoiceLines"];
                this.columnstrInvCellEmployeeNo = base.Columns["strInvCellEmployeeNo"];
                this.columnstrInvCellEmployeeName = base.Columns["strInvCellEmployeeName"];
                this.columnstrInvCellPosition = base.Columns["strInvCellPosition"];
                this.columnstrInvCellDescription = base.Columns["strInvCellDescription"];
                this.columnstrInvCellRate = base.Columns["strInvCellRate"];
                this.columnstrInvCellHours = base.Columns["strInvCellHours"];
                this.columnstrInvCellValue = base.Columns["strInvCellValue"];
                this.columnstrInvCellReference = base.Columns["strInvCellReference"];
                this.columnstrInvCellCoRegNo = base.Columns["strInvCellCoRegNo"];
                this.columnstrInvCellVATNo = base.Columns["strInvCellVATNo"];
                this.columnstrInvCellInvoiceNo = base.Columns["strInvCellInvoiceNo"];
                this.columnstrInvCellInvoiceDate = base.Columns["strInvCellInvoiceDate"];
                this.columnstrInvCellPONumber = base.Columns["strInvCellPONumber"];
                this.columnstrInvCellAccountNo = base.Columns["strInvCellAccountNo"];
                this.columnstrInvCellPaymentTerms = base.Columns["strInvCellPaymentTerms"];
                this.columnstrInvCellLogo = base.Columns["strInvCellLogo"];
                this.columnstrInvCellTotalNet = base.Columns["strInvCellTotalNet"];
                this.columnstrInvCellTotalVAT = base.Columns["strInvCellTotalVAT"];
                this.columnstrInvCellInvoiceTotal = base.Columns["strInvCellInvoiceTotal"];
                this.columnlngInvoiceDetailStartRow = base.Columns["lngInvoiceDetailStartRow"];
                this.columnstrInvCellInvoiceHeading = base.Columns["strInvCellInvoiceHeading"];
                this.columnstrInvoiceFolder = base.Columns["strInvoiceFolder"];
                this.columnstrInvCellCustomerAddress = base.Columns["strInvCellCustomerAddress"];
                this.columnblnSuppressTreeView = base.Columns["blnSuppressTreeView"];
                this.columnstrSubmissionSerialNo = base.Columns["strSubmissionSerialNo"];
                this.columnlngCompanyBacsNo = base.Columns["lngCompanyBacsNo"];
                this.columnblnShowERNI = base.Columns["blnShowERNI"];
                this.columnblnAllowHolAccRelease = base.Columns["blnAllowHolAccRelease"];
                this.columnstrTemplateRef = base.Columns["strTemplateRef"];
                this.columnlngMAMUTCompanyDatabaseID = base.Columns["lngMAMUTCompanyDatabaseID"];
                this.columnlngBasicPayAdjustment = base.Columns["lngBasicPayAdjustment"];
                this.columnblnThreePartP45Stat = base.Columns["blnThreePartP45Stat"];
                this.columnlngBacsPaymentType = base.Columns["lngBacsPaymentType"];
                this.columnblnExcludeOnHold = base.Columns["blnExcludeOnHold"];
                this.columnblnShowErsNIEarnOnCalcAudit = base.Columns["blnShowErsNIEarnOnCalcAudit"];
                this.columnblnPrintBoxesOnMasterMailer = base.Columns["blnPrintBoxesOnMasterMailer"];
                this.columnblnBankOfAmericaFormat = base.Columns["blnBankOfAmericaFormat"];
                this.columnstrCMECReference = base.Columns["strCMECReference"];
                this.columnblnDEOFormat = base.Columns["blnDEOFormat"];
                this.columnblnEncryptemail = base.Columns["blnEncryptemail"];
                this.columnblnSuppressAddressOPHZ = base.Columns["blnSuppressAddressOPHZ"];
                this.columnstrAPACSBACSNumber = base.Columns["strAPACSBACSNumber"];
                this.columnstrAutoReportsFolder = base.Columns["strAutoReportsFolder"];
                this.columnblnEmailPayslipToEmp = base.Columns["blnEmailPayslipToEmp"];
                this.columnstrPayFreqMigrated = base.Columns["strPayFreqMigrated"];
                this.columnblnSalaried = base.Columns["blnSalaried"];
                this.columnlngTargetPK = base.Columns["lngTargetPK"];
                this.columnblnRTIEnabled = base.Columns["blnRTIEnabled"];
                this.columnblnBACSTELIP = base.Columns["blnBACSTELIP"];
                this.columnlngFKRTILog = base.Columns["lngFKRTILog"];
                this.columnblnRTIOnboarded = base.Columns["blnRTIOnboarded"];
                this.columnblnFinalSubmissionSubmitted = base.Columns["blnFinalSubmissionSubmitted"];
                this.columnblnIrregularPayment = base.Columns["blnIrregularPayment"];
                this.columnstrNormalHoursWorked = base.Columns["strNormalHoursWorked"];
                this.columnblnHolidayHours = base.Columns["blnHolidayHours"];
                this.columndblHolsAllowance = base.Columns["dblHolsAllowance"];
                this.columnlngFKLUPaymentMethod = base.Columns["lngFKLUPaymentMethod"];
                this.columndblPayRate = base.Columns["dblPayRate"];
                this.columndblStdHours = base.Columns["dblStdHours"];
                this.columnlngFKLUPensionSchemeType = base.Columns["lngFKLUPensionSchemeType"];
                this.columnlngFKLUNICode = base.Columns["lngFKLUNICode"];
                this.columnlngFKPensionFund = base.Columns["lngFKPensionFund"];
                this.columnstrFaxNumber = base.Columns["strFaxNumber"];
                this.columnstrWebsite = base.Columns["strWebsite"];
                this.columnblnHMRCPaymentQuarterly = base.Columns["blnHMRCPaymentQuarterly"];
                this.columnstrWorkTimes = base.Columns["strWorkTimes"];
                this.columnstrQuarterlyRptText = base.Columns["strQuarterlyRptText"];
                this.columnstrQuartRptModified = base.Columns["strQuartRptModified"];
                this.columnstrSignature = base.Columns["strSignature"];
                this.columnblnPayDirect = base.Columns["blnPayDirect"];
                this.columndblTotalDue = base.Columns["dblTotalDue"];
                this.columndblEOYTotalSSPRecovery = base.Columns["dblEOYTotalSSPRecovery"];
                this.columnstrFooter = base.Columns["strFooter"];
                this.columnlngFKContactBureau = base.Columns["lngFKContactBureau"];
                this.columnblnTotalLinesOnUmbrella = base.Columns["blnTotalLinesOnUmbrella"];
                this.columndtmDutyStart = base.Columns["dtmDutyStart"];
                this.columndtmDBPasingEnd = base.Columns["dtmDBPasingEnd"];
                this.columnlngWeeklyPostponement = base.Columns["lngWeeklyPostponement"];
                this.columnlngTwoWeeklyPostponement = base.Columns["lngTwoWeeklyPostponement"];
                this.columnlngFourWeeklyPostponement = base.Columns["lngFourWeeklyPostponement"];
                this.columnlngMonthlyPostponement = base.Columns["lngMonthlyPostponement"];
                this.columnlngEASNumberOfParts = base.Columns["lngEASNumberOfParts"];
                this.columnstrEASUniquePartID = base.Columns["strEASUniquePartID"];
                this.columndtmEPSInactivityDate = base.Columns["dtmEPSInactivityDate"];
                this.columnlngAnnualTaxMonth = base.Columns["lngAnnualTaxMonth"];
                this.columnlngHMRCPayment = base.Columns["lngHMRCPayment"];
                this.columnblnSplitPAYEScheme = base.Columns["blnSplitPAYEScheme"];
                this.columnblnOnePageCalcAuditReport = base.Columns["blnOnePageCalcAuditReport"];
                this.columnblnForiegnTaxDeduction = base.Columns["blnForiegnTaxDeduction"];
                this.columnlngFKAdditionDeductionForiegnTax = base.Columns["lngFKAdditionDeductionForiegnTax"];
                this.columnblnAllowTalmevikToAssessWorkers = base.Columns["blnAllowTalmevikToAssessWorkers"];
                this.columnlngFKAEPensionSchemeType = base.Columns["lngFKAEPensionSchemeType"];
                this.columndtmThreeYearAnniversary = base.Columns["dtmThreeYearAnniversary"];
                this.columnblnStagingAssesmentRun = base.Columns["blnStagingAssesmentRun"];
                this.columnlngEmploymentAllowance = base.Columns["lngEmploymentAllowance"];
                this.columnstrCOTAXUTR = base.Columns["strCOTAXUTR"];
                this.columnstrSAUTR = base.Columns["strSAUTR"];
                this.columnlngFKBankAccountHMRC = base.Columns["lngFKBankAccountHMRC"];
                this.columnblnUseBankForHMRCREpayments = base.Columns["blnUseBankForHMRCREpayments"];
                this.columnblnBankAccountDetailsSentToHMRC = base.Columns["blnBankAccountDetailsSentToHMRC"];
                this.columndtmEmpAllowSubmissionDate = base.Columns["dtmEmpAllowSubmissionDate"];
                this.columnblnMicroEmployerTempRelaxation = base.Columns["blnMicroEmployerTempRelaxation"];
                this.columnblnPostponeAssessonStaging = base.Columns["blnPostponeAssessonStaging"];
                this.columnblnPostponeNewEmployees = base.Columns["blnPostponeNewEmployees"];
                this.columnblnEnableEJPostponement = base.Columns["blnEnableEJPostponement"];
                this.columnblnPRPalignedToTaxperiod = base.Columns["blnPRPalignedToTaxperiod"];
                this.columnblnProRataAgreement = base.Columns["blnProRataAgreement"];
                this.columndtmDelayAssessmentDate = base.Columns["dtmDelayAssessmentDate"];
                this.columnlngWeeklyPostponementNewEmp = base.Columns["lngWeeklyPostponementNewEmp"];
                this.columnlngTwoWeeklyPostponementNewEmp = base.Columns["lngTwoWeeklyPostponementNewEmp"];
                this.columnlngFourWeeklyPostponementNewEmp = base.Columns["lngFourWeeklyPostponementNewEmp"];
                this.columnlngMonthlyPostponementNewEmp = base.Columns["lngMonthlyPostponementNewEmp"];
                this.columnlngPostponeAllNewEmps = base.Columns["lngPostponeAllNewEmps"];
                this.columnlngWeeklyPostponementEJ = base.Columns["lngWeeklyPostponementEJ"];
                this.columnlngTwoWeeklyPostponementEJ = base.Columns["lngTwoWeeklyPostponementEJ"];
                this.columnlngFourWeeklyPostponementEJ = base.Columns["lngFourWeeklyPostponementEJ"];
                this.columnlngMonthlyPostponementEJ = base.Columns["lngMonthlyPostponementEJ"];
                this.columnlngPostponeAllEJs = base.Columns["lngPostponeAllEJs"];
                this.columnblnDefineOwnPostponementOnStaging = base.Columns["blnDefineOwnPostponementOnStaging"];
                this.columnblnWholeMonthPostponementOnNewEmp = base.Columns["blnWholeMonthPostponementOnNewEmp"];
                this.columnblnWholeMonthPostponementOnEJ = base.Columns["blnWholeMonthPostponementOnEJ"];
                this.columnlngEffectiveDateOption = base.Columns["lngEffectiveDateOption"];
                this.columnlngEmailDeliveryMethodEnum = base.Columns["lngEmailDeliveryMethodEnum"];
                this.columnstrEmailSmtpServer = base.Columns["strEmailSmtpServer"];
                this.columnlngEmailSmtpPortNo = base.Columns["lngEmailSmtpPortNo"];
                this.columnstrEmailLoginName = base.Columns["strEmailLoginName"];
                this.columnstrEmailLoginPassword = base.Columns["strEmailLoginPassword"];
                this.columnstrEmailSenderName = base.Columns["strEmailSenderName"];
                this.columndblBFEmpAllowance = base.Columns["dblBFEmpAllowance"];
                this.columnlngEASetAndEPSSubmittedPeriod = base.Columns["lngEASetAndEPSSubmittedPeriod"];
                this.columnblnEmailSmtpSSL = base.Columns["blnEmailSmtpSSL"];
                this.columnstrEmailSenderAddress = base.Columns["strEmailSenderAddress"];
                this.columndtmLastDateOfReportedInactivity = base.Columns["dtmLastDateOfReportedInactivity"];
                this.columnstrEmailSubject = base.Columns["strEmailSubject"];
                this.columnstrEmailMessage = base.Columns["strEmailMessage"];
                this.columnlngenmPortalStatus = base.Columns["lngenmPortalStatus"];
                this.columnlngWPKCompany = base.Columns["lngWPKCompany"];
                this.columnlngenmPortalRowStatus = base.Columns["lngenmPortalRowStatus"];
                this.columnlngEABroughtForwardPeriod = base.Columns["lngEABroughtForwardPeriod"];
                this.columnblnAEActionPlanCreated = base.Columns["blnAEActionPlanCreated"];
                this.columnblnAECostAnalysisProduced = base.Columns["blnAECostAnalysisProduced"];
                this.columnblnAEEmployerDataVerified = base.Columns["blnAEEmployerDataVerified"];
                this.columnblnAEDeclarationOfComplianceSubmitted = base.Columns["blnAEDeclarationOfComplianceSubmitted"];
                this.columnblnTalmevikToSubmitAEComms = base.Columns["blnTalmevikToSubmitAEComms"];
                this.columnblnTalmevikToProduceAELetters = base.Columns["blnTalmevikToProduceAELetters"];
                this.columnstrCompanyEmailSubject = base.Columns["strCompanyEmailSubject"];
                this.columnstrCompanyEmailMessage = base.Columns["strCompanyEmailMessage"];
                this.columnlngenmPensionCalculated = base.Columns["lngenmPensionCalculated"];
                this.columnblnNestRetrieveCurrentSetupDetails = base.Columns["blnNestRetrieveCurrentSetupDetails"];
                this.columnlngenmMonthlyPayslipDateSetting = base.Columns["lngenmMonthlyPayslipDateSetting"];
                this.columnlngDayOfMonth = base.Columns["lngDayOfMonth"];
                this.columnlngenmWeekInMonth = base.Columns["lngenmWeekInMonth"];
                this.columnlngenmDayOfWeek = base.Columns["lngenmDayOfWeek"];
                this.columnstrAutoEnrolmentNotes = base.Columns["strAutoEnrolmentNotes"];
                this.columnlngenmPayPeriodPRPType = base.Columns["lngenmPayPeriodPRPType"];
                this.columnstrAutoEnrolmentLetter = base.Columns["strAutoEnrolmentLetter"];
                this.columnstrAutoEnrolmentInsert = base.Columns["strAutoEnrolmentInsert"];
                this.columnstrNonEnrolmentLetter = base.Columns["strNonEnrolmentLetter"];
                this.columnstrPostponementLetter = base.Columns["strPostponementLetter"];
            }
            
            private void InitClass() {
                this.columnlngPKCompany = new global::System.Data.DataColumn("lngPKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompany);
                this.columnlngFKBankAccount = new global::System.Data.DataColumn("lngFKBankAccount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBankAccount);
                this.columnlngFKLUPayFrequency = new global::System.Data.DataColumn("lngFKLUPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPayFrequency);
                this.columnlngFKLUBACSFileFormat = new global::System.Data.DataColumn("lngFKLUBACSFileFormat", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUBACSFileFormat);
                this.columnlngFKContact = new global::System.Data.DataColumn("lngFKContact", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKContact);
                this.columnlngFKPayslipReport = new global::System.Data.DataColumn("lngFKPayslipReport", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPayslipReport);
                this.columnstrGLCode = new global::System.Data.DataColumn("strGLCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrGLCode);
                this.columnlngGLCodeCompanyLength = new global::System.Data.DataColumn("lngGLCodeCompanyLength", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeCompanyLength);
                this.columnlngGLCodeDivisionLength = new global::System.Data.DataColumn("lngGLCodeDivisionLength", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeDivisionLength);
                this.columnlngGLCodeDepartmentLength = new global::System.Data.DataColumn("lngGLCodeDepartmentLength", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeDepartmentLength);
                this.columnlngGLCodeLocationLength = new global::System.Data.DataColumn("lngGLCodeLocationLength", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeLocationLength);
                this.columnlngGLCodeEventLength = new global::System.Data.DataColumn("lngGLCodeEventLength", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeEventLength);
                this.columnlngGLCodeCompanyPosition = new global::System.Data.DataColumn("lngGLCodeCompanyPosition", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeCompanyPosition);
                this.columnlngGLCodeDivisionPosition = new global::System.Data.DataColumn("lngGLCodeDivisionPosition", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeDivisionPosition);
                this.columnlngGLCodeDepartmentPosition = new global::System.Data.DataColumn("lngGLCodeDepartmentPosition", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeDepartmentPosition);
                this.columnlngGLCodeLocationPosition = new global::System.Data.DataColumn("lngGLCodeLocationPosition", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeLocationPosition);
                this.columnlngGLCodeEventPosition = new global::System.Data.DataColumn("lngGLCodeEventPosition", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGLCodeEventPosition);
                this.columnstrVPCompanyRef = new global::System.Data.DataColumn("strVPCompanyRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrVPCompanyRef);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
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
                this.columnstrCountry = new global::System.Data.DataColumn("strCountry", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCountry);
                this.columnstrPhoneNumber = new global::System.Data.DataColumn("strPhoneNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPhoneNumber);
                this.columnstrTaxRef = new global::System.Data.DataColumn("strTaxRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxRef);
                this.columnstrAutoPayRef = new global::System.Data.DataColumn("strAutoPayRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoPayRef);
                this.columnstrAutoPayAcNo = new global::System.Data.DataColumn("strAutoPayAcNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoPayAcNo);
                this.columnstrAutoPayCustomerNumber = new global::System.Data.DataColumn("strAutoPayCustomerNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoPayCustomerNumber);
                this.columnblnDepartment = new global::System.Data.DataColumn("blnDepartment", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDepartment);
                this.columnblnDivision = new global::System.Data.DataColumn("blnDivision", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDivision);
                this.columnblnLocation = new global::System.Data.DataColumn("blnLocation", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnLocation);
                this.columnlngViewByDepartment = new global::System.Data.DataColumn("lngViewByDepartment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngViewByDepartment);
                this.columnlngViewByDivision = new global::System.Data.DataColumn("lngViewByDivision", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngViewByDivision);
                this.columnlngViewByLocation = new global::System.Data.DataColumn("lngViewByLocation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngViewByLocation);
                this.columnlngNICMethod = new global::System.Data.DataColumn("lngNICMethod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNICMethod);
                this.columnlngCalculationType = new global::System.Data.DataColumn("lngCalculationType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngCalculationType);
                this.columnblnSERelief = new global::System.Data.DataColumn("blnSERelief", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSERelief);
                this.columnblnForenamesOnPayslip = new global::System.Data.DataColumn("blnForenamesOnPayslip", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnForenamesOnPayslip);
                this.columnblnDisplayForenames = new global::System.Data.DataColumn("blnDisplayForenames", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDisplayForenames);
                this.columnblnShowPayMethod = new global::System.Data.DataColumn("blnShowPayMethod", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowPayMethod);
                this.columnblnPrintZeroNetPay = new global::System.Data.DataColumn("blnPrintZeroNetPay", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPrintZeroNetPay);
                this.columnstrEOYPermit = new global::System.Data.DataColumn("strEOYPermit", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEOYPermit);
                this.columndblRounding = new global::System.Data.DataColumn("dblRounding", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRounding);
                this.columnlngStaffNoLength = new global::System.Data.DataColumn("lngStaffNoLength", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngStaffNoLength);
                this.columnblnPayPeriodsAccepted = new global::System.Data.DataColumn("blnPayPeriodsAccepted", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPayPeriodsAccepted);
                this.columnblnClosed = new global::System.Data.DataColumn("blnClosed", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnClosed);
                this.columnblnLocked = new global::System.Data.DataColumn("blnLocked", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnLocked);
                this.columnblnTaxCodesUplifted = new global::System.Data.DataColumn("blnTaxCodesUplifted", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnTaxCodesUplifted);
                this.columnblnPrintSecurityPayslipBoxes = new global::System.Data.DataColumn("blnPrintSecurityPayslipBoxes", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPrintSecurityPayslipBoxes);
                this.columnblnSortByStaffNumber = new global::System.Data.DataColumn("blnSortByStaffNumber", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSortByStaffNumber);
                this.columnblnSortByStaffName = new global::System.Data.DataColumn("blnSortByStaffName", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSortByStaffName);
                this.columnblnSortByCurrentTaxPeriod = new global::System.Data.DataColumn("blnSortByCurrentTaxPeriod", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSortByCurrentTaxPeriod);
                this.columnblnIncludeLeavers = new global::System.Data.DataColumn("blnIncludeLeavers", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnIncludeLeavers);
                this.columnblnAlwaysExpandDisplayTree = new global::System.Data.DataColumn("blnAlwaysExpandDisplayTree", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAlwaysExpandDisplayTree);
                this.columnlngMigrationToNextTaxYear = new global::System.Data.DataColumn("lngMigrationToNextTaxYear", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMigrationToNextTaxYear);
                this.columnblnSinglePayslipPerPage = new global::System.Data.DataColumn("blnSinglePayslipPerPage", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSinglePayslipPerPage);
                this.columnblnShowBACSHeader = new global::System.Data.DataColumn("blnShowBACSHeader", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowBACSHeader);
                this.columnlngSchemeType = new global::System.Data.DataColumn("lngSchemeType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSchemeType);
                this.columnstrECON = new global::System.Data.DataColumn("strECON", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrECON);
                this.columnstrECONSuffix = new global::System.Data.DataColumn("strECONSuffix", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrECONSuffix);
                this.columnlngECONSchemeType = new global::System.Data.DataColumn("lngECONSchemeType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngECONSchemeType);
                this.columndtmLockedDate = new global::System.Data.DataColumn("dtmLockedDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmLockedDate);
                this.columnstrLockedBy = new global::System.Data.DataColumn("strLockedBy", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrLockedBy);
                this.columndtmCreationDate = new global::System.Data.DataColumn("dtmCreationDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmCreationDate);
                this.columndtmModificationDate = new global::System.Data.DataColumn("dtmModificationDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmModificationDate);
                this.columnstrBACSDefaultPath = new global::System.Data.DataColumn("strBACSDefaultPath", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBACSDefaultPath);
                this.columnblnShowHolidayPay = new global::System.Data.DataColumn("blnShowHolidayPay", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowHolidayPay);
                this.columnblnShowEmployersPension = new global::System.Data.DataColumn("blnShowEmployersPension", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowEmployersPension);
                this.columnblnPrintSalutation = new global::System.Data.DataColumn("blnPrintSalutation", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPrintSalutation);
                this.columnblnSuppressTitles = new global::System.Data.DataColumn("blnSuppressTitles", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSuppressTitles);
                this.columnblnShowAddressOnPayrollLabels = new global::System.Data.DataColumn("blnShowAddressOnPayrollLabels", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowAddressOnPayrollLabels);
                this.columnblnPayifNoHours = new global::System.Data.DataColumn("blnPayifNoHours", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPayifNoHours);
                this.columndblHolidayGPPer = new global::System.Data.DataColumn("dblHolidayGPPer", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHolidayGPPer);
                this.columndblGrossPayLimit = new global::System.Data.DataColumn("dblGrossPayLimit", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblGrossPayLimit);
                this.columnlngTreeViewDisplayOrder = new global::System.Data.DataColumn("lngTreeViewDisplayOrder", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTreeViewDisplayOrder);
                this.columnblnShowHolidayCredits = new global::System.Data.DataColumn("blnShowHolidayCredits", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowHolidayCredits);
                this.columnstrRemittersNarrative = new global::System.Data.DataColumn("strRemittersNarrative", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRemittersNarrative);
                this.columnstrBeneficiaryNarrative = new global::System.Data.DataColumn("strBeneficiaryNarrative", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBeneficiaryNarrative);
                this.columnblnPageThrowSections = new global::System.Data.DataColumn("blnPageThrowSections", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPageThrowSections);
                this.columnblnSupressSupercededP11 = new global::System.Data.DataColumn("blnSupressSupercededP11", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSupressSupercededP11);
                this.columnblnParallelRun = new global::System.Data.DataColumn("blnParallelRun", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnParallelRun);
                this.columnblnBacsReportIncOpenedEmp = new global::System.Data.DataColumn("blnBacsReportIncOpenedEmp", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnBacsReportIncOpenedEmp);
                this.columndtmGoLiveDate = new global::System.Data.DataColumn("dtmGoLiveDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmGoLiveDate);
                this.columnlngFKTaxDistrict = new global::System.Data.DataColumn("lngFKTaxDistrict", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKTaxDistrict);
                this.columnstrCompanyGLCode = new global::System.Data.DataColumn("strCompanyGLCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyGLCode);
                this.columnblnDisableHolCreditWarning = new global::System.Data.DataColumn("blnDisableHolCreditWarning", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDisableHolCreditWarning);
                this.columnblnCalcAuditNINetRebate = new global::System.Data.DataColumn("blnCalcAuditNINetRebate", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCalcAuditNINetRebate);
                this.columnblnSuppressTitleShading = new global::System.Data.DataColumn("blnSuppressTitleShading", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSuppressTitleShading);
                this.columnblnHolCreditsIncStatPayments = new global::System.Data.DataColumn("blnHolCreditsIncStatPayments", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHolCreditsIncStatPayments);
                this.columnstrSenderId = new global::System.Data.DataColumn("strSenderId", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSenderId);
                this.columnstrAuthenicationValue = new global::System.Data.DataColumn("strAuthenicationValue", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAuthenicationValue);
                this.columnstrP14UniqueID = new global::System.Data.DataColumn("strP14UniqueID", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrP14UniqueID);
                this.columnlngDefaultPayslipType = new global::System.Data.DataColumn("lngDefaultPayslipType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngDefaultPayslipType);
                this.columnblnEOYAccepted = new global::System.Data.DataColumn("blnEOYAccepted", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEOYAccepted);
                this.columnstrClientNumber = new global::System.Data.DataColumn("strClientNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrClientNumber);
                this.columnlngCompanyIndex = new global::System.Data.DataColumn("lngCompanyIndex", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngCompanyIndex);
                this.columnlngAverageHoursPeriod = new global::System.Data.DataColumn("lngAverageHoursPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAverageHoursPeriod);
                this.columnlngFontSize = new global::System.Data.DataColumn("lngFontSize", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFontSize);
                this.columnblnShowEeCostIRRem = new global::System.Data.DataColumn("blnShowEeCostIRRem", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowEeCostIRRem);
                this.columnblnEmployeePayAdvice = new global::System.Data.DataColumn("blnEmployeePayAdvice", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmployeePayAdvice);
                this.columnlngFKSection = new global::System.Data.DataColumn("lngFKSection", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKSection);
                this.columnstrEmailAddress = new global::System.Data.DataColumn("strEmailAddress", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailAddress);
                this.columnstrAccountOfficeRef = new global::System.Data.DataColumn("strAccountOfficeRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAccountOfficeRef);
                this.columnstrAccountOffice = new global::System.Data.DataColumn("strAccountOffice", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAccountOffice);
                this.columnstrEmailPassword = new global::System.Data.DataColumn("strEmailPassword", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailPassword);
                this.columndtmCessationDate = new global::System.Data.DataColumn("dtmCessationDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmCessationDate);
                this.columnblnFBI2Registered = new global::System.Data.DataColumn("blnFBI2Registered", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnFBI2Registered);
                this.columnblnCHAPSAdviceIndicator = new global::System.Data.DataColumn("blnCHAPSAdviceIndicator", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCHAPSAdviceIndicator);
                this.columnstrCHAPSPaymentNarrative = new global::System.Data.DataColumn("strCHAPSPaymentNarrative", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCHAPSPaymentNarrative);
                this.columnstrEOYCorreleationID = new global::System.Data.DataColumn("strEOYCorreleationID", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEOYCorreleationID);
                this.columnstrEOYStatus = new global::System.Data.DataColumn("strEOYStatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEOYStatus);
                this.columnstrEOYP35PartCorreleationID = new global::System.Data.DataColumn("strEOYP35PartCorreleationID", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEOYP35PartCorreleationID);
                this.columnstrEOYP35PartStatus = new global::System.Data.DataColumn("strEOYP35PartStatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEOYP35PartStatus);
                this.columnstrEOYP14PartCorreleationID = new global::System.Data.DataColumn("strEOYP14PartCorreleationID", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEOYP14PartCorreleationID);
                this.columnstrEOYP14PartStatus = new global::System.Data.DataColumn("strEOYP14PartStatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEOYP14PartStatus);
                this.columnstrEOYError = new global::System.Data.DataColumn("strEOYError", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEOYError);
                this.columnstrEOYP35PartError = new global::System.Data.DataColumn("strEOYP35PartError", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEOYP35PartError);
                this.columnstrEOYP14PartError = new global::System.Data.DataColumn("strEOYP14PartError", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEOYP14PartError);
                this.columnblnYTDIRRem = new global::System.Data.DataColumn("blnYTDIRRem", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnYTDIRRem);
                this.columnstrUserDefinedLabel1 = new global::System.Data.DataColumn("strUserDefinedLabel1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUserDefinedLabel1);
                this.columnstrUserDefinedLabel2 = new global::System.Data.DataColumn("strUserDefinedLabel2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUserDefinedLabel2);
                this.columnstrUserDefinedLabel3 = new global::System.Data.DataColumn("strUserDefinedLabel3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUserDefinedLabel3);
                this.columnstrUserDefinedLabel4 = new global::System.Data.DataColumn("strUserDefinedLabel4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUserDefinedLabel4);
                this.columnstrUserDefinedLabel5 = new global::System.Data.DataColumn("strUserDefinedLabel5", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUserDefinedLabel5);
                this.columnlngFKCompanyExtension = new global::System.Data.DataColumn("lngFKCompanyExtension", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompanyExtension);
                this.columnblnWindowedOHPZ1 = new global::System.Data.DataColumn("blnWindowedOHPZ1", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnWindowedOHPZ1);
                this.columnstrLogoLocation = new global::System.Data.DataColumn("strLogoLocation", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrLogoLocation);
                this.columnimgLogo = new global::System.Data.DataColumn("imgLogo", typeof(byte[]), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnimgLogo);
                this.columnstrCoRegNo = new global::System.Data.DataColumn("strCoRegNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCoRegNo);
                this.columnstrVATNo = new global::System.Data.DataColumn("strVATNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrVATNo);
                this.columnstrAccountNo = new global::System.Data.DataColumn("strAccountNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAccountNo);
                this.columnblnPrePrintedStationary = new global::System.Data.DataColumn("blnPrePrintedStationary", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPrePrintedStationary);
                this.columnblnNonDisclosure = new global::System.Data.DataColumn("blnNonDisclosure", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnNonDisclosure);
                this.columnlngNextInvoiceNo = new global::System.Data.DataColumn("lngNextInvoiceNo", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNextInvoiceNo);
                this.columnstrPaymentTerms = new global::System.Data.DataColumn("strPaymentTerms", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPaymentTerms);
                this.columnstrInvoiceSchedule = new global::System.Data.DataColumn("strInvoiceSchedule", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvoiceSchedule);
                this.columnstrInvoiceTemplate = new global::System.Data.DataColumn("strInvoiceTemplate", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvoiceTemplate);
                this.columnlngInvoiceLines = new global::System.Data.DataColumn("lngInvoiceLines", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngInvoiceLines);
                this.columnstrInvCellEmployeeNo = new global::System.Data.DataColumn("strInvCellEmployeeNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellEmployeeNo);
                this.columnstrInvCellEmployeeName = new global::System.Data.DataColumn("strInvCellEmployeeName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellEmployeeName);
                this.columnstrInvCellPosition = new global::System.Data.DataColumn("strInvCellPosition", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellPosition);
                this.columnstrInvCellDescription = new global::System.Data.DataColumn("strInvCellDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellDescription);
                this.columnstrInvCellRate = new global::System.Data.DataColumn("strInvCellRate", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellRate);
                this.columnstrInvCellHours = new global::System.Data.DataColumn("strInvCellHours", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellHours);
                this.columnstrInvCellValue = new global::System.Data.DataColumn("strInvCellValue", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellValue);
                this.columnstrInvCellReference = new global::System.Data.DataColumn("strInvCellReference", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellReference);
                this.columnstrInvCellCoRegNo = new global::System.Data.DataColumn("strInvCellCoRegNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellCoRegNo);
                this.columnstrInvCellVATNo = new global::System.Data.DataColumn("strInvCellVATNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellVATNo);
                this.columnstrInvCellInvoiceNo = new global::System.Data.DataColumn("strInvCellInvoiceNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellInvoiceNo);
                this.columnstrInvCellInvoiceDate = new global::System.Data.DataColumn("strInvCellInvoiceDate", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellInvoiceDate);
                this.columnstrInvCellPONumber = new global::System.Data.DataColumn("strInvCellPONumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellPONumber);
                this.columnstrInvCellAccountNo = new global::System.Data.DataColumn("strInvCellAccountNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellAccountNo);
                this.columnstrInvCellPaymentTerms = new global::System.Data.DataColumn("strInvCellPaymentTerms", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellPaymentTerms);
                this.columnstrInvCellLogo = new global::System.Data.DataColumn("strInvCellLogo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellLogo);
                this.columnstrInvCellTotalNet = new global::System.Data.DataColumn("strInvCellTotalNet", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellTotalNet);
                this.columnstrInvCellTotalVAT = new global::System.Data.DataColumn("strInvCellTotalVAT", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellTotalVAT);
                this.columnstrInvCellInvoiceTotal = new global::System.Data.DataColumn("strInvCellInvoiceTotal", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellInvoiceTotal);
                this.columnlngInvoiceDetailStartRow = new global::System.Data.DataColumn("lngInvoiceDetailStartRow", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngInvoiceDetailStartRow);
                this.columnstrInvCellInvoiceHeading = new global::System.Data.DataColumn("strInvCellInvoiceHeading", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellInvoiceHeading);
                this.columnstrInvoiceFolder = new global::System.Data.DataColumn("strInvoiceFolder", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvoiceFolder);
                this.columnstrInvCellCustomerAddress = new global::System.Data.DataColumn("strInvCellCustomerAddress", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvCellCustomerAddress);
                this.columnblnSuppressTreeView = new global::System.Data.DataColumn("blnSuppressTreeView", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSuppressTreeView);
                this.columnstrSubmissionSerialNo = new global::System.Data.DataColumn("strSubmissionSerialNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSubmissionSerialNo);
                this.columnlngCompanyBacsNo = new global::System.Data.DataColumn("lngCompanyBacsNo", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngCompanyBacsNo);
                this.columnblnShowERNI = new global::System.Data.DataColumn("blnShowERNI", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowERNI);
                this.columnblnAllowHolAccRelease = new global::System.Data.DataColumn("blnAllowHolAccRelease", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAllowHolAccRelease);
                this.columnstrTemplateRef = new global::System.Data.DataColumn("strTemplateRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTemplateRef);
                this.columnlngMAMUTCompanyDatabaseID = new global::System.Data.DataColumn("lngMAMUTCompanyDatabaseID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMAMUTCompanyDatabaseID);
                this.columnlngBasicPayAdjustment = new global::System.Data.DataColumn("lngBasicPayAdjustment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngBasicPayAdjustment);
                this.columnblnThreePartP45Stat = new global::System.Data.DataColumn("blnThreePartP45Stat", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnThreePartP45Stat);
                this.columnlngBacsPaymentType = new global::System.Data.DataColumn("lngBacsPaymentType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngBacsPaymentType);
                this.columnblnExcludeOnHold = new global::System.Data.DataColumn("blnExcludeOnHold", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnExcludeOnHold);
                this.columnblnShowErsNIEarnOnCalcAudit = new global::System.Data.DataColumn("blnShowErsNIEarnOnCalcAudit", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowErsNIEarnOnCalcAudit);
                this.columnblnPrintBoxesOnMasterMailer = new global::System.Data.DataColumn("blnPrintBoxesOnMasterMailer", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPrintBoxesOnMasterMailer);
                this.columnblnBankOfAmericaFormat = new global::System.Data.DataColumn("blnBankOfAmericaFormat", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnBankOfAmericaFormat);
                this.columnstrCMECReference = new global::System.Data.DataColumn("strCMECReference", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCMECReference);
                this.columnblnDEOFormat = new global::System.Data.DataColumn("blnDEOFormat", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDEOFormat);
                this.columnblnEncryptemail = new global::System.Data.DataColumn("blnEncryptemail", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEncryptemail);
                this.columnblnSuppressAddressOPHZ = new global::System.Data.DataColumn("blnSuppressAddressOPHZ", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSuppressAddressOPHZ);
                this.columnstrAPACSBACSNumber = new global::System.Data.DataColumn("strAPACSBACSNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAPACSBACSNumber);
                this.columnstrAutoReportsFolder = new global::System.Data.DataColumn("strAutoReportsFolder", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoReportsFolder);
                this.columnblnEmailPayslipToEmp = new global::System.Data.DataColumn("blnEmailPayslipToEmp", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmailPayslipToEmp);
                this.columnstrPayFreqMigrated = new global::System.Data.DataColumn("strPayFreqMigrated", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayFreqMigrated);
                this.columnblnSalaried = new global::System.Data.DataColumn("blnSalaried", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSalaried);
                this.columnlngTargetPK = new global::System.Data.DataColumn("lngTargetPK", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTargetPK);
                this.columnblnRTIEnabled = new global::System.Data.DataColumn("blnRTIEnabled", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnRTIEnabled);
                this.columnblnBACSTELIP = new global::System.Data.DataColumn("blnBACSTELIP", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnBACSTELIP);
                this.columnlngFKRTILog = new global::System.Data.DataColumn("lngFKRTILog", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKRTILog);
                this.columnblnRTIOnboarded = new global::System.Data.DataColumn("blnRTIOnboarded", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnRTIOnboarded);
                this.columnblnFinalSubmissionSubmitted = new global::System.Data.DataColumn("blnFinalSubmissionSubmitted", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnFinalSubmissionSubmitted);
                this.columnblnIrregularPayment = new global::System.Data.DataColumn("blnIrregularPayment", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnIrregularPayment);
                this.columnstrNormalHoursWorked = new global::System.Data.DataColumn("strNormalHoursWorked", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNormalHoursWorked);
                this.columnblnHolidayHours = new global::System.Data.DataColumn("blnHolidayHours", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHolidayHours);
                this.columndblHolsAllowance = new global::System.Data.DataColumn("dblHolsAllowance", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHolsAllowance);
                this.columnlngFKLUPaymentMethod = new global::System.Data.DataColumn("lngFKLUPaymentMethod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPaymentMethod);
                this.columndblPayRate = new global::System.Data.DataColumn("dblPayRate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPayRate);
                this.columndblStdHours = new global::System.Data.DataColumn("dblStdHours", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblStdHours);
                this.columnlngFKLUPensionSchemeType = new global::System.Data.DataColumn("lngFKLUPensionSchemeType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPensionSchemeType);
                this.columnlngFKLUNICode = new global::System.Data.DataColumn("lngFKLUNICode", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUNICode);
                this.columnlngFKPensionFund = new global::System.Data.DataColumn("lngFKPensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPensionFund);
                this.columnstrFaxNumber = new global::System.Data.DataColumn("strFaxNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFaxNumber);
                this.columnstrWebsite = new global::System.Data.DataColumn("strWebsite", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrWebsite);
                this.columnblnHMRCPaymentQuarterly = new global::System.Data.DataColumn("blnHMRCPaymentQuarterly", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHMRCPaymentQuarterly);
                this.columnstrWorkTimes = new global::System.Data.DataColumn("strWorkTimes", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrWorkTimes);
                this.columnstrQuarterlyRptText = new global::System.Data.DataColumn("strQuarterlyRptText", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrQuarterlyRptText);
                this.columnstrQuartRptModified = new global::System.Data.DataColumn("strQuartRptModified", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrQuartRptModified);
                this.columnstrSignature = new global::System.Data.DataColumn("strSignature", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSignature);
                this.columnblnPayDirect = new global::System.Data.DataColumn("blnPayDirect", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPayDirect);
                this.columndblTotalDue = new global::System.Data.DataColumn("dblTotalDue", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTotalDue);
                this.columndblEOYTotalSSPRecovery = new global::System.Data.DataColumn("dblEOYTotalSSPRecovery", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEOYTotalSSPRecovery);
                this.columnstrFooter = new global::System.Data.DataColumn("strFooter", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFooter);
                this.columnlngFKContactBureau = new global::System.Data.DataColumn("lngFKContactBureau", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKContactBureau);
                this.columnblnTotalLinesOnUmbrella = new global::System.Data.DataColumn("blnTotalLinesOnUmbrella", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnTotalLinesOnUmbrella);
                this.columndtmDutyStart = new global::System.Data.DataColumn("dtmDutyStart", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDutyStart);
                this.columndtmDBPasingEnd = new global::System.Data.DataColumn("dtmDBPasingEnd", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDBPasingEnd);
                this.columnlngWeeklyPostponement = new global::System.Data.DataColumn("lngWeeklyPostponement", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWeeklyPostponement);
                this.columnlngTwoWeeklyPostponement = new global::System.Data.DataColumn("lngTwoWeeklyPostponement", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTwoWeeklyPostponement);
                this.columnlngFourWeeklyPostponement = new global::System.Data.DataColumn("lngFourWeeklyPostponement", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFourWeeklyPostponement);
                this.columnlngMonthlyPostponement = new global::System.Data.DataColumn("lngMonthlyPostponement", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMonthlyPostponement);
                this.columnlngEASNumberOfParts = new global::System.Data.DataColumn("lngEASNumberOfParts", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngEASNumberOfParts);
                this.columnstrEASUniquePartID = new global::System.Data.DataColumn("strEASUniquePartID", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEASUniquePartID);
                this.columndtmEPSInactivityDate = new global::System.Data.DataColumn("dtmEPSInactivityDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmEPSInactivityDate);
                this.columnlngAnnualTaxMonth = new global::System.Data.DataColumn("lngAnnualTaxMonth", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAnnualTaxMonth);
                this.columnlngHMRCPayment = new global::System.Data.DataColumn("lngHMRCPayment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngHMRCPayment);
                this.columnblnSplitPAYEScheme = new global::System.Data.DataColumn("blnSplitPAYEScheme", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSplitPAYEScheme);
                this.columnblnOnePageCalcAuditReport = new global::System.Data.DataColumn("blnOnePageCalcAuditReport", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnOnePageCalcAuditReport);
                this.columnblnForiegnTaxDeduction = new global::System.Data.DataColumn("blnForiegnTaxDeduction", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnForiegnTaxDeduction);
                this.columnlngFKAdditionDeductionForiegnTax = new global::System.Data.DataColumn("lngFKAdditionDeductionForiegnTax", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAdditionDeductionForiegnTax);
                this.columnblnAllowTalmevikToAssessWorkers = new global::System.Data.DataColumn("blnAllowTalmevikToAssessWorkers", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAllowTalmevikToAssessWorkers);
                this.columnlngFKAEPensionSchemeType = new global::System.Data.DataColumn("lngFKAEPensionSchemeType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAEPensionSchemeType);
                this.columndtmThreeYearAnniversary = new global::System.Data.DataColumn("dtmThreeYearAnniversary", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmThreeYearAnniversary);
                this.columnblnStagingAssesmentRun = new global::System.Data.DataColumn("blnStagingAssesmentRun", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnStagingAssesmentRun);
                this.columnlngEmploymentAllowance = new global::System.Data.DataColumn("lngEmploymentAllowance", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngEmploymentAllowance);
                this.columnstrCOTAXUTR = new global::System.Data.DataColumn("strCOTAXUTR", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCOTAXUTR);
                this.columnstrSAUTR = new global::System.Data.DataColumn("strSAUTR", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSAUTR);
                this.columnlngFKBankAccountHMRC = new global::System.Data.DataColumn("lngFKBankAccountHMRC", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBankAccountHMRC);
                this.columnblnUseBankForHMRCREpayments = new global::System.Data.DataColumn("blnUseBankForHMRCREpayments", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnUseBankForHMRCREpayments);
                this.columnblnBankAccountDetailsSentToHMRC = new global::System.Data.DataColumn("blnBankAccountDetailsSentToHMRC", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnBankAccountDetailsSentToHMRC);
                this.columndtmEmpAllowSubmissionDate = new global::System.Data.DataColumn("dtmEmpAllowSubmissionDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmEmpAllowSubmissionDate);
                this.columnblnMicroEmployerTempRelaxation = new global::System.Data.DataColumn("blnMicroEmployerTempRelaxation", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnMicroEmployerTempRelaxation);
                this.columnblnPostponeAssessonStaging = new global::System.Data.DataColumn("blnPostponeAssessonStaging", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPostponeAssessonStaging);
                this.columnblnPostponeNewEmployees = new global::System.Data.DataColumn("blnPostponeNewEmployees", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPostponeNewEmployees);
                this.columnblnEnableEJPostponement = new global::System.Data.DataColumn("blnEnableEJPostponement", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEnableEJPostponement);
                this.columnblnPRPalignedToTaxperiod = new global::System.Data.DataColumn("blnPRPalignedToTaxperiod", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPRPalignedToTaxperiod);
                this.columnblnProRataAgreement = new global::System.Data.DataColumn("blnProRataAgreement", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnProRataAgreement);
                this.columndtmDelayAssessmentDate = new global::System.Data.DataColumn("dtmDelayAssessmentDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDelayAssessmentDate);
                this.columnlngWeeklyPostponementNewEmp = new global::System.Data.DataColumn("lngWeeklyPostponementNewEmp", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWeeklyPostponementNewEmp);
                this.columnlngTwoWeeklyPostponementNewEmp = new global::System.Data.DataColumn("lngTwoWeeklyPostponementNewEmp", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTwoWeeklyPostponementNewEmp);
                this.columnlngFourWeeklyPostponementNewEmp = new global::System.Data.DataColumn("lngFourWeeklyPostponementNewEmp", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFourWeeklyPostponementNewEmp);
                this.columnlngMonthlyPostponementNewEmp = new global::System.Data.DataColumn("lngMonthlyPostponementNewEmp", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMonthlyPostponementNewEmp);
                this.columnlngPostponeAllNewEmps = new global::System.Data.DataColumn("lngPostponeAllNewEmps", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPostponeAllNewEmps);
                this.columnlngWeeklyPostponementEJ = new global::System.Data.DataColumn("lngWeeklyPostponementEJ", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWeeklyPostponementEJ);
                this.columnlngTwoWeeklyPostponementEJ = new global::System.Data.DataColumn("lngTwoWeeklyPostponementEJ", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTwoWeeklyPostponementEJ);
                this.columnlngFourWeeklyPostponementEJ = new global::System.Data.DataColumn("lngFourWeeklyPostponementEJ", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFourWeeklyPostponementEJ);
                this.columnlngMonthlyPostponementEJ = new global::System.Data.DataColumn("lngMonthlyPostponementEJ", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMonthlyPostponementEJ);
                this.columnlngPostponeAllEJs = new global::System.Data.DataColumn("lngPostponeAllEJs", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPostponeAllEJs);
                this.columnblnDefineOwnPostponementOnStaging = new global::System.Data.DataColumn("blnDefineOwnPostponementOnStaging", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDefineOwnPostponementOnStaging);
                this.columnblnWholeMonthPostponementOnNewEmp = new global::System.Data.DataColumn("blnWholeMonthPostponementOnNewEmp", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnWholeMonthPostponementOnNewEmp);
                this.columnblnWholeMonthPostponementOnEJ = new global::System.Data.DataColumn("blnWholeMonthPostponementOnEJ", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnWholeMonthPostponementOnEJ);
                this.columnlngEffectiveDateOption = new global::System.Data.DataColumn("lngEffectiveDateOption", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngEffectiveDateOption);
                this.columnlngEmailDeliveryMethodEnum = new global::System.Data.DataColumn("lngEmailDeliveryMethodEnum", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngEmailDeliveryMethodEnum);
                this.columnstrEmailSmtpServer = new global::System.Data.DataColumn("strEmailSmtpServer", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailSmtpServer);
                this.columnlngEmailSmtpPortNo = new global::System.Data.DataColumn("lngEmailSmtpPortNo", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngEmailSmtpPortNo);
                this.columnstrEmailLoginName = new global::System.Data.DataColumn("strEmailLoginName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailLoginName);
                this.columnstrEmailLoginPassword = new global::System.Data.DataColumn("strEmailLoginPassword", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailLoginPassword);
                this.columnstrEmailSenderName = new global::System.Data.DataColumn("strEmailSenderName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailSenderName);
                this.columndblBFEmpAllowance = new global::System.Data.DataColumn("dblBFEmpAllowance", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFEmpAllowance);
                this.columnlngEASetAndEPSSubmittedPeriod = new global::System.Data.DataColumn("lngEASetAndEPSSubmittedPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngEASetAndEPSSubmittedPeriod);
                this.columnblnEmailSmtpSSL = new global::System.Data.DataColumn("blnEmailSmtpSSL", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmailSmtpSSL);
                this.columnstrEmailSenderAddress = new global::System.Data.DataColumn("strEmailSenderAddress", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailSenderAddress);
                this.columndtmLastDateOfReportedInactivity = new global::System.Data.DataColumn("dtmLastDateOfReportedInactivity", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmLastDateOfReportedInactivity);
                this.columnstrEmailSubject = new global::System.Data.DataColumn("strEmailSubject", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailSubject);
                this.columnstrEmailMessage = new global::System.Data.DataColumn("strEmailMessage", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailMessage);
                this.columnlngenmPortalStatus = new global::System.Data.DataColumn("lngenmPortalStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalStatus);
                this.columnlngWPKCompany = new global::System.Data.DataColumn("lngWPKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWPKCompany);
                this.columnlngenmPortalRowStatus = new global::System.Data.DataColumn("lngenmPortalRowStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalRowStatus);
                this.columnlngEABroughtForwardPeriod = new global::System.Data.DataColumn("lngEABroughtForwardPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngEABroughtForwardPeriod);
                this.columnblnAEActionPlanCreated = new global::System.Data.DataColumn("blnAEActionPlanCreated", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAEActionPlanCreated);
                this.columnblnAECostAnalysisProduced = new global::System.Data.DataColumn("blnAECostAnalysisProduced", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAECostAnalysisProduced);
                this.columnblnAEEmployerDataVerified = new global::System.Data.DataColumn("blnAEEmployerDataVerified", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAEEmployerDataVerified);
                this.columnblnAEDeclarationOfComplianceSubmitted = new global::System.Data.DataColumn("blnAEDeclarationOfComplianceSubmitted", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAEDeclarationOfComplianceSubmitted);
                this.columnblnTalmevikToSubmitAEComms = new global::System.Data.DataColumn("blnTalmevikToSubmitAEComms", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnTalmevikToSubmitAEComms);
                this.columnblnTalmevikToProduceAELetters = new global::System.Data.DataColumn("blnTalmevikToProduceAELetters", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnTalmevikToProduceAELetters);
                this.columnstrCompanyEmailSubject = new global::System.Data.DataColumn("strCompanyEmailSubject", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyEmailSubject);
                this.columnstrCompanyEmailMessage = new global::System.Data.DataColumn("strCompanyEmailMessage", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyEmailMessage);
                this.columnlngenmPensionCalculated = new global::System.Data.DataColumn("lngenmPensionCalculated", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPensionCalculated);
                this.columnblnNestRetrieveCurrentSetupDetails = new global::System.Data.DataColumn("blnNestRetrieveCurrentSetupDetails", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnNestRetrieveCurrentSetupDetails);
                this.columnlngenmMonthlyPayslipDateSetting = new global::System.Data.DataColumn("lngenmMonthlyPayslipDateSetting", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmMonthlyPayslipDateSetting);
                this.columnlngDayOfMonth = new global::System.Data.DataColumn("lngDayOfMonth", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngDayOfMonth);
                this.columnlngenmWeekInMonth = new global::System.Data.DataColumn("lngenmWeekInMonth", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmWeekInMonth);
                this.columnlngenmDayOfWeek = new global::System.Data.DataColumn("lngenmDayOfWeek", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmDayOfWeek);
                this.columnstrAutoEnrolmentNotes = new global::System.Data.DataColumn("strAutoEnrolmentNotes", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoEnrolmentNotes);
                this.columnlngenmPayPeriodPRPType = new global::System.Data.DataColumn("lngenmPayPeriodPRPType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPayPeriodPRPType);
                this.columnstrAutoEnrolmentLetter = new global::System.Data.DataColumn("strAutoEnrolmentLetter", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoEnrolmentLetter);
                this.columnstrAutoEnrolmentInsert = new global::System.Data.DataColumn("strAutoEnrolmentInsert", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoEnrolmentInsert);
                this.columnstrNonEnrolmentLetter = new global::System.Data.DataColumn("strNonEnrolmentLetter", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNonEnrolmentLetter);
                this.columnstrPostponementLetter = new global::System.Data.DataColumn("strPostponementLetter", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPostponementLetter);
                this.Constraints.Add(new global::System.Data.UniqueConstraint("Constraint1", new global::System.Data.DataColumn[] {
                        this.columnlngPKCompany}, true));
                this.columnlngPKCompany.AutoIncrement = true;
                this.columnlngPKCompany.AutoIncrementSeed = -1;
                this.columnlngPKCompany.AutoIncrementStep = -1;
                this.columnlngPKCompany.AllowDBNull = false;
                this.columnlngPKCompany.Unique = true;
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblCompanyRow : global::System.Data.DataRow {
            
            internal tblCompanyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKCompany {
                get {
                    return ((int)(this["lngPKCompany"]));
                }
                set {
                    this["lngPKCompany"] = value;
                }
            }
            
            public int lngFKBankAccount {
                get {
                    try {
                        return ((int)(this["lngFKBankAccount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBankAccount\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBankAccount"] = value;
                }
            }
            
            public int lngFKLUPayFrequency {
                get {
                    try {
                        return ((int)(this["lngFKLUPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPayFrequency\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPayFrequency"] = value;
                }
            }
            
            public int lngFKLUBACSFileFormat {
                get {
                    try {
                        return ((int)(this["lngFKLUBACSFileFormat"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUBACSFileFormat\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUBACSFileFormat"] = value;
                }
            }
            
            public int lngFKContact {
                get {
                    try {
                        return ((int)(this["lngFKContact"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKContact\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKContact"] = value;
                }
            }
            
            public int lngFKPayslipReport {
                get {
                    try {
                        return ((int)(this["lngFKPayslipReport"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPayslipReport\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPayslipReport"] = value;
                }
            }
            
            public string strGLCode {
                get {
                    try {
                        return ((string)(this["strGLCode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strGLCode\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strGLCode"] = value;
                }
            }
            
            public int lngGLCodeCompanyLength {
                get {
                    try {
                        return ((int)(this["lngGLCodeCompanyLength"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngGLCodeCompanyLength\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngGLCodeCompanyLength"] = value;
                }
            }
            
            public int lngGLCodeDivisionLength {
                get {
                    try {
                        return ((int)(this["lngGLCodeDivisionLength"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngGLCodeDivisionLength\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngGLCodeDivisionLength"] = value;
                }
            }
            
            public int lngGLCodeDepartmentLength {
                get {
                    try {
                        return ((int)(this["lngGLCodeDepartmentLength"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngGLCodeDepartmentLength\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngGLCodeDepartmentLength"] = value;
                }
            }
            
            public int lngGLCodeLocationLength {
                get {
                    try {
                        return ((int)(this["lngGLCodeLocationLength"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngGLCodeLocationLength\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngGLCodeLocationLength"] = value;
                }
            }
            
            public int lngGLCodeEventLength {
                get {
                    try {
                        return ((int)(this["lngGLCodeEventLength"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngGLCodeEventLength\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngGLCodeEventLength"] = value;
                }
            }
            
            public int lngGLCodeCompanyPosition {
                get {
                    try {
                        return ((int)(this["lngGLCodeCompanyPosition"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngGLCodeCompanyPosition\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngGLCodeCompanyPosition"] = value;
                }
            }
            
            public int lngGLCodeDivisionPosition {
                get {
                    try {
                        return ((int)(this["lngGLCodeDivisionPosition"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngGLCodeDivisionPosition\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngGLCodeDivisionPosition"] = value;
                }
            }
            
            public int lngGLCodeDepartmentPosition {
                get {
                    try {
                        return ((int)(this["lngGLCodeDepartmentPosition"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngGLCodeDepartmentPosition\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngGLCodeDepartmentPosition"] = value;
                }
            }
            
            public int lngGLCodeLocationPosition {
                get {
                    try {
                        return ((int)(this["lngGLCodeLocationPosition"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngGLCodeLocationPosition\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngGLCodeLocationPosition"] = value;
                }
            }
            
            public int lngGLCodeEventPosition {
                get {
                    try {
                        return ((int)(this["lngGLCodeEventPosition"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngGLCodeEventPosition\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngGLCodeEventPosition"] = value;
                }
            }
            
            public string strVPCompanyRef {
                get {
                    try {
                        return ((string)(this["strVPCompanyRef"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strVPCompanyRef\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strVPCompanyRef"] = value;
                }
            }
            
            public string strCompanyName {
                get {
                    try {
                        return ((string)(this["strCompanyName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCompanyName\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strCompanyName"] = value;
                }
            }
            
            public string strAddress1 {
                get {
                    try {
                        return ((string)(this["strAddress1"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress1\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress1"] = value;
                }
            }
            
            public string strAddress2 {
                get {
                    try {
                        return ((string)(this["strAddress2"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress2\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress2"] = value;
                }
            }
            
            public string strAddress3 {
                get {
                    try {
                        return ((string)(this["strAddress3"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress3\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress3"] = value;
                }
            }
            
            public string strAddress4 {
                get {
                    try {
                        return ((string)(this["strAddress4"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress4\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress4"] = value;
                }
            }
            
            public string strPostcode {
                get {
                    try {
                        return ((string)(this["strPostcode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPostcode\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strPostcode"] = value;
                }
            }
            
            public string strCountry {
                get {
                    try {
                        return ((string)(this["strCountry"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCountry\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strCountry"] = value;
                }
            }
            
            public string strPhoneNumber {
                get {
                    try {
                        return ((string)(this["strPhoneNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPhoneNumber\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strPhoneNumber"] = value;
                }
            }
            
            public string strTaxRef {
                get {
                    try {
                        return ((string)(this["strTaxRef"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strTaxRef\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strTaxRef"] = value;
                }
            }
            
            public string strAutoPayRef {
                get {
                    try {
                        return ((string)(this["strAutoPayRef"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAutoPayRef\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAutoPayRef"] = value;
                }
            }
            
            public string strAutoPayAcNo {
                get {
                    try {
                        return ((string)(this["strAutoPayAcNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAutoPayAcNo\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAutoPayAcNo"] = value;
                }
            }
            
            public string strAutoPayCustomerNumber {
                get {
                    try {
                        return ((string)(this["strAutoPayCustomerNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAutoPayCustomerNumber\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAutoPayCustomerNumber"] = value;
                }
            }
            
            public bool blnDepartment {
                get {
                    try {
                        return ((bool)(this["blnDepartment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnDepartment\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnDepartment"] = value;
                }
            }
            
            public bool blnDivision {
                get {
                    try {
                        return ((bool)(this["blnDivision"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnDivision\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnDivision"] = value;
                }
            }
            
            public bool blnLocation {
                get {
                    try {
                        return ((bool)(this["blnLocation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnLocation\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnLocation"] = value;
                }
            }
            
            public int lngViewByDepartment {
                get {
                    try {
                        return ((int)(this["lngViewByDepartment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngViewByDepartment\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngViewByDepartment"] = value;
                }
            }
            
            public int lngViewByDivision {
                get {
                    try {
                        return ((int)(this["lngViewByDivision"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngViewByDivision\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngViewByDivision"] = value;
                }
            }
            
            public int lngViewByLocation {
                get {
                    try {
                        return ((int)(this["lngViewByLocation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngViewByLocation\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngViewByLocation"] = value;
                }
            }
            
            public int lngNICMethod {
                get {
                    try {
                        return ((int)(this["lngNICMethod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngNICMethod\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngNICMethod"] = value;
                }
            }
            
            public int lngCalculationType {
                get {
                    try {
                        return ((int)(this["lngCalculationType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngCalculationType\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngCalculationType"] = value;
                }
            }
            
            public bool blnSERelief {
                get {
                    try {
                        return ((bool)(this["blnSERelief"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSERelief\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSERelief"] = value;
                }
            }
            
            public bool blnForenamesOnPayslip {
                get {
                    try {
                        return ((bool)(this["blnForenamesOnPayslip"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnForenamesOnPayslip\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnForenamesOnPayslip"] = value;
                }
            }
            
            public bool blnDisplayForenames {
                get {
                    try {
                        return ((bool)(this["blnDisplayForenames"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnDisplayForenames\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnDisplayForenames"] = value;
                }
            }
            
            public bool blnShowPayMethod {
                get {
                    try {
                        return ((bool)(this["blnShowPayMethod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnShowPayMethod\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnShowPayMethod"] = value;
                }
            }
            
            public bool blnPrintZeroNetPay {
                get {
                    try {
                        return ((bool)(this["blnPrintZeroNetPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPrintZeroNetPay\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPrintZeroNetPay"] = value;
                }
            }
            
            public string strEOYPermit {
                get {
                    try {
                        return ((string)(this["strEOYPermit"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEOYPermit\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEOYPermit"] = value;
                }
            }
            
            public double dblRounding {
                get {
                    try {
                        return ((double)(this["dblRounding"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblRounding\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dblRounding"] = value;
                }
            }
            
            public int lngStaffNoLength {
                get {
                    try {
                        return ((int)(this["lngStaffNoLength"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngStaffNoLength\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngStaffNoLength"] = value;
                }
            }
            
            public bool blnPayPeriodsAccepted {
                get {
                    try {
                        return ((bool)(this["blnPayPeriodsAccepted"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPayPeriodsAccepted\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPayPeriodsAccepted"] = value;
                }
            }
            
            public bool blnClosed {
                get {
                    try {
                        return ((bool)(this["blnClosed"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnClosed\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnClosed"] = value;
                }
            }
            
            public bool blnLocked {
                get {
                    try {
                        return ((bool)(this["blnLocked"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnLocked\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnLocked"] = value;
                }
            }
            
            public bool blnTaxCodesUplifted {
                get {
                    try {
                        return ((bool)(this["blnTaxCodesUplifted"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnTaxCodesUplifted\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnTaxCodesUplifted"] = value;
                }
            }
            
            public bool blnPrintSecurityPayslipBoxes {
                get {
                    try {
                        return ((bool)(this["blnPrintSecurityPayslipBoxes"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPrintSecurityPayslipBoxes\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPrintSecurityPayslipBoxes"] = value;
                }
            }
            
            public bool blnSortByStaffNumber {
                get {
                    try {
                        return ((bool)(this["blnSortByStaffNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSortByStaffNumber\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSortByStaffNumber"] = value;
                }
            }
            
            public bool blnSortByStaffName {
                get {
                    try {
                        return ((bool)(this["blnSortByStaffName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSortByStaffName\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSortByStaffName"] = value;
                }
            }
            
            public bool blnSortByCurrentTaxPeriod {
                get {
                    try {
                        return ((bool)(this["blnSortByCurrentTaxPeriod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSortByCurrentTaxPeriod\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSortByCurrentTaxPeriod"] = value;
                }
            }
            
            public bool blnIncludeLeavers {
                get {
                    try {
                        return ((bool)(this["blnIncludeLeavers"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnIncludeLeavers\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnIncludeLeavers"] = value;
                }
            }
            
            public bool blnAlwaysExpandDisplayTree {
                get {
                    try {
                        return ((bool)(this["blnAlwaysExpandDisplayTree"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnAlwaysExpandDisplayTree\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnAlwaysExpandDisplayTree"] = value;
                }
            }
            
            public int lngMigrationToNextTaxYear {
                get {
                    try {
                        return ((int)(this["lngMigrationToNextTaxYear"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngMigrationToNextTaxYear\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngMigrationToNextTaxYear"] = value;
                }
            }
            
            public bool blnSinglePayslipPerPage {
                get {
                    try {
                        return ((bool)(this["blnSinglePayslipPerPage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSinglePayslipPerPage\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSinglePayslipPerPage"] = value;
                }
            }
            
            public bool blnShowBACSHeader {
                get {
                    try {
                        return ((bool)(this["blnShowBACSHeader"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnShowBACSHeader\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnShowBACSHeader"] = value;
                }
            }
            
            public int lngSchemeType {
                get {
                    try {
                        return ((int)(this["lngSchemeType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngSchemeType\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngSchemeType"] = value;
                }
            }
            
            public string strECON {
                get {
                    try {
                        return ((string)(this["strECON"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strECON\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strECON"] = value;
                }
            }
            
            public string strECONSuffix {
                get {
                    try {
                        return ((string)(this["strECONSuffix"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strECONSuffix\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strECONSuffix"] = value;
                }
            }
            
            public int lngECONSchemeType {
                get {
                    try {
                        return ((int)(this["lngECONSchemeType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngECONSchemeType\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngECONSchemeType"] = value;
                }
            }
            
            public global::System.DateTime dtmLockedDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmLockedDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmLockedDate\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmLockedDate"] = value;
                }
            }
            
            public string strLockedBy {
                get {
                    try {
                        return ((string)(this["strLockedBy"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strLockedBy\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strLockedBy"] = value;
                }
            }
            
            public global::System.DateTime dtmCreationDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmCreationDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmCreationDate\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmCreationDate"] = value;
                }
            }
            
            public global::System.DateTime dtmModificationDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmModificationDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmModificationDate\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmModificationDate"] = value;
                }
            }
            
            public string strBACSDefaultPath {
                get {
                    try {
                        return ((string)(this["strBACSDefaultPath"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strBACSDefaultPath\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strBACSDefaultPath"] = value;
                }
            }
            
            public bool blnShowHolidayPay {
                get {
                    try {
                        return ((bool)(this["blnShowHolidayPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnShowHolidayPay\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnShowHolidayPay"] = value;
                }
            }
            
            public bool blnShowEmployersPension {
                get {
                    try {
                        return ((bool)(this["blnShowEmployersPension"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnShowEmployersPension\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnShowEmployersPension"] = value;
                }
            }
            
            public bool blnPrintSalutation {
                get {
                    try {
                        return ((bool)(this["blnPrintSalutation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPrintSalutation\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPrintSalutation"] = value;
                }
            }
            
            public bool blnSuppressTitles {
                get {
                    try {
                        return ((bool)(this["blnSuppressTitles"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSuppressTitles\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSuppressTitles"] = value;
                }
            }
            
            public bool blnShowAddressOnPayrollLabels {
                get {
                    try {
                        return ((bool)(this["blnShowAddressOnPayrollLabels"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnShowAddressOnPayrollLabels\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnShowAddressOnPayrollLabels"] = value;
                }
            }
            
            public bool blnPayifNoHours {
                get {
                    try {
                        return ((bool)(this["blnPayifNoHours"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPayifNoHours\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPayifNoHours"] = value;
                }
            }
            
            public double dblHolidayGPPer {
                get {
                    try {
                        return ((double)(this["dblHolidayGPPer"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblHolidayGPPer\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dblHolidayGPPer"] = value;
                }
            }
            
            public double dblGrossPayLimit {
                get {
                    try {
                        return ((double)(this["dblGrossPayLimit"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblGrossPayLimit\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dblGrossPayLimit"] = value;
                }
            }
            
            public int lngTreeViewDisplayOrder {
                get {
                    try {
                        return ((int)(this["lngTreeViewDisplayOrder"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngTreeViewDisplayOrder\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngTreeViewDisplayOrder"] = value;
                }
            }
            
            public bool blnShowHolidayCredits {
                get {
                    try {
                        return ((bool)(this["blnShowHolidayCredits"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnShowHolidayCredits\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnShowHolidayCredits"] = value;
                }
            }
            
            public string strRemittersNarrative {
                get {
                    try {
                        return ((string)(this["strRemittersNarrative"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strRemittersNarrative\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strRemittersNarrative"] = value;
                }
            }
            
            public string strBeneficiaryNarrative {
                get {
                    try {
                        return ((string)(this["strBeneficiaryNarrative"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strBeneficiaryNarrative\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strBeneficiaryNarrative"] = value;
                }
            }
            
            public bool blnPageThrowSections {
                get {
                    try {
                        return ((bool)(this["blnPageThrowSections"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPageThrowSections\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPageThrowSections"] = value;
                }
            }
            
            public bool blnSupressSupercededP11 {
                get {
                    try {
                        return ((bool)(this["blnSupressSupercededP11"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSupressSupercededP11\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSupressSupercededP11"] = value;
                }
            }
            
            public bool blnParallelRun {
                get {
                    try {
                        return ((bool)(this["blnParallelRun"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnParallelRun\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnParallelRun"] = value;
                }
            }
            
            public bool blnBacsReportIncOpenedEmp {
                get {
                    try {
                        return ((bool)(this["blnBacsReportIncOpenedEmp"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnBacsReportIncOpenedEmp\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnBacsReportIncOpenedEmp"] = value;
                }
            }
            
            public global::System.DateTime dtmGoLiveDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmGoLiveDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmGoLiveDate\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmGoLiveDate"] = value;
                }
            }
            
            public int lngFKTaxDistrict {
                get {
                    try {
                        return ((int)(this["lngFKTaxDistrict"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKTaxDistrict\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKTaxDistrict"] = value;
                }
            }
            
            public string strCompanyGLCode {
                get {
                    try {
                        return ((string)(this["strCompanyGLCode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCompanyGLCode\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strCompanyGLCode"] = value;
                }
            }
            
            public bool blnDisableHolCreditWarning {
                get {
                    try {
                        return ((bool)(this["blnDisableHolCreditWarning"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnDisableHolCreditWarning\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnDisableHolCreditWarning"] = value;
                }
            }
            
            public bool blnCalcAuditNINetRebate {
                get {
                    try {
                        return ((bool)(this["blnCalcAuditNINetRebate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnCalcAuditNINetRebate\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnCalcAuditNINetRebate"] = value;
                }
            }
            
            public bool blnSuppressTitleShading {
                get {
                    try {
                        return ((bool)(this["blnSuppressTitleShading"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSuppressTitleShading\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSuppressTitleShading"] = value;
                }
            }
            
            public bool blnHolCreditsIncStatPayments {
                get {
                    try {
                        return ((bool)(this["blnHolCreditsIncStatPayments"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnHolCreditsIncStatPayments\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnHolCreditsIncStatPayments"] = value;
                }
            }
            
            public string strSenderId {
                get {
                    try {
                        return ((string)(this["strSenderId"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSenderId\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strSenderId"] = value;
                }
            }
            
            public string strAuthenicationValue {
                get {
                    try {
                        return ((string)(this["strAuthenicationValue"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAuthenicationValue\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAuthenicationValue"] = value;
                }
            }
            
            public string strP14UniqueID {
                get {
                    try {
                        return ((string)(this["strP14UniqueID"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strP14UniqueID\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strP14UniqueID"] = value;
                }
            }
            
            public int lngDefaultPayslipType {
                get {
                    try {
                        return ((int)(this["lngDefaultPayslipType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngDefaultPayslipType\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngDefaultPayslipType"] = value;
                }
            }
            
            public bool blnEOYAccepted {
                get {
                    try {
                        return ((bool)(this["blnEOYAccepted"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEOYAccepted\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEOYAccepted"] = value;
                }
            }
            
            public string strClientNumber {
                get {
                    try {
                        return ((string)(this["strClientNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strClientNumber\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strClientNumber"] = value;
                }
            }
            
            public int lngCompanyIndex {
                get {
                    try {
                        return ((int)(this["lngCompanyIndex"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngCompanyIndex\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngCompanyIndex"] = value;
                }
            }
            
            public int lngAverageHoursPeriod {
                get {
                    try {
                        return ((int)(this["lngAverageHoursPeriod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngAverageHoursPeriod\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngAverageHoursPeriod"] = value;
                }
            }
            
            public int lngFontSize {
                get {
                    try {
                        return ((int)(this["lngFontSize"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFontSize\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFontSize"] = value;
                }
            }
            
            public bool blnShowEeCostIRRem {
                get {
                    try {
                        return ((bool)(this["blnShowEeCostIRRem"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnShowEeCostIRRem\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnShowEeCostIRRem"] = value;
                }
            }
            
            public bool blnEmployeePayAdvice {
                get {
                    try {
                        return ((bool)(this["blnEmployeePayAdvice"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmployeePayAdvice\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmployeePayAdvice"] = value;
                }
            }
            
            public int lngFKSection {
                get {
                    try {
                        return ((int)(this["lngFKSection"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKSection\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKSection"] = value;
                }
            }
            
            public string strEmailAddress {
                get {
                    try {
                        return ((string)(this["strEmailAddress"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEmailAddress\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEmailAddress"] = value;
                }
            }
            
            public string strAccountOfficeRef {
                get {
                    try {
                        return ((string)(this["strAccountOfficeRef"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAccountOfficeRef\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAccountOfficeRef"] = value;
                }
            }
            
            public string strAccountOffice {
                get {
                    try {
                        return ((string)(this["strAccountOffice"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAccountOffice\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAccountOffice"] = value;
                }
            }
            
            public string strEmailPassword {
                get {
                    try {
                        return ((string)(this["strEmailPassword"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEmailPassword\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEmailPassword"] = value;
                }
            }
            
            public global::System.DateTime dtmCessationDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmCessationDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmCessationDate\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmCessationDate"] = value;
                }
            }
            
            public bool blnFBI2Registered {
                get {
                    try {
                        return ((bool)(this["blnFBI2Registered"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnFBI2Registered\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnFBI2Registered"] = value;
                }
            }
            
            public bool blnCHAPSAdviceIndicator {
                get {
                    try {
                        return ((bool)(this["blnCHAPSAdviceIndicator"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnCHAPSAdviceIndicator\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnCHAPSAdviceIndicator"] = value;
                }
            }
            
            public string strCHAPSPaymentNarrative {
                get {
                    try {
                        return ((string)(this["strCHAPSPaymentNarrative"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCHAPSPaymentNarrative\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strCHAPSPaymentNarrative"] = value;
                }
            }
            
            public string strEOYCorreleationID {
                get {
                    try {
                        return ((string)(this["strEOYCorreleationID"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEOYCorreleationID\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEOYCorreleationID"] = value;
                }
            }
            
            public string strEOYStatus {
                get {
                    try {
                        return ((string)(this["strEOYStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEOYStatus\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEOYStatus"] = value;
                }
            }
            
            public string strEOYP35PartCorreleationID {
                get {
                    try {
                        return ((string)(this["strEOYP35PartCorreleationID"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEOYP35PartCorreleationID\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEOYP35PartCorreleationID"] = value;
                }
            }
            
            public string strEOYP35PartStatus {
                get {
                    try {
                        return ((string)(this["strEOYP35PartStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEOYP35PartStatus\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEOYP35PartStatus"] = value;
                }
            }
            
            public string strEOYP14PartCorreleationID {
                get {
                    try {
                        return ((string)(this["strEOYP14PartCorreleationID"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEOYP14PartCorreleationID\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEOYP14PartCorreleationID"] = value;
                }
            }
            
            public string strEOYP14PartStatus {
                get {
                    try {
                        return ((string)(this["strEOYP14PartStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEOYP14PartStatus\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEOYP14PartStatus"] = value;
                }
            }
            
            public string strEOYError {
                get {
                    try {
                        return ((string)(this["strEOYError"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEOYError\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEOYError"] = value;
                }
            }
            
            public string strEOYP35PartError {
                get {
                    try {
                        return ((string)(this["strEOYP35PartError"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEOYP35PartError\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEOYP35PartError"] = value;
                }
            }
            
            public string strEOYP14PartError {
                get {
                    try {
                        return ((string)(this["strEOYP14PartError"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEOYP14PartError\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEOYP14PartError"] = value;
                }
            }
            
            public bool blnYTDIRRem {
                get {
                    try {
                        return ((bool)(this["blnYTDIRRem"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnYTDIRRem\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnYTDIRRem"] = value;
                }
            }
            
            public string strUserDefinedLabel1 {
                get {
                    try {
                        return ((string)(this["strUserDefinedLabel1"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strUserDefinedLabel1\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strUserDefinedLabel1"] = value;
                }
            }
            
            public string strUserDefinedLabel2 {
                get {
                    try {
                        return ((string)(this["strUserDefinedLabel2"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strUserDefinedLabel2\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strUserDefinedLabel2"] = value;
                }
            }
            
            public string strUserDefinedLabel3 {
                get {
                    try {
                        return ((string)(this["strUserDefinedLabel3"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strUserDefinedLabel3\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strUserDefinedLabel3"] = value;
                }
            }
            
            public string strUserDefinedLabel4 {
                get {
                    try {
                        return ((string)(this["strUserDefinedLabel4"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strUserDefinedLabel4\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strUserDefinedLabel4"] = value;
                }
            }
            
            public string strUserDefinedLabel5 {
                get {
                    try {
                        return ((string)(this["strUserDefinedLabel5"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strUserDefinedLabel5\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strUserDefinedLabel5"] = value;
                }
            }
            
            public int lngFKCompanyExtension {
                get {
                    try {
                        return ((int)(this["lngFKCompanyExtension"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompanyExtension\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompanyExtension"] = value;
                }
            }
            
            public bool blnWindowedOHPZ1 {
                get {
                    try {
                        return ((bool)(this["blnWindowedOHPZ1"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnWindowedOHPZ1\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnWindowedOHPZ1"] = value;
                }
            }
            
            public string strLogoLocation {
                get {
                    try {
                        return ((string)(this["strLogoLocation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strLogoLocation\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strLogoLocation"] = value;
                }
            }
            
            public byte[] imgLogo {
                get {
                    try {
                        return ((byte[])(this["imgLogo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'imgLogo\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["imgLogo"] = value;
                }
            }
            
            public string strCoRegNo {
                get {
                    try {
                        return ((string)(this["strCoRegNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCoRegNo\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strCoRegNo"] = value;
                }
            }
            
            public string strVATNo {
                get {
                    try {
                        return ((string)(this["strVATNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strVATNo\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strVATNo"] = value;
                }
            }
            
            public string strAccountNo {
                get {
                    try {
                        return ((string)(this["strAccountNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAccountNo\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAccountNo"] = value;
                }
            }
            
            public bool blnPrePrintedStationary {
                get {
                    try {
                        return ((bool)(this["blnPrePrintedStationary"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPrePrintedStationary\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPrePrintedStationary"] = value;
                }
            }
            
            public bool blnNonDisclosure {
                get {
                    try {
                        return ((bool)(this["blnNonDisclosure"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnNonDisclosure\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnNonDisclosure"] = value;
                }
            }
            
            public int lngNextInvoiceNo {
                get {
                    try {
                        return ((int)(this["lngNextInvoiceNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngNextInvoiceNo\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngNextInvoiceNo"] = value;
                }
            }
            
            public string strPaymentTerms {
                get {
                    try {
                        return ((string)(this["strPaymentTerms"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPaymentTerms\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strPaymentTerms"] = value;
                }
            }
            
            public string strInvoiceSchedule {
                get {
                    try {
                        return ((string)(this["strInvoiceSchedule"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvoiceSchedule\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvoiceSchedule"] = value;
                }
            }
            
            public string strInvoiceTemplate {
                get {
                    try {
                        return ((string)(this["strInvoiceTemplate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvoiceTemplate\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvoiceTemplate"] = value;
                }
            }
            
            public int lngInvoiceLines {
                get {
                    try {
                        return ((int)(this["lngInvoiceLines"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngInvoiceLines\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngInvoiceLines"] = value;
                }
            }
            
            public string strInvCellEmployeeNo {
                get {
                    try {
                        return ((string)(this["strInvCellEmployeeNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellEmployeeNo\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellEmployeeNo"] = value;
                }
            }
            
            public string strInvCellEmployeeName {
                get {
                    try {
                        return ((string)(this["strInvCellEmployeeName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellEmployeeName\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellEmployeeName"] = value;
                }
            }
            
            public string strInvCellPosition {
                get {
                    try {
                        return ((string)(this["strInvCellPosition"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellPosition\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellPosition"] = value;
                }
            }
            
            public string strInvCellDescription {
                get {
                    try {
                        return ((string)(this["strInvCellDescription"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellDescription\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellDescription"] = value;
                }
            }
            
            public string strInvCellRate {
                get {
                    try {
                        return ((string)(this["strInvCellRate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellRate\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellRate"] = value;
                }
            }
            
            public string strInvCellHours {
                get {
                    try {
                        return ((string)(this["strInvCellHours"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellHours\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellHours"] = value;
                }
            }
            
            public string strInvCellValue {
                get {
                    try {
                        return ((string)(this["strInvCellValue"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellValue\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellValue"] = value;
                }
            }
            
            public string strInvCellReference {
                get {
                    try {
                        return ((string)(this["strInvCellReference"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellReference\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellReference"] = value;
                }
            }
            
            public string strInvCellCoRegNo {
                get {
                    try {
                        return ((string)(this["strInvCellCoRegNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellCoRegNo\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellCoRegNo"] = value;
                }
            }
            
            public string strInvCellVATNo {
                get {
                    try {
                        return ((string)(this["strInvCellVATNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellVATNo\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellVATNo"] = value;
                }
            }
            
            public string strInvCellInvoiceNo {
                get {
                    try {
                        return ((string)(this["strInvCellInvoiceNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellInvoiceNo\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellInvoiceNo"] = value;
                }
            }
            
            public string strInvCellInvoiceDate {
                get {
                    try {
                        return ((string)(this["strInvCellInvoiceDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellInvoiceDate\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellInvoiceDate"] = value;
                }
            }
            
            public string strInvCellPONumber {
                get {
                    try {
                        return ((string)(this["strInvCellPONumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellPONumber\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellPONumber"] = value;
                }
            }
            
            public string strInvCellAccountNo {
                get {
                    try {
                        return ((string)(this["strInvCellAccountNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellAccountNo\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellAccountNo"] = value;
                }
            }
            
            public string strInvCellPaymentTerms {
                get {
                    try {
                        return ((string)(this["strInvCellPaymentTerms"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellPaymentTerms\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellPaymentTerms"] = value;
                }
            }
            
            public string strInvCellLogo {
                get {
                    try {
                        return ((string)(this["strInvCellLogo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellLogo\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellLogo"] = value;
                }
            }
            
            public string strInvCellTotalNet {
                get {
                    try {
                        return ((string)(this["strInvCellTotalNet"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellTotalNet\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellTotalNet"] = value;
                }
            }
            
            public string strInvCellTotalVAT {
                get {
                    try {
                        return ((string)(this["strInvCellTotalVAT"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellTotalVAT\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellTotalVAT"] = value;
                }
            }
            
            public string strInvCellInvoiceTotal {
                get {
                    try {
                        return ((string)(this["strInvCellInvoiceTotal"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellInvoiceTotal\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellInvoiceTotal"] = value;
                }
            }
            
            public int lngInvoiceDetailStartRow {
                get {
                    try {
                        return ((int)(this["lngInvoiceDetailStartRow"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngInvoiceDetailStartRow\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngInvoiceDetailStartRow"] = value;
                }
            }
            
            public string strInvCellInvoiceHeading {
                get {
                    try {
                        return ((string)(this["strInvCellInvoiceHeading"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellInvoiceHeading\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellInvoiceHeading"] = value;
                }
            }
            
            public string strInvoiceFolder {
                get {
                    try {
                        return ((string)(this["strInvoiceFolder"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvoiceFolder\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvoiceFolder"] = value;
                }
            }
            
            public string strInvCellCustomerAddress {
                get {
                    try {
                        return ((string)(this["strInvCellCustomerAddress"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvCellCustomerAddress\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvCellCustomerAddress"] = value;
                }
            }
            
            public bool blnSuppressTreeView {
                get {
                    try {
                        return ((bool)(this["blnSuppressTreeView"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSuppressTreeView\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSuppressTreeView"] = value;
                }
            }
            
            public string strSubmissionSerialNo {
                get {
                    try {
                        return ((string)(this["strSubmissionSerialNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSubmissionSerialNo\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strSubmissionSerialNo"] = value;
                }
            }
            
            public int lngCompanyBacsNo {
                get {
                    try {
                        return ((int)(this["lngCompanyBacsNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngCompanyBacsNo\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngCompanyBacsNo"] = value;
                }
            }
            
            public bool blnShowERNI {
                get {
                    try {
                        return ((bool)(this["blnShowERNI"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnShowERNI\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnShowERNI"] = value;
                }
            }
            
            public bool blnAllowHolAccRelease {
                get {
                    try {
                        return ((bool)(this["blnAllowHolAccRelease"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnAllowHolAccRelease\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnAllowHolAccRelease"] = value;
                }
            }
            
            public string strTemplateRef {
                get {
                    try {
                        return ((string)(this["strTemplateRef"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strTemplateRef\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strTemplateRef"] = value;
                }
            }
            
            public int lngMAMUTCompanyDatabaseID {
                get {
                    try {
                        return ((int)(this["lngMAMUTCompanyDatabaseID"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngMAMUTCompanyDatabaseID\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngMAMUTCompanyDatabaseID"] = value;
                }
            }
            
            public int lngBasicPayAdjustment {
                get {
                    try {
                        return ((int)(this["lngBasicPayAdjustment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngBasicPayAdjustment\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngBasicPayAdjustment"] = value;
                }
            }
            
            public bool blnThreePartP45Stat {
                get {
                    try {
                        return ((bool)(this["blnThreePartP45Stat"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnThreePartP45Stat\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnThreePartP45Stat"] = value;
                }
            }
            
            public int lngBacsPaymentType {
                get {
                    try {
                        return ((int)(this["lngBacsPaymentType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngBacsPaymentType\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngBacsPaymentType"] = value;
                }
            }
            
            public bool blnExcludeOnHold {
                get {
                    try {
                        return ((bool)(this["blnExcludeOnHold"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnExcludeOnHold\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnExcludeOnHold"] = value;
                }
            }
            
            public bool blnShowErsNIEarnOnCalcAudit {
                get {
                    try {
                        return ((bool)(this["blnShowErsNIEarnOnCalcAudit"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnShowErsNIEarnOnCalcAudit\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnShowErsNIEarnOnCalcAudit"] = value;
                }
            }
            
            public bool blnPrintBoxesOnMasterMailer {
                get {
                    try {
                        return ((bool)(this["blnPrintBoxesOnMasterMailer"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPrintBoxesOnMasterMailer\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPrintBoxesOnMasterMailer"] = value;
                }
            }
            
            public bool blnBankOfAmericaFormat {
                get {
                    try {
                        return ((bool)(this["blnBankOfAmericaFormat"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnBankOfAmericaFormat\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnBankOfAmericaFormat"] = value;
                }
            }
            
            public string strCMECReference {
                get {
                    try {
                        return ((string)(this["strCMECReference"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCMECReference\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strCMECReference"] = value;
                }
            }
            
            public bool blnDEOFormat {
                get {
                    try {
                        return ((bool)(this["blnDEOFormat"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnDEOFormat\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnDEOFormat"] = value;
                }
            }
            
            public bool blnEncryptemail {
                get {
                    try {
                        return ((bool)(this["blnEncryptemail"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEncryptemail\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEncryptemail"] = value;
                }
            }
            
            public bool blnSuppressAddressOPHZ {
                get {
                    try {
                        return ((bool)(this["blnSuppressAddressOPHZ"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSuppressAddressOPHZ\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSuppressAddressOPHZ"] = value;
                }
            }
            
            public string strAPACSBACSNumber {
                get {
                    try {
                        return ((string)(this["strAPACSBACSNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAPACSBACSNumber\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAPACSBACSNumber"] = value;
                }
            }
            
            public string strAutoReportsFolder {
                get {
                    try {
                        return ((string)(this["strAutoReportsFolder"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAutoReportsFolder\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAutoReportsFolder"] = value;
                }
            }
            
            public bool blnEmailPayslipToEmp {
                get {
                    try {
                        return ((bool)(this["blnEmailPayslipToEmp"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmailPayslipToEmp\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmailPayslipToEmp"] = value;
                }
            }
            
            public string strPayFreqMigrated {
                get {
                    try {
                        return ((string)(this["strPayFreqMigrated"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPayFreqMigrated\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strPayFreqMigrated"] = value;
                }
            }
            
            public bool blnSalaried {
                get {
                    try {
                        return ((bool)(this["blnSalaried"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSalaried\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSalaried"] = value;
                }
            }
            
            public int lngTargetPK {
                get {
                    try {
                        return ((int)(this["lngTargetPK"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngTargetPK\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngTargetPK"] = value;
                }
            }
            
            public bool blnRTIEnabled {
                get {
                    try {
                        return ((bool)(this["blnRTIEnabled"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnRTIEnabled\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnRTIEnabled"] = value;
                }
            }
            
            public bool blnBACSTELIP {
                get {
                    try {
                        return ((bool)(this["blnBACSTELIP"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnBACSTELIP\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnBACSTELIP"] = value;
                }
            }
            
            public int lngFKRTILog {
                get {
                    try {
                        return ((int)(this["lngFKRTILog"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKRTILog\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKRTILog"] = value;
                }
            }
            
            public bool blnRTIOnboarded {
                get {
                    try {
                        return ((bool)(this["blnRTIOnboarded"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnRTIOnboarded\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnRTIOnboarded"] = value;
                }
            }
            
            public bool blnFinalSubmissionSubmitted {
                get {
                    try {
                        return ((bool)(this["blnFinalSubmissionSubmitted"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnFinalSubmissionSubmitted\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnFinalSubmissionSubmitted"] = value;
                }
            }
            
            public bool blnIrregularPayment {
                get {
                    try {
                        return ((bool)(this["blnIrregularPayment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnIrregularPayment\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnIrregularPayment"] = value;
                }
            }
            
            public string strNormalHoursWorked {
                get {
                    try {
                        return ((string)(this["strNormalHoursWorked"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNormalHoursWorked\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strNormalHoursWorked"] = value;
                }
            }
            
            public bool blnHolidayHours {
                get {
                    try {
                        return ((bool)(this["blnHolidayHours"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnHolidayHours\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnHolidayHours"] = value;
                }
            }
            
            public double dblHolsAllowance {
                get {
                    try {
                        return ((double)(this["dblHolsAllowance"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblHolsAllowance\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dblHolsAllowance"] = value;
                }
            }
            
            public int lngFKLUPaymentMethod {
                get {
                    try {
                        return ((int)(this["lngFKLUPaymentMethod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPaymentMethod\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPaymentMethod"] = value;
                }
            }
            
            public double dblPayRate {
                get {
                    try {
                        return ((double)(this["dblPayRate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblPayRate\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dblPayRate"] = value;
                }
            }
            
            public double dblStdHours {
                get {
                    try {
                        return ((double)(this["dblStdHours"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblStdHours\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dblStdHours"] = value;
                }
            }
            
            public int lngFKLUPensionSchemeType {
                get {
                    try {
                        return ((int)(this["lngFKLUPensionSchemeType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPensionSchemeType\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPensionSchemeType"] = value;
                }
            }
            
            public int lngFKLUNICode {
                get {
                    try {
                        return ((int)(this["lngFKLUNICode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUNICode\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUNICode"] = value;
                }
            }
            
            public int lngFKPensionFund {
                get {
                    try {
                        return ((int)(this["lngFKPensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPensionFund\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPensionFund"] = value;
                }
            }
            
            public string strFaxNumber {
                get {
                    try {
                        return ((string)(this["strFaxNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strFaxNumber\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strFaxNumber"] = value;
                }
            }
            
            public string strWebsite {
                get {
                    try {
                        return ((string)(this["strWebsite"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strWebsite\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strWebsite"] = value;
                }
            }
            
            public bool blnHMRCPaymentQuarterly {
                get {
                    try {
                        return ((bool)(this["blnHMRCPaymentQuarterly"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnHMRCPaymentQuarterly\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnHMRCPaymentQuarterly"] = value;
                }
            }
            
            public string strWorkTimes {
                get {
                    try {
                        return ((string)(this["strWorkTimes"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strWorkTimes\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strWorkTimes"] = value;
                }
            }
            
            public string strQuarterlyRptText {
                get {
                    try {
                        return ((string)(this["strQuarterlyRptText"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strQuarterlyRptText\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strQuarterlyRptText"] = value;
                }
            }
            
            public string strQuartRptModified {
                get {
                    try {
                        return ((string)(this["strQuartRptModified"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strQuartRptModified\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strQuartRptModified"] = value;
                }
            }
            
            public string strSignature {
                get {
                    try {
                        return ((string)(this["strSignature"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSignature\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strSignature"] = value;
                }
            }
            
            public bool blnPayDirect {
                get {
                    try {
                        return ((bool)(this["blnPayDirect"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPayDirect\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPayDirect"] = value;
                }
            }
            
            public double dblTotalDue {
                get {
                    try {
                        return ((double)(this["dblTotalDue"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblTotalDue\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dblTotalDue"] = value;
                }
            }
            
            public double dblEOYTotalSSPRecovery {
                get {
                    try {
                        return ((double)(this["dblEOYTotalSSPRecovery"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEOYTotalSSPRecovery\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dblEOYTotalSSPRecovery"] = value;
                }
            }
            
            public string strFooter {
                get {
                    try {
                        return ((string)(this["strFooter"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strFooter\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strFooter"] = value;
                }
            }
            
            public int lngFKContactBureau {
                get {
                    try {
                        return ((int)(this["lngFKContactBureau"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKContactBureau\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKContactBureau"] = value;
                }
            }
            
            public bool blnTotalLinesOnUmbrella {
                get {
                    try {
                        return ((bool)(this["blnTotalLinesOnUmbrella"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnTotalLinesOnUmbrella\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnTotalLinesOnUmbrella"] = value;
                }
            }
            
            public global::System.DateTime dtmDutyStart {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmDutyStart"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmDutyStart\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmDutyStart"] = value;
                }
            }
            
            public global::System.DateTime dtmDBPasingEnd {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmDBPasingEnd"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmDBPasingEnd\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmDBPasingEnd"] = value;
                }
            }
            
            public int lngWeeklyPostponement {
                get {
                    try {
                        return ((int)(this["lngWeeklyPostponement"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWeeklyPostponement\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWeeklyPostponement"] = value;
                }
            }
            
            public int lngTwoWeeklyPostponement {
                get {
                    try {
                        return ((int)(this["lngTwoWeeklyPostponement"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngTwoWeeklyPostponement\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngTwoWeeklyPostponement"] = value;
                }
            }
            
            public int lngFourWeeklyPostponement {
                get {
                    try {
                        return ((int)(this["lngFourWeeklyPostponement"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFourWeeklyPostponement\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFourWeeklyPostponement"] = value;
                }
            }
            
            public int lngMonthlyPostponement {
                get {
                    try {
                        return ((int)(this["lngMonthlyPostponement"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngMonthlyPostponement\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngMonthlyPostponement"] = value;
                }
            }
            
            public int lngEASNumberOfParts {
                get {
                    try {
                        return ((int)(this["lngEASNumberOfParts"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngEASNumberOfParts\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngEASNumberOfParts"] = value;
                }
            }
            
            public string strEASUniquePartID {
                get {
                    try {
                        return ((string)(this["strEASUniquePartID"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEASUniquePartID\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEASUniquePartID"] = value;
                }
            }
            
            public global::System.DateTime dtmEPSInactivityDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmEPSInactivityDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmEPSInactivityDate\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmEPSInactivityDate"] = value;
                }
            }
            
            public int lngAnnualTaxMonth {
                get {
                    try {
                        return ((int)(this["lngAnnualTaxMonth"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngAnnualTaxMonth\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngAnnualTaxMonth"] = value;
                }
            }
            
            public int lngHMRCPayment {
                get {
                    try {
                        return ((int)(this["lngHMRCPayment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngHMRCPayment\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngHMRCPayment"] = value;
                }
            }
            
            public bool blnSplitPAYEScheme {
                get {
                    try {
                        return ((bool)(this["blnSplitPAYEScheme"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSplitPAYEScheme\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSplitPAYEScheme"] = value;
                }
            }
            
            public bool blnOnePageCalcAuditReport {
                get {
                    try {
                        return ((bool)(this["blnOnePageCalcAuditReport"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnOnePageCalcAuditReport\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnOnePageCalcAuditReport"] = value;
                }
            }
            
            public bool blnForiegnTaxDeduction {
                get {
                    try {
                        return ((bool)(this["blnForiegnTaxDeduction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnForiegnTaxDeduction\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnForiegnTaxDeduction"] = value;
                }
            }
            
            public int lngFKAdditionDeductionForiegnTax {
                get {
                    try {
                        return ((int)(this["lngFKAdditionDeductionForiegnTax"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAdditionDeductionForiegnTax\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKAdditionDeductionForiegnTax"] = value;
                }
            }
            
            public bool blnAllowTalmevikToAssessWorkers {
                get {
                    try {
                        return ((bool)(this["blnAllowTalmevikToAssessWorkers"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnAllowTalmevikToAssessWorkers\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnAllowTalmevikToAssessWorkers"] = value;
                }
            }
            
            public int lngFKAEPensionSchemeType {
                get {
                    try {
                        return ((int)(this["lngFKAEPensionSchemeType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAEPensionSchemeType\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKAEPensionSchemeType"] = value;
                }
            }
            
            public global::System.DateTime dtmThreeYearAnniversary {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmThreeYearAnniversary"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmThreeYearAnniversary\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmThreeYearAnniversary"] = value;
                }
            }
            
            public bool blnStagingAssesmentRun {
                get {
                    try {
                        return ((bool)(this["blnStagingAssesmentRun"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnStagingAssesmentRun\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnStagingAssesmentRun"] = value;
                }
            }
            
            public int lngEmploymentAllowance {
                get {
                    try {
                        return ((int)(this["lngEmploymentAllowance"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngEmploymentAllowance\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngEmploymentAllowance"] = value;
                }
            }
            
            public string strCOTAXUTR {
                get {
                    try {
                        return ((string)(this["strCOTAXUTR"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCOTAXUTR\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strCOTAXUTR"] = value;
                }
            }
            
            public string strSAUTR {
                get {
                    try {
                        return ((string)(this["strSAUTR"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSAUTR\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strSAUTR"] = value;
                }
            }
            
            public int lngFKBankAccountHMRC {
                get {
                    try {
                        return ((int)(this["lngFKBankAccountHMRC"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBankAccountHMRC\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBankAccountHMRC"] = value;
                }
            }
            
            public bool blnUseBankForHMRCREpayments {
                get {
                    try {
                        return ((bool)(this["blnUseBankForHMRCREpayments"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnUseBankForHMRCREpayments\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnUseBankForHMRCREpayments"] = value;
                }
            }
            
            public bool blnBankAccountDetailsSentToHMRC {
                get {
                    try {
                        return ((bool)(this["blnBankAccountDetailsSentToHMRC"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnBankAccountDetailsSentToHMRC\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnBankAccountDetailsSentToHMRC"] = value;
                }
            }
            
            public global::System.DateTime dtmEmpAllowSubmissionDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmEmpAllowSubmissionDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmEmpAllowSubmissionDate\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmEmpAllowSubmissionDate"] = value;
                }
            }
            
            public bool blnMicroEmployerTempRelaxation {
                get {
                    try {
                        return ((bool)(this["blnMicroEmployerTempRelaxation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnMicroEmployerTempRelaxation\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnMicroEmployerTempRelaxation"] = value;
                }
            }
            
            public bool blnPostponeAssessonStaging {
                get {
                    try {
                        return ((bool)(this["blnPostponeAssessonStaging"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPostponeAssessonStaging\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPostponeAssessonStaging"] = value;
                }
            }
            
            public bool blnPostponeNewEmployees {
                get {
                    try {
                        return ((bool)(this["blnPostponeNewEmployees"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPostponeNewEmployees\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPostponeNewEmployees"] = value;
                }
            }
            
            public bool blnEnableEJPostponement {
                get {
                    try {
                        return ((bool)(this["blnEnableEJPostponement"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEnableEJPostponement\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEnableEJPostponement"] = value;
                }
            }
            
            public bool blnPRPalignedToTaxperiod {
                get {
                    try {
                        return ((bool)(this["blnPRPalignedToTaxperiod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPRPalignedToTaxperiod\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPRPalignedToTaxperiod"] = value;
                }
            }
            
            public bool blnProRataAgreement {
                get {
                    try {
                        return ((bool)(this["blnProRataAgreement"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnProRataAgreement\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnProRataAgreement"] = value;
                }
            }
            
            public global::System.DateTime dtmDelayAssessmentDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmDelayAssessmentDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmDelayAssessmentDate\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmDelayAssessmentDate"] = value;
                }
            }
            
            public int lngWeeklyPostponementNewEmp {
                get {
                    try {
                        return ((int)(this["lngWeeklyPostponementNewEmp"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWeeklyPostponementNewEmp\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWeeklyPostponementNewEmp"] = value;
                }
            }
            
            public int lngTwoWeeklyPostponementNewEmp {
                get {
                    try {
                        return ((int)(this["lngTwoWeeklyPostponementNewEmp"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngTwoWeeklyPostponementNewEmp\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngTwoWeeklyPostponementNewEmp"] = value;
                }
            }
            
            public int lngFourWeeklyPostponementNewEmp {
                get {
                    try {
                        return ((int)(this["lngFourWeeklyPostponementNewEmp"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFourWeeklyPostponementNewEmp\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFourWeeklyPostponementNewEmp"] = value;
                }
            }
            
            public int lngMonthlyPostponementNewEmp {
                get {
                    try {
                        return ((int)(this["lngMonthlyPostponementNewEmp"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngMonthlyPostponementNewEmp\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngMonthlyPostponementNewEmp"] = value;
                }
            }
            
            public int lngPostponeAllNewEmps {
                get {
                    try {
                        return ((int)(this["lngPostponeAllNewEmps"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPostponeAllNewEmps\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPostponeAllNewEmps"] = value;
                }
            }
            
            public int lngWeeklyPostponementEJ {
                get {
                    try {
                        return ((int)(this["lngWeeklyPostponementEJ"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWeeklyPostponementEJ\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWeeklyPostponementEJ"] = value;
                }
            }
            
            public int lngTwoWeeklyPostponementEJ {
                get {
                    try {
                        return ((int)(this["lngTwoWeeklyPostponementEJ"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngTwoWeeklyPostponementEJ\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngTwoWeeklyPostponementEJ"] = value;
                }
            }
            
            public int lngFourWeeklyPostponementEJ {
                get {
                    try {
                        return ((int)(this["lngFourWeeklyPostponementEJ"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFourWeeklyPostponementEJ\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFourWeeklyPostponementEJ"] = value;
                }
            }
            
            public int lngMonthlyPostponementEJ {
                get {
                    try {
                        return ((int)(this["lngMonthlyPostponementEJ"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngMonthlyPostponementEJ\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngMonthlyPostponementEJ"] = value;
                }
            }
            
            public int lngPostponeAllEJs {
                get {
                    try {
                        return ((int)(this["lngPostponeAllEJs"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPostponeAllEJs\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPostponeAllEJs"] = value;
                }
            }
            
            public bool blnDefineOwnPostponementOnStaging {
                get {
                    try {
                        return ((bool)(this["blnDefineOwnPostponementOnStaging"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnDefineOwnPostponementOnStaging\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnDefineOwnPostponementOnStaging"] = value;
                }
            }
            
            public bool blnWholeMonthPostponementOnNewEmp {
                get {
                    try {
                        return ((bool)(this["blnWholeMonthPostponementOnNewEmp"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnWholeMonthPostponementOnNewEmp\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnWholeMonthPostponementOnNewEmp"] = value;
                }
            }
            
            public bool blnWholeMonthPostponementOnEJ {
                get {
                    try {
                        return ((bool)(this["blnWholeMonthPostponementOnEJ"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnWholeMonthPostponementOnEJ\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnWholeMonthPostponementOnEJ"] = value;
                }
            }
            
            public int lngEffectiveDateOption {
                get {
                    try {
                        return ((int)(this["lngEffectiveDateOption"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngEffectiveDateOption\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngEffectiveDateOption"] = value;
                }
            }
            
            public int lngEmailDeliveryMethodEnum {
                get {
                    try {
                        return ((int)(this["lngEmailDeliveryMethodEnum"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngEmailDeliveryMethodEnum\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngEmailDeliveryMethodEnum"] = value;
                }
            }
            
            public string strEmailSmtpServer {
                get {
                    try {
                        return ((string)(this["strEmailSmtpServer"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEmailSmtpServer\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEmailSmtpServer"] = value;
                }
            }
            
            public int lngEmailSmtpPortNo {
                get {
                    try {
                        return ((int)(this["lngEmailSmtpPortNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngEmailSmtpPortNo\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngEmailSmtpPortNo"] = value;
                }
            }
            
            public string strEmailLoginName {
                get {
                    try {
                        return ((string)(this["strEmailLoginName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEmailLoginName\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEmailLoginName"] = value;
                }
            }
            
            public string strEmailLoginPassword {
                get {
                    try {
                        return ((string)(this["strEmailLoginPassword"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEmailLoginPassword\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEmailLoginPassword"] = value;
                }
            }
            
            public string strEmailSenderName {
                get {
                    try {
                        return ((string)(this["strEmailSenderName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEmailSenderName\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEmailSenderName"] = value;
                }
            }
            
            public double dblBFEmpAllowance {
                get {
                    try {
                        return ((double)(this["dblBFEmpAllowance"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFEmpAllowance\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFEmpAllowance"] = value;
                }
            }
            
            public int lngEASetAndEPSSubmittedPeriod {
                get {
                    try {
                        return ((int)(this["lngEASetAndEPSSubmittedPeriod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngEASetAndEPSSubmittedPeriod\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngEASetAndEPSSubmittedPeriod"] = value;
                }
            }
            
            public bool blnEmailSmtpSSL {
                get {
                    try {
                        return ((bool)(this["blnEmailSmtpSSL"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmailSmtpSSL\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmailSmtpSSL"] = value;
                }
            }
            
            public string strEmailSenderAddress {
                get {
                    try {
                        return ((string)(this["strEmailSenderAddress"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEmailSenderAddress\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEmailSenderAddress"] = value;
                }
            }
            
            public global::System.DateTime dtmLastDateOfReportedInactivity {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmLastDateOfReportedInactivity"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmLastDateOfReportedInactivity\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmLastDateOfReportedInactivity"] = value;
                }
            }
            
            public string strEmailSubject {
                get {
                    try {
                        return ((string)(this["strEmailSubject"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEmailSubject\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEmailSubject"] = value;
                }
            }
            
            public string strEmailMessage {
                get {
                    try {
                        return ((string)(this["strEmailMessage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEmailMessage\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strEmailMessage"] = value;
                }
            }
            
            public int lngenmPortalStatus {
                get {
                    try {
                        return ((int)(this["lngenmPortalStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmPortalStatus\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmPortalStatus"] = value;
                }
            }
            
            public int lngWPKCompany {
                get {
                    try {
                        return ((int)(this["lngWPKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKCompany\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKCompany"] = value;
                }
            }
            
            public int lngenmPortalRowStatus {
                get {
                    try {
                        return ((int)(this["lngenmPortalRowStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmPortalRowStatus\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmPortalRowStatus"] = value;
                }
            }
            
            public int lngEABroughtForwardPeriod {
                get {
                    try {
                        return ((int)(this["lngEABroughtForwardPeriod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngEABroughtForwardPeriod\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngEABroughtForwardPeriod"] = value;
                }
            }
            
            public bool blnAEActionPlanCreated {
                get {
                    try {
                        return ((bool)(this["blnAEActionPlanCreated"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnAEActionPlanCreated\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnAEActionPlanCreated"] = value;
                }
            }
            
            public bool blnAECostAnalysisProduced {
                get {
                    try {
                        return ((bool)(this["blnAECostAnalysisProduced"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnAECostAnalysisProduced\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnAECostAnalysisProduced"] = value;
                }
            }
            
            public bool blnAEEmployerDataVerified {
                get {
                    try {
                        return ((bool)(this["blnAEEmployerDataVerified"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnAEEmployerDataVerified\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnAEEmployerDataVerified"] = value;
                }
            }
            
            public bool blnAEDeclarationOfComplianceSubmitted {
                get {
                    try {
                        return ((bool)(this["blnAEDeclarationOfComplianceSubmitted"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnAEDeclarationOfComplianceSubmitted\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnAEDeclarationOfComplianceSubmitted"] = value;
                }
            }
            
            public bool blnTalmevikToSubmitAEComms {
                get {
                    try {
                        return ((bool)(this["blnTalmevikToSubmitAEComms"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnTalmevikToSubmitAEComms\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnTalmevikToSubmitAEComms"] = value;
                }
            }
            
            public bool blnTalmevikToProduceAELetters {
                get {
                    try {
                        return ((bool)(this["blnTalmevikToProduceAELetters"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnTalmevikToProduceAELetters\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnTalmevikToProduceAELetters"] = value;
                }
            }
            
            public string strCompanyEmailSubject {
                get {
                    try {
                        return ((string)(this["strCompanyEmailSubject"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCompanyEmailSubject\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strCompanyEmailSubject"] = value;
                }
            }
            
            public string strCompanyEmailMessage {
                get {
                    try {
                        return ((string)(this["strCompanyEmailMessage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCompanyEmailMessage\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strCompanyEmailMessage"] = value;
                }
            }
            
            public int lngenmPensionCalculated {
                get {
                    try {
                        return ((int)(this["lngenmPensionCalculated"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmPensionCalculated\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmPensionCalculated"] = value;
                }
            }
            
            public bool blnNestRetrieveCurrentSetupDetails {
                get {
                    try {
                        return ((bool)(this["blnNestRetrieveCurrentSetupDetails"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnNestRetrieveCurrentSetupDetails\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnNestRetrieveCurrentSetupDetails"] = value;
                }
            }
            
            public int lngenmMonthlyPayslipDateSetting {
                get {
                    try {
                        return ((int)(this["lngenmMonthlyPayslipDateSetting"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmMonthlyPayslipDateSetting\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmMonthlyPayslipDateSetting"] = value;
                }
            }
            
            public int lngDayOfMonth {
                get {
                    try {
                        return ((int)(this["lngDayOfMonth"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngDayOfMonth\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngDayOfMonth"] = value;
                }
            }
            
            public int lngenmWeekInMonth {
                get {
                    try {
                        return ((int)(this["lngenmWeekInMonth"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmWeekInMonth\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmWeekInMonth"] = value;
                }
            }
            
            public int lngenmDayOfWeek {
                get {
                    try {
                        return ((int)(this["lngenmDayOfWeek"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmDayOfWeek\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmDayOfWeek"] = value;
                }
            }
            
            public string strAutoEnrolmentNotes {
                get {
                    try {
                        return ((string)(this["strAutoEnrolmentNotes"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAutoEnrolmentNotes\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAutoEnrolmentNotes"] = value;
                }
            }
            
            public int lngenmPayPeriodPRPType {
                get {
                    try {
                        return ((int)(this["lngenmPayPeriodPRPType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmPayPeriodPRPType\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmPayPeriodPRPType"] = value;
                }
            }
            
            public string strAutoEnrolmentLetter {
                get {
                    try {
                        return ((string)(this["strAutoEnrolmentLetter"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAutoEnrolmentLetter\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAutoEnrolmentLetter"] = value;
                }
            }
            
            public string strAutoEnrolmentInsert {
                get {
                    try {
                        return ((string)(this["strAutoEnrolmentInsert"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAutoEnrolmentInsert\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAutoEnrolmentInsert"] = value;
                }
            }
            
            public string strNonEnrolmentLetter {
                get {
                    try {
                        return ((string)(this["strNonEnrolmentLetter"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNonEnrolmentLetter\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strNonEnrolmentLetter"] = value;
                }
            }
            
            public string strPostponementLetter {
                get {
                    try {
                        return ((string)(this["strPostponementLetter"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPostponementLetter\' in table \'tblCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strPostponementLetter"] = value;
                }
            }
        }
    }
}
