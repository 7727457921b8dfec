''' <summary>
''' The field copies of the migration: each CopySourceToTarget<Entity> copies every field that the
''' source (2015/16) entity and the target (2016/17) entity both hold, keys included, from the
''' source object onto the target object. The callers then set the keys and the fields that the new
''' year changes.
''' </summary>
Module modCopyClass

    ''' <summary>
    ''' Copies an auto-enrolment contact onto the object the caller passes in. The method sets
    ''' properties on robjTarget and never assigns robjTarget itself, so the caller's own object is
    ''' the one that gets filled. Any target property not named below keeps whatever value it had
    ''' before the call. FKCompany and FKLUTitle keep the source key values; nothing here looks up a
    ''' matching target key.
    ''' </summary>
    Public Sub CopySourceToTargetAEContact(ByVal vobjSource As RALNOVEL.clsAEContact, ByRef robjTarget As DRADANIX.clsAEContact)

        With robjTarget
            ' The target row starts with the source key. Nothing below changes it, so a different
            ' target key has to be set after this call returns.
            .PKAEContact = vobjSource.PKAEContact
            .FKCompany = vobjSource.FKCompany
            .FKLUTitle = vobjSource.FKLUTitle
            .ContactType = vobjSource.ContactType
            ' WPKAEContact and enmPortalRowStatus pass over unchanged, so the target row keeps the
            ' source's portal key and row status.
            .WPKAEContact = vobjSource.WPKAEContact
            .enmPortalRowStatus = vobjSource.enmPortalRowStatus
            .Address1 = vobjSource.Address1
            .Address2 = vobjSource.Address2
            .Address3 = vobjSource.Address3
            .Address4 = vobjSource.Address4
            .CompanyName = vobjSource.CompanyName
            .Country = vobjSource.Country
            .Email = vobjSource.Email
            .Forename = vobjSource.Forename
            .Postcode = vobjSource.Postcode
            .Surname = vobjSource.Surname
            .TelephoneNumber = vobjSource.TelephoneNumber
        End With

    End Sub

    ''' <summary>
    ''' Copies an auto-enrolment group. The Employee, EmployeePensionFund and PensionFund copies
    ''' below each hold this key in their own FKAEGroup, and clsCompanyPensionFundDetail keeps one
    ''' too. Those references agree with PKAEGroup only while every one of them still holds the
    ''' source value.
    ''' </summary>
    Public Sub CopySourceToTargetAEGroup(ByVal vobjSource As RALNOVEL.clsAEGroup, ByRef robjTarget As DRADANIX.clsAEGroup)

        With robjTarget
            .PKAEGroup = vobjSource.PKAEGroup
            .FKCompany = vobjSource.FKCompany
            .AEGroup = vobjSource.AEGroup
        End With

    End Sub

    ''' <summary>
    ''' Copies an addition or deduction definition: its keys to billing rate, company, customer,
    ''' department and general ledger, then its flags, numbers and texts. EmployeeAdditionDeduction
    ''' rows point to it through FKAdditionDeduction, and a company's foreign-tax setting points to
    ''' it through FKAdditionDeductionForiegnTax. Both of those copies carry source keys, so they
    ''' match the PKAdditionDeduction copied here.
    ''' </summary>
    Public Sub CopySourceToTargetAdditionDeduction(ByVal vobjSource As RALNOVEL.clsAdditionDeduction, ByRef robjTarget As DRADANIX.clsAdditionDeduction)

        With robjTarget
            .PKAdditionDeduction = vobjSource.PKAdditionDeduction
            .FKBillingRate = vobjSource.FKBillingRate
            .FKCompany = vobjSource.FKCompany
            .FKCustomer = vobjSource.FKCustomer
            .FKDepartment = vobjSource.FKDepartment
            .FKGeneralLedger = vobjSource.FKGeneralLedger
            ' The flags from Addition through Var come across exactly as the source holds them.
            ' This method applies no new-year rule to any of them.
            .Addition = vobjSource.Addition
            .AttachableEarnings = vobjSource.AttachableEarnings
            .BACSDeduction = vobjSource.BACSDeduction
            .CISDedn = vobjSource.CISDedn
            .CarryForwardDeficit = vobjSource.CarryForwardDeficit
            .GrossUp = vobjSource.GrossUp
            .Holiday = vobjSource.Holiday
            .HolidayCredits = vobjSource.HolidayCredits
            .HolidayPay = vobjSource.HolidayPay
            .NIC = vobjSource.NIC
            .Pension = vobjSource.Pension
            .QualifyingEarnings = vobjSource.QualifyingEarnings
            .ReducingBalance = vobjSource.ReducingBalance
            .SalaryExchange = vobjSource.SalaryExchange
            .Tax = vobjSource.Tax
            .UmbrellaExp = vobjSource.UmbrellaExp
            .Var = vobjSource.Var
            ' Multiplier, OptionalRate and PayslipPriority are copied without a range check. A
            ' zero or negative value in the source reaches the target unchanged.
            .Multiplier = vobjSource.Multiplier
            .OptionalRate = vobjSource.OptionalRate
            .PayslipPriority = vobjSource.PayslipPriority
            .WPKAdditionDeduction = vobjSource.WPKAdditionDeduction
            .enmPortalRowStatus = vobjSource.enmPortalRowStatus
            .Description = vobjSource.Description
            .ShortDesc = vobjSource.ShortDesc
        End With

    End Sub

    ''' <summary>
    ''' Copies a bank account together with its FKLUBank link to the bank look-up that
    ''' CopySourceToTargetLUBank copies. The Company copy (FKBankAccount and FKBankAccountHMRC), the
    ''' DefaultCompany copy, the Employee copy and the EmployeeAdditionDeduction copy all hold keys
    ''' into this table.
    ''' </summary>
    Public Sub CopySourceToTargetBankAccount(ByVal vobjSource As RALNOVEL.clsBankAccount, ByRef robjTarget As DRADANIX.clsBankAccount)

        With robjTarget
            .PKBankAccount = vobjSource.PKBankAccount
            .FKLUBank = vobjSource.FKLUBank
            .BankAccountName = vobjSource.BankAccountName
            .BankAccountNo = vobjSource.BankAccountNo
            .Blank = vobjSource.Blank
        End With

    End Sub

    ''' <summary>
    ''' Copies the company record, the widest copy here. It covers addresses, tax and BACS settings,
    ''' payslip and sort options, the GL code layout, RTI and end-of-year status, the invoice
    ''' layout, e-mail settings, and the auto-enrolment postponement and letter settings. Every
    ''' value is taken as the source holds it: no date, status or counter is reset for the new year
    ''' inside this method. Anything that must differ in the target has to be set on robjTarget
    ''' after the call.
    ''' </summary>
    Public Sub CopySourceToTargetCompany(ByVal vobjSource As RALNOVEL.clsCompany, ByRef robjTarget As DRADANIX.clsCompany)

        With robjTarget
            ' PKCompany keeps the source key. The form's list knows each company by this source
            ' key, and Migrate passes it to SelectSourceCompany to read the company afresh before
            ' ProcessCompanies runs.
            .PKCompany = vobjSource.PKCompany
            .NextThreeYearAnniversary = vobjSource.NextThreeYearAnniversary
            .ReEnrolmentDate = vobjSource.ReEnrolmentDate
            .FKBankAccount = vobjSource.FKBankAccount
            ' This is the company's own frequency key as held in the source. The frequency chosen
            ' on the form reaches ProcessCompanies as the text of cboPayFrequency, not through
            ' this field.
            .FKLUPayFrequency = vobjSource.FKLUPayFrequency
            .FKLUBACSFileFormat = vobjSource.FKLUBACSFileFormat
            .FKContact = vobjSource.FKContact
            .FKPayslipReport = vobjSource.FKPayslipReport
            ' The GL code length and position are copied as separate pairs for company, division,
            ' department, location and event. They are not checked against each other or against
            ' the length of GLCode.
            .GLCode = vobjSource.GLCode
            .GLCodeCompanyLength = vobjSource.GLCodeCompanyLength
            .GLCodeDivisionLength = vobjSource.GLCodeDivisionLength
            .GLCodeDepartmentLength = vobjSource.GLCodeDepartmentLength
            .GLCodeLocationLength = vobjSource.GLCodeLocationLength
            .GLCodeEventLength = vobjSource.GLCodeEventLength
            .GLCodeCompanyPosition = vobjSource.GLCodeCompanyPosition
            .GLCodeDivisionPosition = vobjSource.GLCodeDivisionPosition
            .GLCodeDepartmentPosition = vobjSource.GLCodeDepartmentPosition
            .GLCodeLocationPosition = vobjSource.GLCodeLocationPosition
            .GLCodeEventPosition = vobjSource.GLCodeEventPosition
            .VPCompanyRef = vobjSource.VPCompanyRef
            .CompanyName = vobjSource.CompanyName
            .Address1 = vobjSource.Address1
            .Address2 = vobjSource.Address2
            .Address3 = vobjSource.Address3
            .Address4 = vobjSource.Address4
            .Postcode = vobjSource.Postcode
            .Country = vobjSource.Country
            .PhoneNumber = vobjSource.PhoneNumber
            .TaxRef = vobjSource.TaxRef
            .AutoPayRef = vobjSource.AutoPayRef
            .AutoPayAcNo = vobjSource.AutoPayAcNo
            .AutoPayCustomerNumber = vobjSource.AutoPayCustomerNumber
            .Department = vobjSource.Department
            .Division = vobjSource.Division
            .Location = vobjSource.Location
            .ViewByDepartment = vobjSource.ViewByDepartment
            .ViewByDivision = vobjSource.ViewByDivision
            .ViewByLocation = vobjSource.ViewByLocation
            .NICMethod = vobjSource.NICMethod
            .CalculationType = vobjSource.CalculationType
            .SERelief = vobjSource.SERelief
            .ForenamesOnPayslip = vobjSource.ForenamesOnPayslip
            .DisplayForenames = vobjSource.DisplayForenames
            .ShowPayMethod = vobjSource.ShowPayMethod
            .PrintZeroNetPay = vobjSource.PrintZeroNetPay
            .EOYPermit = vobjSource.EOYPermit
            .Rounding = vobjSource.Rounding
            .StaffNoLength = vobjSource.StaffNoLength
            .PayPeriodsAccepted = vobjSource.PayPeriodsAccepted
            ' Closed and Locked come over as the source set them, and so do LockedDate and
            ' LockedBy further down. A company that is locked in the source is therefore locked on
            ' its target copy as well.
            .Closed = vobjSource.Closed
            .Locked = vobjSource.Locked
            ' TaxCodesUplifted is copied from the source. The uplift choice that Migrate stores in
            ' gobjGlobalData.UpliftTaxCodes is not read here, so this flag does not reflect it.
            .TaxCodesUplifted = vobjSource.TaxCodesUplifted
            .PrintSecurityPayslipBoxes = vobjSource.PrintSecurityPayslipBoxes
            .SortByStaffNumber = vobjSource.SortByStaffNumber
            .SortByStaffName = vobjSource.SortByStaffName
            .SortByCurrentTaxPeriod = vobjSource.SortByCurrentTaxPeriod
            .IncludeLeavers = vobjSource.IncludeLeavers
            .AlwaysExpandDisplayTree = vobjSource.AlwaysExpandDisplayTree
            ' ListCompanies tests this field. Without List all, only companies whose value is 0
            ' are listed; a company whose value is 1 appears only when chkListAll is checked. Here
            ' the value is copied onto the target unchanged.
            .MigrationToNextTaxYear = vobjSource.MigrationToNextTaxYear
            .SinglePayslipPerPage = vobjSource.SinglePayslipPerPage
            .ShowBACSHeader = vobjSource.ShowBACSHeader
            .SchemeType = vobjSource.SchemeType
            .ECON = vobjSource.ECON
            .ECONSuffix = vobjSource.ECONSuffix
            .ECONSchemeType = vobjSource.ECONSchemeType
            .LockedDate = vobjSource.LockedDate
            .LockedBy = vobjSource.LockedBy
            .CreationDate = vobjSource.CreationDate
            .ModificationDate = vobjSource.ModificationDate
            .BACSDefaultPath = vobjSource.BACSDefaultPath
            .ShowHolidayPay = vobjSource.ShowHolidayPay
            .ShowEmployersPension = vobjSource.ShowEmployersPension
            .PrintSalutation = vobjSource.PrintSalutation
            .SuppressTitles = vobjSource.SuppressTitles
            .ShowAddressOnPayrollLabels = vobjSource.ShowAddressOnPayrollLabels
            .PayifNoHours = vobjSource.PayifNoHours
            .HolidayGPPer = vobjSource.HolidayGPPer
            .GrossPayLimit = vobjSource.GrossPayLimit
            .TreeViewDisplayOrder = vobjSource.TreeViewDisplayOrder
            .ShowHolidayCredits = vobjSource.ShowHolidayCredits
            .RemittersNarrative = vobjSource.RemittersNarrative
            .BeneficiaryNarrative = vobjSource.BeneficiaryNarrative
            .PageThrowSections = vobjSource.PageThrowSections
            .SupressSupercededP11 = vobjSource.SupressSupercededP11
            .ParallelRun = vobjSource.ParallelRun
            .BacsReportIncOpenedEmp = vobjSource.BacsReportIncOpenedEmp
            .GoLiveDate = vobjSource.GoLiveDate
            .FKTaxDistrict = vobjSource.FKTaxDistrict
            .CompanyGLCode = vobjSource.CompanyGLCode
            .DisableHolCreditWarning = vobjSource.DisableHolCreditWarning
            .CalcAuditNINetRebate = vobjSource.CalcAuditNINetRebate
            .SuppressTitleShading = vobjSource.SuppressTitleShading
            .HolCreditsIncStatPayments = vobjSource.HolCreditsIncStatPayments
            ' SenderId and AuthenicationValue are the company's own values.
            ' CopySourceToTargetFBIRegistration copies fields with the same names separately, and
            ' the two sets are never compared.
            .SenderId = vobjSource.SenderId
            .AuthenicationValue = vobjSource.AuthenicationValue
            .P14UniqueID = vobjSource.P14UniqueID
            .DefaultPayslipType = vobjSource.DefaultPayslipType
            ' EOYAccepted through EOYP14PartError, the end-of-year flags, correlation IDs,
            ' statuses and errors, are carried as the source left them.
            .EOYAccepted = vobjSource.EOYAccepted
            ' ClientNumber and CompanyName are what CompanyLabel shows in the list. An empty
            ' ClientNumber gives the name alone. With ClientCodeSet on, the label is the number
            ' alone. Otherwise it is number, " - ", name: ClientNumber 42 with name N gives "42 -
            ' N".
            .ClientNumber = vobjSource.ClientNumber
            .CompanyIndex = vobjSource.CompanyIndex
            .AverageHoursPeriod = vobjSource.AverageHoursPeriod
            .FontSize = vobjSource.FontSize
            .ShowEeCostIRRem = vobjSource.ShowEeCostIRRem
            .EmployeePayAdvice = vobjSource.EmployeePayAdvice
            ' FKSection is the source section key, the value ListCompanies compares with the entry
            ' chosen in cboSection. Migrate matches section keys across the two databases only
            ' through IdentifyTargetSectionPK, so this value need not equal the key of the
            ' matching target section.
            .FKSection = vobjSource.FKSection
            .EmailAddress = vobjSource.EmailAddress
            .AccountOfficeRef = vobjSource.AccountOfficeRef
            .AccountOffice = vobjSource.AccountOffice
            .EmailPassword = vobjSource.EmailPassword
            .CessationDate = vobjSource.CessationDate
            .FBI2Registered = vobjSource.FBI2Registered
            .CHAPSAdviceIndicator = vobjSource.CHAPSAdviceIndicator
            .CHAPSPaymentNarrative = vobjSource.CHAPSPaymentNarrative
            .EOYCorreleationID = vobjSource.EOYCorreleationID
            .EOYStatus = vobjSource.EOYStatus
            .EOYP35PartCorreleationID = vobjSource.EOYP35PartCorreleationID
            .EOYP35PartStatus = vobjSource.EOYP35PartStatus
            .EOYP14PartCorreleationID = vobjSource.EOYP14PartCorreleationID
            .EOYP14PartStatus = vobjSource.EOYP14PartStatus
            .EOYError = vobjSource.EOYError
            .EOYP35PartError = vobjSource.EOYP35PartError
            .EOYP14PartError = vobjSource.EOYP14PartError
            .YTDIRRem = vobjSource.YTDIRRem
            .UserDefinedLabel1 = vobjSource.UserDefinedLabel1
            .UserDefinedLabel2 = vobjSource.UserDefinedLabel2
            .UserDefinedLabel3 = vobjSource.UserDefinedLabel3
            .UserDefinedLabel4 = vobjSource.UserDefinedLabel4
            .UserDefinedLabel5 = vobjSource.UserDefinedLabel5
            ' FKCompanyExtension points to the extension row, whose FKCompany (copied by
            ' CopySourceToTargetCompanyExtension) points back to this company. Both sides carry
            ' source keys, so the pair stays consistent only if both are replaced together.
            .FKCompanyExtension = vobjSource.FKCompanyExtension
            .WindowedOHPZ1 = vobjSource.WindowedOHPZ1
            .LogoLocation = vobjSource.LogoLocation
            .Logo = vobjSource.Logo
            .CoRegNo = vobjSource.CoRegNo
            .VATNo = vobjSource.VATNo
            .AccountNo = vobjSource.AccountNo
            .PrePrintedStationary = vobjSource.PrePrintedStationary
            .NonDisclosure = vobjSource.NonDisclosure
            ' NextInvoiceNo keeps the source's next number, so invoice numbering in the target
            ' carries on from that value.
            .NextInvoiceNo = vobjSource.NextInvoiceNo
            .PaymentTerms = vobjSource.PaymentTerms
            .InvoiceSchedule = vobjSource.InvoiceSchedule
            .InvoiceTemplate = vobjSource.InvoiceTemplate
            .InvoiceLines = vobjSource.InvoiceLines
            .InvCellEmployeeNo = vobjSource.InvCellEmployeeNo
            .InvCellEmployeeName = vobjSource.InvCellEmployeeName
            .InvCellPosition = vobjSource.InvCellPosition
            .InvCellDescription = vobjSource.InvCellDescription
            .InvCellRate = vobjSource.InvCellRate
            .InvCellHours = vobjSource.InvCellHours
            .InvCellValue = vobjSource.InvCellValue
            .InvCellReference = vobjSource.InvCellReference
            .InvCellCoRegNo = vobjSource.InvCellCoRegNo
            .InvCellVATNo = vobjSource.InvCellVATNo
            .InvCellInvoiceNo = vobjSource.InvCellInvoiceNo
            .InvCellInvoiceDate = vobjSource.InvCellInvoiceDate
            .InvCellPONumber = vobjSource.InvCellPONumber
            .InvCellAccountNo = vobjSource.InvCellAccountNo
            .InvCellPaymentTerms = vobjSource.InvCellPaymentTerms
            .InvCellLogo = vobjSource.InvCellLogo
            .InvCellTotalNet = vobjSource.InvCellTotalNet
            .InvCellTotalVAT = vobjSource.InvCellTotalVAT
            .InvCellInvoiceTotal = vobjSource.InvCellInvoiceTotal
            .InvoiceDetailStartRow = vobjSource.InvoiceDetailStartRow
            .InvCellInvoiceHeading = vobjSource.InvCellInvoiceHeading
            .InvoiceFolder = vobjSource.InvoiceFolder
            .InvCellCustomerAddress = vobjSource.InvCellCustomerAddress
            .SuppressTreeView = vobjSource.SuppressTreeView
            .SubmissionSerialNo = vobjSource.SubmissionSerialNo
            .CompanyBacsNo = vobjSource.CompanyBacsNo
            .ShowERNI = vobjSource.ShowERNI
            .AllowHolAccRelease = vobjSource.AllowHolAccRelease
            .TemplateRef = vobjSource.TemplateRef
            .MAMUTCompanyDatabaseID = vobjSource.MAMUTCompanyDatabaseID
            .BasicPayAdjustment = vobjSource.BasicPayAdjustment
            .ThreePartP45Stat = vobjSource.ThreePartP45Stat
            .BacsPaymentType = vobjSource.BacsPaymentType
            .ExcludeOnHold = vobjSource.ExcludeOnHold
            .ShowErsNIEarnOnCalcAudit = vobjSource.ShowErsNIEarnOnCalcAudit
            .PrintBoxesOnMasterMailer = vobjSource.PrintBoxesOnMasterMailer
            .BankOfAmericaFormat = vobjSource.BankOfAmericaFormat
            .CMECReference = vobjSource.CMECReference
            .DEOFormat = vobjSource.DEOFormat
            .Encryptemail = vobjSource.Encryptemail
            .SuppressAddressOPHZ = vobjSource.SuppressAddressOPHZ
            .APACSBACSNumber = vobjSource.APACSBACSNumber
            .AutoReportsFolder = vobjSource.AutoReportsFolder
            .EmailPayslipToEmp = vobjSource.EmailPayslipToEmp
            ' PayFreqMigrated is taken from the source. This method does not set it for the
            ' frequency chosen on the form.
            .PayFreqMigrated = vobjSource.PayFreqMigrated
            .Salaried = vobjSource.Salaried
            ' TargetPK is read from the source object as it stands; this method gives it no value
            ' of its own.
            .TargetPK = vobjSource.TargetPK
            ' RTIEnabled is the company's own flag. Migrate receives a separate RTI flag from
            ' ProcessConfiguration and passes that flag straight to ProcessCompanies; it is not
            ' applied here.
            .RTIEnabled = vobjSource.RTIEnabled
            .BACSTELIP = vobjSource.BACSTELIP
            .FKRTILog = vobjSource.FKRTILog
            .RTIOnboarded = vobjSource.RTIOnboarded
            .FinalSubmissionSubmitted = vobjSource.FinalSubmissionSubmitted
            .IrregularPayment = vobjSource.IrregularPayment
            .NormalHoursWorked = vobjSource.NormalHoursWorked
            .HolidayHours = vobjSource.HolidayHours
            .HolsAllowance = vobjSource.HolsAllowance
            .FKLUPaymentMethod = vobjSource.FKLUPaymentMethod
            .PayRate = vobjSource.PayRate
            .StdHours = vobjSource.StdHours
            .FKLUPensionSchemeType = vobjSource.FKLUPensionSchemeType
            .FKLUNICode = vobjSource.FKLUNICode
            .FKPensionFund = vobjSource.FKPensionFund
            .FaxNumber = vobjSource.FaxNumber
            .Website = vobjSource.Website
            .HMRCPaymentQuarterly = vobjSource.HMRCPaymentQuarterly
            .WorkTimes = vobjSource.WorkTimes
            .QuarterlyRptText = vobjSource.QuarterlyRptText
            .QuartRptModified = vobjSource.QuartRptModified
            .Signature = vobjSource.Signature
            .PayDirect = vobjSource.PayDirect
            .TotalDue = vobjSource.TotalDue
            .EOYTotalSSPRecovery = vobjSource.EOYTotalSSPRecovery
            .Footer = vobjSource.Footer
            .FKContactBureau = vobjSource.FKContactBureau
            .TotalLinesOnUmbrella = vobjSource.TotalLinesOnUmbrella
            .DutyStart = vobjSource.DutyStart
            .DBPasingEnd = vobjSource.DBPasingEnd
            ' The postponement periods come in three sets, one for all staff, one for new
            ' employees (NewEmp) and one for EJ. Each set has a weekly, two-weekly, four-weekly
            ' and monthly value, and each of these is copied separately. A value left out of one
            ' set keeps the target object's prior value for that set only.
            .WeeklyPostponement = vobjSource.WeeklyPostponement
            .TwoWeeklyPostponement = vobjSource.TwoWeeklyPostponement
            .FourWeeklyPostponement = vobjSource.FourWeeklyPostponement
            .MonthlyPostponement = vobjSource.MonthlyPostponement
            .EASNumberOfParts = vobjSource.EASNumberOfParts
            .EASUniquePartID = vobjSource.EASUniquePartID
            .EPSInactivityDate = vobjSource.EPSInactivityDate
            .AnnualTaxMonth = vobjSource.AnnualTaxMonth
            .HMRCPayment = vobjSource.HMRCPayment
            .SplitPAYEScheme = vobjSource.SplitPAYEScheme
            .OnePageCalcAuditReport = vobjSource.OnePageCalcAuditReport
            .ForiegnTaxDeduction = vobjSource.ForiegnTaxDeduction
            .FKAdditionDeductionForiegnTax = vobjSource.FKAdditionDeductionForiegnTax
            .AllowTalmevikToAssessWorkers = vobjSource.AllowTalmevikToAssessWorkers
            .FKAEPensionSchemeType = vobjSource.FKAEPensionSchemeType
            .ThreeYearAnniversary = vobjSource.ThreeYearAnniversary
            .StagingAssesmentRun = vobjSource.StagingAssesmentRun
            .EmploymentAllowance = vobjSource.EmploymentAllowance
            .COTAXUTR = vobjSource.COTAXUTR
            .SAUTR = vobjSource.SAUTR
            .FKBankAccountHMRC = vobjSource.FKBankAccountHMRC
            .UseBankForHMRCREpayments = vobjSource.UseBankForHMRCREpayments
            .BankAccountDetailsSentToHMRC = vobjSource.BankAccountDetailsSentToHMRC
            .EmpAllowSubmissionDate = vobjSource.EmpAllowSubmissionDate
            .MicroEmployerTempRelaxation = vobjSource.MicroEmployerTempRelaxation
            .PostponeAssessonStaging = vobjSource.PostponeAssessonStaging
            .PostponeNewEmployees = vobjSource.PostponeNewEmployees
            .EnableEJPostponement = vobjSource.EnableEJPostponement
            .PRPalignedToTaxperiod = vobjSource.PRPalignedToTaxperiod
            .ProRataAgreement = vobjSource.ProRataAgreement
            .DelayAssessmentDate = vobjSource.DelayAssessmentDate
            .WeeklyPostponementNewEmp = vobjSource.WeeklyPostponementNewEmp
            .TwoWeeklyPostponementNewEmp = vobjSource.TwoWeeklyPostponementNewEmp
            .FourWeeklyPostponementNewEmp = vobjSource.FourWeeklyPostponementNewEmp
            .MonthlyPostponementNewEmp = vobjSource.MonthlyPostponementNewEmp
            .PostponeAllNewEmps = vobjSource.PostponeAllNewEmps
            .WeeklyPostponementEJ = vobjSource.WeeklyPostponementEJ
            .TwoWeeklyPostponementEJ = vobjSource.TwoWeeklyPostponementEJ
            .FourWeeklyPostponementEJ = vobjSource.FourWeeklyPostponementEJ
            .MonthlyPostponementEJ = vobjSource.MonthlyPostponementEJ
            .PostponeAllEJs = vobjSource.PostponeAllEJs
            .DefineOwnPostponementOnStaging = vobjSource.DefineOwnPostponementOnStaging
            .WholeMonthPostponementOnNewEmp = vobjSource.WholeMonthPostponementOnNewEmp
            .WholeMonthPostponementOnEJ = vobjSource.WholeMonthPostponementOnEJ
            .EffectiveDateOption = vobjSource.EffectiveDateOption
            ' The e-mail settings are copied as a block: delivery method, SMTP server and port,
            ' login, sender, SSL flag, subject and message. The port number is passed through
            ' unchecked.
            .EmailDeliveryMethodEnum = vobjSource.EmailDeliveryMethodEnum
            .EmailSmtpServer = vobjSource.EmailSmtpServer
            .EmailSmtpPortNo = vobjSource.EmailSmtpPortNo
            .EmailLoginName = vobjSource.EmailLoginName
            .EmailLoginPassword = vobjSource.EmailLoginPassword
            .EmailSenderName = vobjSource.EmailSenderName
            .BFEmpAllowance = vobjSource.BFEmpAllowance
            .EASetAndEPSSubmittedPeriod = vobjSource.EASetAndEPSSubmittedPeriod
            .EmailSmtpSSL = vobjSource.EmailSmtpSSL
            .EmailSenderAddress = vobjSource.EmailSenderAddress
            .LastDateOfReportedInactivity = vobjSource.LastDateOfReportedInactivity
            .EmailSubject = vobjSource.EmailSubject
            .EmailMessage = vobjSource.EmailMessage
            ' enmPortalStatus, WPKCompany and enmPortalRowStatus keep the source company's portal
            ' key and states on the target copy.
            .enmPortalStatus = vobjSource.enmPortalStatus
            .WPKCompany = vobjSource.WPKCompany
            .enmPortalRowStatus = vobjSource.enmPortalRowStatus
            .EABroughtForwardPeriod = vobjSource.EABroughtForwardPeriod
            .AEActionPlanCreated = vobjSource.AEActionPlanCreated
            .AECostAnalysisProduced = vobjSource.AECostAnalysisProduced
            .AEEmployerDataVerified = vobjSource.AEEmployerDataVerified
            .AEDeclarationOfComplianceSubmitted = vobjSource.AEDeclarationOfComplianceSubmitted
            .TalmevikToSubmitAEComms = vobjSource.TalmevikToSubmitAEComms
            .TalmevikToProduceAELetters = vobjSource.TalmevikToProduceAELetters
            .CompanyEmailSubject = vobjSource.CompanyEmailSubject
            .CompanyEmailMessage = vobjSource.CompanyEmailMessage
            .enmPensionCalculated = vobjSource.enmPensionCalculated
            .NestRetrieveCurrentSetupDetails = vobjSource.NestRetrieveCurrentSetupDetails
            .enmMonthlyPayslipDateSetting = vobjSource.enmMonthlyPayslipDateSetting
            .DayOfMonth = vobjSource.DayOfMonth
            .enmWeekInMonth = vobjSource.enmWeekInMonth
            .enmDayOfWeek = vobjSource.enmDayOfWeek
            .AutoEnrolmentNotes = vobjSource.AutoEnrolmentNotes
            .enmPayPeriodPRPType = vobjSource.enmPayPeriodPRPType
            .AutoEnrolmentLetter = vobjSource.AutoEnrolmentLetter
            .AutoEnrolmentInsert = vobjSource.AutoEnrolmentInsert
            .NonEnrolmentLetter = vobjSource.NonEnrolmentLetter
            .PostponementLetter = vobjSource.PostponementLetter
        End With

    End Sub

    ''' <summary>
    ''' Copies the letter links a company uses for auto-enrolment: opt-in, opt-out, general queries,
    ''' signatory and pension fund. FKPensionFund matches a PKPensionFund copied by
    ''' CopySourceToTargetPensionFund while both still hold source values.
    ''' </summary>
    Public Sub CopySourceToTargetCompanyAELetters(ByVal vobjSource As RALNOVEL.clsCompanyAELetters, ByRef robjTarget As DRADANIX.clsCompanyAELetters)

        With robjTarget
            .PKCompanyAELetters = vobjSource.PKCompanyAELetters
            .FKCompany = vobjSource.FKCompany
            .FKEmpOptIn = vobjSource.FKEmpOptIn
            .FKEmpOptOut = vobjSource.FKEmpOptOut
            .FKGeneralAEQueries = vobjSource.FKGeneralAEQueries
            .FKPensionFund = vobjSource.FKPensionFund
            .FKSignatoryAELetters = vobjSource.FKSignatoryAELetters
        End With

    End Sub

    ''' <summary>
    ''' Copies one automated-report entry of a company for one pay frequency. ReportNumber,
    ''' FinalReport, CheckingReport, EnumAction and enmRecipient pass across as they are; the method
    ''' gives them no meaning of its own.
    ''' </summary>
    Public Sub CopySourceToTargetCompanyAutomatedReport(ByVal vobjSource As RALNOVEL.clsCompanyAutomatedReport, ByRef robjTarget As DRADANIX.clsCompanyAutomatedReport)

        With robjTarget
            .PKCompanyAutomatedReport = vobjSource.PKCompanyAutomatedReport
            .ReportNumber = vobjSource.ReportNumber
            .FKCompany = vobjSource.FKCompany
            .FKLUPayFrequency = vobjSource.FKLUPayFrequency
            .FinalReport = vobjSource.FinalReport
            .CheckingReport = vobjSource.CheckingReport
            .EnumAction = vobjSource.EnumAction
            .enmRecipient = vobjSource.enmRecipient
        End With

    End Sub

    ''' <summary>
    ''' Copies the company extension row. Its FKCompany and the company's FKCompanyExtension form a
    ''' two-way link, and both are carried as source keys. NextCISDue and AutoRepPayPeriod are not
    ''' moved on for the new year here.
    ''' </summary>
    Public Sub CopySourceToTargetCompanyExtension(ByVal vobjSource As RALNOVEL.clsCompanyExtension, ByRef robjTarget As DRADANIX.clsCompanyExtension)

        With robjTarget
            .PKCompanyExtension = vobjSource.PKCompanyExtension
            .AutoRepPayPeriod = vobjSource.AutoRepPayPeriod
            .ContractorUTR = vobjSource.ContractorUTR
            .NextCISDue = vobjSource.NextCISDue
            .FKCompany = vobjSource.FKCompany
            .BACSListDates = vobjSource.BACSListDates
            .ShowRetainedHolidayPay = vobjSource.ShowRetainedHolidayPay
            .Costings = vobjSource.Costings
        End With

    End Sub

    ''' <summary>
    ''' Copies a contact person. The Company copy (FKContact and FKContactBureau), the
    ''' DefaultCompany copy and the FBIRegistration copy all refer to contacts by key. FKLUTitle
    ''' points into the title look-up that CopySourceToTargetLUTitle copies.
    ''' </summary>
    Public Sub CopySourceToTargetContact(ByVal vobjSource As RALNOVEL.clsContact, ByRef robjTarget As DRADANIX.clsContact)

        With robjTarget
            .PKContact = vobjSource.PKContact
            .Email = vobjSource.Email
            .FaxNumber = vobjSource.FaxNumber
            .Forename = vobjSource.Forename
            .Surname = vobjSource.Surname
            .TelephoneNumber = vobjSource.TelephoneNumber
            .FKLUTitle = vobjSource.FKLUTitle
        End With

    End Sub

    ''' <summary>
    ''' Copies the defaults held for a company. These are keys to the bank account, contact, BACS
    ''' and CHAPS formats, NI code, pay frequency, payment method, pension scheme type, payslip
    ''' report, section and tax district, plus several yes/no settings. Migrate calls
    ''' ProcessDefaultCompany once, among the system-wide records and before any company is
    ''' processed.
    ''' </summary>
    Public Sub CopySourceToTargetDefaultCompany(ByVal vobjSource As RALNOVEL.clsDefaultCompany, ByRef robjTarget As DRADANIX.clsDefaultCompany)

        With robjTarget
            .PKDefaultCompany = vobjSource.PKDefaultCompany
            .EmpOutOfUK = vobjSource.EmpOutOfUK
            .EmpPaidtoThirdParty = vobjSource.EmpPaidtoThirdParty
            .ExpensesorBenefits = vobjSource.ExpensesorBenefits
            .FreeOfTaxPayments = vobjSource.FreeOfTaxPayments
            .NormalHoursWorked = vobjSource.NormalHoursWorked
            .P11DDue = vobjSource.P11DDue
            .ServicePayments = vobjSource.ServicePayments
            .FKBankAccount = vobjSource.FKBankAccount
            .FKContact = vobjSource.FKContact
            .FKLUBACSFileFormat = vobjSource.FKLUBACSFileFormat
            .FKLUCHAPSFileFormat = vobjSource.FKLUCHAPSFileFormat
            .FKLUNICode = vobjSource.FKLUNICode
            .FKLUPayFrequency = vobjSource.FKLUPayFrequency
            .FKLUPaymentMethod = vobjSource.FKLUPaymentMethod
            .FKLUPensionSchemeType = vobjSource.FKLUPensionSchemeType
            .FKPayslipReport = vobjSource.FKPayslipReport
            .FKSection = vobjSource.FKSection
            .FKTaxDistrict = vobjSource.FKTaxDistrict
            ' Each of the four frequencies (four-weekly, monthly, two-weekly, weekly) has a first
            ' period end date and a first payslip date. All eight dates are copied as the source
            ' holds them, and none is moved forward by this method.
            .FirstFourWeeklyPayPeriodEndDate = vobjSource.FirstFourWeeklyPayPeriodEndDate
            .FirstFourWeeklyPayslipDate = vobjSource.FirstFourWeeklyPayslipDate
            .FirstMonthlyPayPeriodEndDate = vobjSource.FirstMonthlyPayPeriodEndDate
            .FirstMonthlyPayslipDate = vobjSource.FirstMonthlyPayslipDate
            .FirstTwoWeeklyPayPeriodEndDate = vobjSource.FirstTwoWeeklyPayPeriodEndDate
            .FirstTwoWeeklyPayslipDate = vobjSource.FirstTwoWeeklyPayslipDate
            .FirstWeeklyPayPeriodEndDate = vobjSource.FirstWeeklyPayPeriodEndDate
            .FirstWeeklyPayslipDate = vobjSource.FirstWeeklyPayslipDate
        End With

    End Sub

    ''' <summary>
    ''' Copies the default rights a user is given. These are the employee change, delete, view and
    ''' back-process rights, the company change, view and create rights, and the supervisor, FBI,
    ''' backup, report-selection, bulletin and payroll-mode flags. Migrate runs
    ''' ProcessDefaultUserManagement before ProcessUsers.
    ''' </summary>
    Public Sub CopySourceToTargetDefaultUserManagement(ByVal vobjSource As RALNOVEL.clsDefaultUserManagement, ByRef robjTarget As DRADANIX.clsDefaultUserManagement)

        With robjTarget
            .PKDefaultUserManagement = vobjSource.PKDefaultUserManagement
            .ChangeEmployee = vobjSource.ChangeEmployee
            .DeleteEmployee = vobjSource.DeleteEmployee
            .ViewEmployee = vobjSource.ViewEmployee
            .BackProcessEmployee = vobjSource.BackProcessEmployee
            .ChangeCompany = vobjSource.ChangeCompany
            .ViewCompany = vobjSource.ViewCompany
            .CreateCompanies = vobjSource.CreateCompanies
            .Supervisor = vobjSource.Supervisor
            .FBI = vobjSource.FBI
            .BackupAllowed = vobjSource.BackupAllowed
            .ShowReportSelection = vobjSource.ShowReportSelection
            .HideBulletinMsg = vobjSource.HideBulletinMsg
            .AllowPayrollMode = vobjSource.AllowPayrollMode
        End With

    End Sub

    ''' <summary>
    ''' Copies a department of a company. The DepartmentCosting, Employee, AdditionDeduction and
    ''' EmployeeAdditionDeduction copies hold FKDepartment values that match this PKDepartment only
    ''' while both sides still hold source keys.
    ''' </summary>
    Public Sub CopySourceToTargetDepartment(ByVal vobjSource As RALNOVEL.clsDepartment, ByRef robjTarget As DRADANIX.clsDepartment)

        With robjTarget
            .PKDepartment = vobjSource.PKDepartment
            .ShortCode = vobjSource.ShortCode
            .FKCompany = vobjSource.FKCompany
            .DepartmentName = vobjSource.DepartmentName
        End With

    End Sub

    ''' <summary>
    ''' Copies one link between a department and an employee. Both keys are carried as source
    ''' values.
    ''' </summary>
    Public Sub CopySourceToTargetDepartmentCosting(ByVal vobjSource As RALNOVEL.clsDepartmentCosting, ByRef robjTarget As DRADANIX.clsDepartmentCosting)

        With robjTarget
            .PKDepartmentCosting = vobjSource.PKDepartmentCosting
            .FKDepartment = vobjSource.FKDepartment
            .FKEmployee = vobjSource.FKEmployee
        End With

    End Sub

    ''' <summary>
    ''' Copies a division of a company. The Employee copy refers to it through FKDivision.
    ''' </summary>
    Public Sub CopySourceToTargetDivision(ByVal vobjSource As RALNOVEL.clsDivision, ByRef robjTarget As DRADANIX.clsDivision)

        With robjTarget
            .PKDivision = vobjSource.PKDivision
            .FKCompany = vobjSource.FKCompany
            .DivisionName = vobjSource.DivisionName
        End With

    End Sub

    ''' <summary>
    ''' Copies an employee record. It covers personal and contact details, tax and NI, pay and
    ''' hours, statutory pay and student loan dates, auto-enrolment status and dates, CIS details,
    ''' holiday credits and user flags. Every FK field keeps the source key, among them FKCompany,
    ''' FKDepartment, FKDivision, FKLocation, FKAEGroup, FKPaymentSource, FKBankAccount and the
    ''' look-up keys.
    ''' </summary>
    Public Sub CopySourceToTargetEmployee(ByVal vobjSource As RALNOVEL.clsEmployee, ByRef robjTarget As DRADANIX.clsEmployee)

        With robjTarget
            .PKEmployee = vobjSource.PKEmployee
            .QualTransferToAE = vobjSource.QualTransferToAE
            .BFAlreadyPayingIntoAEScheme = vobjSource.BFAlreadyPayingIntoAEScheme
            .CurTaxAtWM = vobjSource.CurTaxAtWM
            .CurTaxPeriodWM = vobjSource.CurTaxPeriodWM
            .FPSSubmitted = vobjSource.FPSSubmitted
            .LastPayStatus = vobjSource.LastPayStatus
            .LastPayWM = vobjSource.LastPayWM
            .LastPIWDate = vobjSource.LastPIWDate
            .LastTaxWM = vobjSource.LastTaxWM
            .Locked = vobjSource.Locked
            .LockedBy = vobjSource.LockedBy
            ' NewTaxCode, and CurTaxCode further down, are copied unchanged. Migrate builds an
            ' uplift from the form: four integers from the L, M, N and Other boxes, each through
            ' CInt(Val(...)), so a blank box gives 0 and "12" gives 12. That uplift is kept in
            ' gobjGlobalData and is not read by this method.
            .NewTaxCode = vobjSource.NewTaxCode
            .NewTaxCodeTaxBasis = vobjSource.NewTaxCodeTaxBasis
            .NoWeeksSSP = vobjSource.NoWeeksSSP
            .P38Sdeclaration = vobjSource.P38Sdeclaration
            .P451CorrelationID = vobjSource.P451CorrelationID
            .P451Status = vobjSource.P451Status
            .P45EnteredDate = vobjSource.P45EnteredDate
            .ProRataCalculationType = vobjSource.ProRataCalculationType
            .ProRataDaysWorked = vobjSource.ProRataDaysWorked
            .ProRataFirstPayment = vobjSource.ProRataFirstPayment
            .SLoanStopDate = vobjSource.SLoanStopDate
            .SSPStartDate = vobjSource.SSPStartDate
            .StartPayWM = vobjSource.StartPayWM
            .StudentLoanStartDate = vobjSource.StudentLoanStartDate
            .TUPE = vobjSource.TUPE
            .WNUCorrelationID = vobjSource.WNUCorrelationID
            .WNUDue = vobjSource.WNUDue
            .WNUStatus = vobjSource.WNUStatus
            ' FKAEGroup and FKPaymentSource are the same kinds of key that the pension fund copy
            ' and clsCompanyPensionFundDetail hold, and they are taken as source values.
            .FKAEGroup = vobjSource.FKAEGroup
            .FKBankAccount = vobjSource.FKBankAccount
            .FKCompany = vobjSource.FKCompany
            .FKDepartment = vobjSource.FKDepartment
            .FKDivision = vobjSource.FKDivision
            .FKLUNICode = vobjSource.FKLUNICode
            ' FKLUPayFrequency is the employee's own frequency key from the source. It is not
            ' replaced here by the frequency chosen on the form.
            .FKLUPayFrequency = vobjSource.FKLUPayFrequency
            .FKLUPaymentMethod = vobjSource.FKLUPaymentMethod
            .FKLUPayrollStatus = vobjSource.FKLUPayrollStatus
            .FKLUPensionSchemeType = vobjSource.FKLUPensionSchemeType
            .FKLUTitle = vobjSource.FKLUTitle
            .FKLUVPDBName = vobjSource.FKLUVPDBName
            .FKLocation = vobjSource.FKLocation
            .FKPaymentSource = vobjSource.FKPaymentSource
            .ActiveAEPension = vobjSource.ActiveAEPension
            .AlreadyInQualifyingScheme = vobjSource.AlreadyInQualifyingScheme
            .ApplyDirectorNIRules = vobjSource.ApplyDirectorNIRules
            .CumulativeTaxBasis = vobjSource.CumulativeTaxBasis
            .Director = vobjSource.Director
            .EJTriggeredDuringQualifyingPension = vobjSource.EJTriggeredDuringQualifyingPension
            .EmpInQualifyingSchemePriorToStaging = vobjSource.EmpInQualifyingSchemePriorToStaging
            .ExludedFromAE = vobjSource.ExludedFromAE
            .HolidayHours = vobjSource.HolidayHours
            .IrregularPayment = vobjSource.IrregularPayment
            .NoPostponement = vobjSource.NoPostponement
            .OldPayrollIDUnknown = vobjSource.OldPayrollIDUnknown
            .PostponementLetterReceived = vobjSource.PostponementLetterReceived
            .QPayMode = vobjSource.QPayMode
            .Salaried = vobjSource.Salaried
            .StudentLoan = vobjSource.StudentLoan
            ' MigrationDone is carried from the source. This method never sets it to mark that the
            ' employee has now been copied.
            .MigrationDone = vobjSource.MigrationDone
            .Subcontractor = vobjSource.Subcontractor
            .HolsAllowance = vobjSource.HolsAllowance
            .HolsTaken = vobjSource.HolsTaken
            ' P45GP and P45Tax keep their source amounts; no new-year reset happens here.
            .P45GP = vobjSource.P45GP
            .P45Tax = vobjSource.P45Tax
            .PartnershipUTR = vobjSource.PartnershipUTR
            .PayRate = vobjSource.PayRate
            .QualifyingEarnings = vobjSource.QualifyingEarnings
            .Salary = vobjSource.Salary
            .StdHours = vobjSource.StdHours
            .SubContractorUTR = vobjSource.SubContractorUTR
            .AEEmployeeEligibleDate = vobjSource.AEEmployeeEligibleDate
            .AESchemeJoinDate = vobjSource.AESchemeJoinDate
            .CategorisationDate = vobjSource.CategorisationDate
            .ContractualEnrolment = vobjSource.ContractualEnrolment
            .DOB = vobjSource.DOB
            .DateEmpCeasedContribs = vobjSource.DateEmpCeasedContribs
            .DateEmpLastOptedOut = vobjSource.DateEmpLastOptedOut
            .DirectorDate = vobjSource.DirectorDate
            .EJPostponementDate = vobjSource.EJPostponementDate
            .EmpPostponementEndDate = vobjSource.EmpPostponementEndDate
            .JobholderOptOut = vobjSource.JobholderOptOut
            .JoinDate = vobjSource.JoinDate
            .LeaveDate = vobjSource.LeaveDate
            .OptInEnrolment = vobjSource.OptInEnrolment
            .PayDate = vobjSource.PayDate
            .WorkerPostponeDate = vobjSource.WorkerPostponeDate
            .AECategory = vobjSource.AECategory
            .BusinessType = vobjSource.BusinessType
            .Gender = vobjSource.Gender
            .MaritalStatus = vobjSource.MaritalStatus
            .NOWPensionRecordType = vobjSource.NOWPensionRecordType
            .RetirementAge = vobjSource.RetirementAge
            .TaxTreatment = vobjSource.TaxTreatment
            ' WPKEmployee and enmPortalRowStatus keep the source's portal key and row status.
            .WPKEmployee = vobjSource.WPKEmployee
            .enmPortalRowStatus = vobjSource.enmPortalRowStatus
            .Address1 = vobjSource.Address1
            .Address2 = vobjSource.Address2
            .Address3 = vobjSource.Address3
            .Address4 = vobjSource.Address4
            .CISCorrelationID = vobjSource.CISCorrelationID
            .CISError = vobjSource.CISError
            .CISStatus = vobjSource.CISStatus
            .CompanyRegistrationNumber = vobjSource.CompanyRegistrationNumber
            .CurTaxCode = vobjSource.CurTaxCode
            .EmailAddress = vobjSource.EmailAddress
            .ForeignCountry = vobjSource.ForeignCountry
            .Forenames = vobjSource.Forenames
            .HRVerificatioNo = vobjSource.HRVerificatioNo
            .IRPRNumber = vobjSource.IRPRNumber
            .NINumber = vobjSource.NINumber
            .NormalHoursWorked = vobjSource.NormalHoursWorked
            .OptoutRef = vobjSource.OptoutRef
            .PartnershipName = vobjSource.PartnershipName
            .PassportNo = vobjSource.PassportNo
            .PhoneNumber = vobjSource.PhoneNumber
            .PhoneNumber2 = vobjSource.PhoneNumber2
            .Postcode = vobjSource.Postcode
            .StaffNo = vobjSource.StaffNo
            .SubcontractorVerificationNumber = vobjSource.SubcontractorVerificationNumber
            .Surname = vobjSource.Surname
            .TradingName = vobjSource.TradingName
            .VATNumber = vobjSource.VATNumber
            ' Holiday credits come in a brought-forward (BF) and a carried-forward (CF) form,
            ' three values each, and all six are copied. The CF values are not moved into the BF
            ' fields by this method.
            .BFHolidayCreditsAccrued = vobjSource.BFHolidayCreditsAccrued
            .BFHolidayCreditsAdjustment = vobjSource.BFHolidayCreditsAdjustment
            .BFHolidayCreditsTaken = vobjSource.BFHolidayCreditsTaken
            .CFHolidayCreditsAccrued = vobjSource.CFHolidayCreditsAccrued
            .CFHolidayCreditsAdjustment = vobjSource.CFHolidayCreditsAdjustment
            .CFHolidayCreditsTaken = vobjSource.CFHolidayCreditsTaken
            .CalculationType = vobjSource.CalculationType
            .HolidayGPPer = vobjSource.HolidayGPPer
            .UserDefinedFlag1 = vobjSource.UserDefinedFlag1
            .UserDefinedFlag2 = vobjSource.UserDefinedFlag2
            .UserDefinedFlag3 = vobjSource.UserDefinedFlag3
            .UserDefinedFlag4 = vobjSource.UserDefinedFlag4
            .UserDefinedFlag5 = vobjSource.UserDefinedFlag5
        End With

    End Sub

    ''' <summary>
    ''' Copies an attachment order held against an employee. It carries the loan amount and
    ''' deduction, both current and brought forward (BF), the protected earnings and the value.
    ''' FKEmployee must match the copied PKEmployee, and FKLUAEO is a look-up key; both are taken as
    ''' source values.
    ''' </summary>
    Public Sub CopySourceToTargetEmployeeAEO(ByVal vobjSource As RALNOVEL.clsEmployeeAEO, ByRef robjTarget As DRADANIX.clsEmployeeAEO)

        With robjTarget
            .PKEmployeeAEO = vobjSource.PKEmployeeAEO
            .AEOReferenceNumber = vobjSource.AEOReferenceNumber
            .AOEIssuingBodyReference = vobjSource.AOEIssuingBodyReference
            .LoanAmount = vobjSource.LoanAmount
            .LoanDeduction = vobjSource.LoanDeduction
            .RBStartDate = vobjSource.RBStartDate
            .FKEmployee = vobjSource.FKEmployee
            .FKLUAEO = vobjSource.FKLUAEO
            .BFLoanAmount = vobjSource.BFLoanAmount
            .BFLoanDeduction = vobjSource.BFLoanDeduction
            .PaymentsFinished = vobjSource.PaymentsFinished
            .ProtectedEarnings = vobjSource.ProtectedEarnings
            .Value = vobjSource.Value
        End With

    End Sub

    ''' <summary>
    ''' Copies one addition or deduction assigned to an employee. FKAdditionDeduction ties it to a
    ''' row from CopySourceToTargetAdditionDeduction, and the row also has its own bank, billing
    ''' rate, customer, department, ledger and payment-method keys. LoanAmount and LoanDeduction sit
    ''' beside their BF counterparts, and none of them is rolled into another here.
    ''' </summary>
    Public Sub CopySourceToTargetEmployeeAdditionDeduction(ByVal vobjSource As RALNOVEL.clsEmployeeAdditionDeduction, ByRef robjTarget As DRADANIX.clsEmployeeAdditionDeduction)

        With robjTarget
            .PKEmployeeAdditionDeduction = vobjSource.PKEmployeeAdditionDeduction
            .FKAdditionDeduction = vobjSource.FKAdditionDeduction
            .FKBankAccount = vobjSource.FKBankAccount
            .FKBillingRate = vobjSource.FKBillingRate
            .FKCustomer = vobjSource.FKCustomer
            .FKDepartment = vobjSource.FKDepartment
            .FKEmployee = vobjSource.FKEmployee
            .FKGeneralLedger = vobjSource.FKGeneralLedger
            .FKLUPaymentMethod = vobjSource.FKLUPaymentMethod
            .BFLoanAmount = vobjSource.BFLoanAmount
            .BFLoanDeduction = vobjSource.BFLoanDeduction
            .LoanAmount = vobjSource.LoanAmount
            .LoanDeduction = vobjSource.LoanDeduction
            .Value = vobjSource.Value
        End With

    End Sub

    ''' <summary>
    ''' Its parameters are clsAutoEnrolHistory objects, whatever the method's name suggests. Each
    ''' row belongs to an employee through FKEmployee and to a pay through FKpay. The submission and
    ''' letter statuses, LetterSent and the dates pass across unchanged.
    ''' </summary>
    Public Sub CopySourceToTargetEmployeeAutoEnrolHistory(ByVal vobjSource As RALNOVEL.clsAutoEnrolHistory, ByRef robjTarget As DRADANIX.clsAutoEnrolHistory)

        With robjTarget
            .PKAutoEnrolHistory = vobjSource.PKAutoEnrolHistory
            .Created = vobjSource.Created
            .enmSubmissionStatus = vobjSource.enmSubmissionStatus
            .Modified = vobjSource.Modified
            .PertinentDate = vobjSource.PertinentDate
            .FKEmployee = vobjSource.FKEmployee
            .FKpay = vobjSource.FKpay
            .TypeDate = vobjSource.TypeDate
            .AutoEnrolType = vobjSource.AutoEnrolType
            .enmLetterStatus = vobjSource.enmLetterStatus
            .LetterSent = vobjSource.LetterSent
        End With

    End Sub

    ''' <summary>
    ''' Copies an employee's membership of a pension fund: its keys, percentages, AVC values, limits
    ''' and flags. FKPensionFund matches a PKPensionFund copied by CopySourceToTargetPensionFund.
    ''' The fund carries its own FKAEGroup and FKPaymentSource, so the employee row and the fund
    ''' each hold their own copy of those links, and nothing here checks that they agree.
    ''' </summary>
    Public Sub CopySourceToTargetEmployeePensionFund(ByVal vobjSource As RALNOVEL.clsEmployeePensionFund, ByRef robjTarget As DRADANIX.clsEmployeePensionFund)

        With robjTarget
            .PKEmployeePensionFund = vobjSource.PKEmployeePensionFund
            .FKAEGroup = vobjSource.FKAEGroup
            .FKEmployee = vobjSource.FKEmployee
            .FKLUPensionSchemeType = vobjSource.FKLUPensionSchemeType
            .FKPaymentSource = vobjSource.FKPaymentSource
            .FKPensionFund = vobjSource.FKPensionFund
            .AEPension = vobjSource.AEPension
            .DBTransitionalPeriod = vobjSource.DBTransitionalPeriod
            ' Both percentage forms are copied, EmployeePercentage and EmployerPercentage as well
            ' as EePercent and ErPercent. This method does not derive one from the other.
            .EeAVCPercentage = vobjSource.EeAVCPercentage
            .EmployeePercentage = vobjSource.EmployeePercentage
            .EmployerPaysEeNIRebate = vobjSource.EmployerPaysEeNIRebate
            .EmployerPercentage = vobjSource.EmployerPercentage
            .Limits = vobjSource.Limits
            .MainPension = vobjSource.MainPension
            .OptedOut = vobjSource.OptedOut
            .SalaryExchange = vobjSource.SalaryExchange
            .EEPerAVCValue = vobjSource.EEPerAVCValue
            .EePercent = vobjSource.EePercent
            .EmpAVCValue = vobjSource.EmpAVCValue
            .ErNICReinvestment = vobjSource.ErNICReinvestment
            .ErPercent = vobjSource.ErPercent
            .MPEE = vobjSource.MPEE
            .MPER = vobjSource.MPER
            .PensionEndDate = vobjSource.PensionEndDate
            .OptIn = vobjSource.OptIn
            .PenNo = vobjSource.PenNo
            .WPKEmployeePensionFund = vobjSource.WPKEmployeePensionFund
            .enmPortalRowStatus = vobjSource.enmPortalRowStatus
            .EmployeeSchemeRef = vobjSource.EmployeeSchemeRef
        End With

    End Sub

    ''' <summary>
    ''' Copies an employee's SAP record: the notified leave start and SAPStop, tied to the employee
    ''' through FKEmployee.
    ''' </summary>
    Public Sub CopySourceToTargetEmployeeSAP(ByVal vobjSource As RALNOVEL.clsEmployeeSAP, ByRef robjTarget As DRADANIX.clsEmployeeSAP)

        With robjTarget
            .PKEmployeeSAP = vobjSource.PKEmployeeSAP
            .FKEmployee = vobjSource.FKEmployee
            .NotifiedLeaveStart = vobjSource.NotifiedLeaveStart
            .SAPStop = vobjSource.SAPStop
        End With

    End Sub

    ''' <summary>
    ''' Copies an employee's SMP record: expected and actual dates, the still-birth flag, earnings
    ''' figures and LatestWeekNo. LEL is the stored value and is not recomputed here for the new
    ''' year.
    ''' </summary>
    Public Sub CopySourceToTargetEmployeeSMP(ByVal vobjSource As RALNOVEL.clsEmployeeSMP, ByRef robjTarget As DRADANIX.clsEmployeeSMP)

        With robjTarget
            .PKEmployeeSMP = vobjSource.PKEmployeeSMP
            .FKEmployee = vobjSource.FKEmployee
            .ExpectedDate = vobjSource.ExpectedDate
            .ActualDate = vobjSource.ActualDate
            .StillBirth = vobjSource.StillBirth
            .PRIstart = vobjSource.PRIstart
            .NotifiedLeaveStart = vobjSource.NotifiedLeaveStart
            .SMPStop = vobjSource.SMPStop
            .MAPaid = vobjSource.MAPaid
            .BasicAdjustment = vobjSource.BasicAdjustment
            .AverageWeeklyEarnings = vobjSource.AverageWeeklyEarnings
            .MATB1Provided = vobjSource.MATB1Provided
            .LEL = vobjSource.LEL
            .LatestWeekNo = vobjSource.LatestWeekNo
        End With

    End Sub

    ''' <summary>
    ''' Copies an employee's SPP record. Adoption and MatchNotified are copied beside the birth
    ''' dates and the stored LEL, and this method applies neither flag.
    ''' </summary>
    Public Sub CopySourceToTargetEmployeeSPP(ByVal vobjSource As RALNOVEL.clsEmployeeSPP, ByRef robjTarget As DRADANIX.clsEmployeeSPP)

        With robjTarget
            .PKEmployeeSPP = vobjSource.PKEmployeeSPP
            .FKEmployee = vobjSource.FKEmployee
            .Adoption = vobjSource.Adoption
            .MatchNotified = vobjSource.MatchNotified
            .ExpectedDate = vobjSource.ExpectedDate
            .ActualDate = vobjSource.ActualDate
            .StillBirth = vobjSource.StillBirth
            .NotifiedLeaveStart = vobjSource.NotifiedLeaveStart
            .SPPStop = vobjSource.SPPStop
            .BasicAdjustment = vobjSource.BasicAdjustment
            .AverageWeeklyEarnings = vobjSource.AverageWeeklyEarnings
            .SC3Provided = vobjSource.SC3Provided
            .LEL = vobjSource.LEL
        End With

    End Sub

    ''' <summary>
    ''' Copies an employee's SharedPL record. FKPartnerDetails must match a PKPartnerDetails copied
    ''' by CopySourceToTargetPartnerDetails, and FKRTILog is a key of the same kind as the company's
    ''' FKRTILog; both are source values.
    ''' </summary>
    Public Sub CopySourceToTargetEmployeeSharedPL(ByVal vobjSource As RALNOVEL.clsEmployeeSharedPL, ByRef robjTarget As DRADANIX.clsEmployeeSharedPL)

        With robjTarget
            .PKEmployeeSharedPL = vobjSource.PKEmployeeSharedPL
            .FKEmployee = vobjSource.FKEmployee
            .FKPartnerDetails = vobjSource.FKPartnerDetails
            .FKRTILog = vobjSource.FKRTILog
            .LeaveStartDate = vobjSource.LeaveStartDate
            .LeaveStopDate = vobjSource.LeaveStopDate
        End With

    End Sub

    ''' <summary>
    ''' Copies the FBI registration: agent ID, sender ID, authentication value, contact key and
    ''' sender look-up key. Migrate loads the target side with SelectTargetFBIRegistrationRecords
    ''' before ProcessFBIRegistration runs.
    ''' </summary>
    Public Sub CopySourceToTargetFBIRegistration(ByVal vobjSource As RALNOVEL.clsFBIRegistration, ByRef robjTarget As DRADANIX.clsFBIRegistration)

        With robjTarget
            .PKFBIRegistration = vobjSource.PKFBIRegistration
            .AgentID = vobjSource.AgentID
            .AuthenicationValue = vobjSource.AuthenicationValue
            .SenderId = vobjSource.SenderId
            .FKContact = vobjSource.FKContact
            .FKLUSender = vobjSource.FKLUSender
        End With

    End Sub

    ''' <summary>
    ''' Copies a general ledger entry of a company, with its Modifiable flag. The AdditionDeduction,
    ''' EmployeeAdditionDeduction and PensionFund copies refer to it through FKGeneralLedger.
    ''' </summary>
    Public Sub CopySourceToTargetGeneralLedger(ByVal vobjSource As RALNOVEL.clsGeneralLedger, ByRef robjTarget As DRADANIX.clsGeneralLedger)

        With robjTarget
            .PKGeneralLedger = vobjSource.PKGeneralLedger
            .GLCode = vobjSource.GLCode
            .Modifiable = vobjSource.Modifiable
            .FKCompany = vobjSource.FKCompany
            .GLDescription = vobjSource.GLDescription
        End With

    End Sub

    ''' <summary>
    ''' Copies a bank look-up entry, its sort code and its name. BankAccount rows point to it
    ''' through FKLUBank.
    ''' </summary>
    Public Sub CopySourceToTargetLUBank(ByVal vobjSource As RALNOVEL.clsLUBank, ByRef robjTarget As DRADANIX.clsLUBank)

        With robjTarget
            .PKLUBank = vobjSource.PKLUBank
            .BankSortCode = vobjSource.BankSortCode
            .BankName = vobjSource.BankName
        End With

    End Sub

    ''' <summary>
    ''' Copies a title look-up entry. The Contact, AEContact and Employee copies point to it through
    ''' FKLUTitle. Migrate runs ProcessLUTitles before ProcessUsers and long before
    ''' ProcessCompanies.
    ''' </summary>
    Public Sub CopySourceToTargetLUTitle(ByVal vobjSource As RALNOVEL.clsLUTitle, ByRef robjTarget As DRADANIX.clsLUTitle)

        With robjTarget
            .PKLUTitle = vobjSource.PKLUTitle
            .SortOrder = vobjSource.SortOrder
            .Modifiable = vobjSource.Modifiable
            .Title = vobjSource.Title
            .Gender = vobjSource.Gender
        End With

    End Sub

    ''' <summary>
    ''' Copies a look-up entry that the Employee copy points to through FKLUVPDBName. Migrate calls
    ''' ProcessLUVPDBNames right after ProcessLUTitles.
    ''' </summary>
    Public Sub CopySourceToTargetLUVPDBName(ByVal vobjSource As RALNOVEL.clsLUVPDBName, ByRef robjTarget As DRADANIX.clsLUVPDBName)

        With robjTarget
            .PKLUVPDBName = vobjSource.PKLUVPDBName
            .SortOrder = vobjSource.SortOrder
            .VPDBName = vobjSource.VPDBName
        End With

    End Sub

    ''' <summary>
    ''' Copies a location of a company. The Employee copy points to it through FKLocation.
    ''' </summary>
    Public Sub CopySourceToTargetLocation(ByVal vobjSource As RALNOVEL.clsLocation, ByRef robjTarget As DRADANIX.clsLocation)

        With robjTarget
            .PKLocation = vobjSource.PKLocation
            .FKCompany = vobjSource.FKCompany
            .LocationName = vobjSource.LocationName
        End With

    End Sub

    ''' <summary>
    ''' Only the key and the employee key are set. Any other field of the target object keeps its
    ''' prior value.
    ''' </summary>
    Public Sub CopySourceToTargetPartnerDetails(ByVal vobjSource As RALNOVEL.clsPartnerDetails, ByRef robjTarget As DRADANIX.clsPartnerDetails)

        With robjTarget
            .PKPartnerDetails = vobjSource.PKPartnerDetails
            .FKEmployee = vobjSource.FKEmployee
        End With

    End Sub

    ''' <summary>
    ''' Copies a pay history entry. This class names its frequency key FKPayFrequency, not
    ''' FKLUPayFrequency as elsewhere, and the pay date is carried unchanged.
    ''' </summary>
    Public Sub CopySourceToTargetPayHistory(ByVal vobjSource As RALNOVEL.clsPayHistory, ByRef robjTarget As DRADANIX.clsPayHistory)

        With robjTarget
            .PKPayHistory = vobjSource.PKPayHistory
            .FKEmployee = vobjSource.FKEmployee
            .FKPayFrequency = vobjSource.FKPayFrequency
            .PayDate = vobjSource.PayDate
        End With

    End Sub

    ''' <summary>
    ''' Copies a payment source together with its portal keys, its portal status and its
    ''' NESTPaymentSourceReference. The Employee, EmployeePensionFund, PensionFund and
    ''' clsCompanyPensionFundDetail all hold an FKPaymentSource of this kind.
    ''' </summary>
    Public Sub CopySourceToTargetPaymentSource(ByVal vobjSource As RALNOVEL.clsPaymentSource, ByRef robjTarget As DRADANIX.clsPaymentSource)

        With robjTarget
            .PKPaymentSource = vobjSource.PKPaymentSource
            .FKCompany = vobjSource.FKCompany
            .PaymentSource = vobjSource.PaymentSource
            .WPKPortalPaymentSource = vobjSource.WPKPortalPaymentSource
            .WFKCompany = vobjSource.WFKCompany
            .enmPortalStatus = vobjSource.enmPortalStatus
            .NESTPaymentSourceReference = vobjSource.NESTPaymentSourceReference
        End With

    End Sub

    ''' <summary>
    ''' Copies a pension export definition; the SQLFrom text passes through verbatim. Migrate calls
    ''' ProcessPensionExport, then reloads the target pension exports with
    ''' SelectTargetPensionExportRecords, and only then processes the detail rows that refer to
    ''' these exports.
    ''' </summary>
    Public Sub CopySourceToTargetPensionExport(ByVal vobjSource As RALNOVEL.clsPensionExport, ByRef robjTarget As DRADANIX.clsPensionExport)

        With robjTarget
            .PKPensionExport = vobjSource.PKPensionExport
            .FileDefinitionName = vobjSource.FileDefinitionName
            .FKBeneficiary = vobjSource.FKBeneficiary
            .DefinitionName = vobjSource.DefinitionName
            .SQLFrom = vobjSource.SQLFrom
        End With

    End Sub

    ''' <summary>
    ''' Copies one column of a pension export: ColumnName, RowOrder and its keys to export, field
    ''' and group. Migrate loads the target pension export fields and groups at the start, before
    ''' ProcessPensionExportDetail runs.
    ''' </summary>
    Public Sub CopySourceToTargetPensionExportDetail(ByVal vobjSource As RALNOVEL.clsPensionExportDetail, ByRef robjTarget As DRADANIX.clsPensionExportDetail)

        With robjTarget
            .PKPensionExportDetail = vobjSource.PKPensionExportDetail
            .ColumnName = vobjSource.ColumnName
            .RowOrder = vobjSource.RowOrder
            .FKPensionExport = vobjSource.FKPensionExport
            .FKPensionExportField = vobjSource.FKPensionExportField
            .FKPensionExportGroup = vobjSource.FKPensionExportGroup
        End With

    End Sub

    ''' <summary>
    ''' Copies a pension fund: scheme codes, calculation options, contribution rates and limits,
    ''' auto-enrolment settings, portal and provider fields, and its keys to group, beneficiary,
    ''' company, ledger and payment source. Migrate loads the target beneficiaries with
    ''' SelectTargetBeneficiaryRecords before any of this runs.
    ''' </summary>
    Public Sub CopySourceToTargetPensionFund(ByVal vobjSource As RALNOVEL.clsPensionFund, ByRef robjTarget As DRADANIX.clsPensionFund)

        With robjTarget
            .PKPensionFund = vobjSource.PKPensionFund
            .ECONSCONSelection = vobjSource.ECONSCONSelection
            .EeCalcBetweenLELandUEL = vobjSource.EeCalcBetweenLELandUEL
            .ErCalcBetweenLELandUEL = vobjSource.ErCalcBetweenLELandUEL
            .ErPaysEeNIRebate = vobjSource.ErPaysEeNIRebate
            .IRAPP = vobjSource.IRAPP
            .SCONCOMP = vobjSource.SCONCOMP
            .SCONCOMPSuffix = vobjSource.SCONCOMPSuffix
            .SCONCOSR = vobjSource.SCONCOSR
            .SCONCOSRSuffix = vobjSource.SCONCOSRSuffix
            .FKAEGroup = vobjSource.FKAEGroup
            .FKBeneficiary = vobjSource.FKBeneficiary
            .FKCompany = vobjSource.FKCompany
            .FKGeneralLedger = vobjSource.FKGeneralLedger
            .FKPaymentSource = vobjSource.FKPaymentSource
            .DefaultAEPension = vobjSource.DefaultAEPension
            .ERNISavingIncluded = vobjSource.ERNISavingIncluded
            .EmployeeCalcBetweenAELowerAndUpper = vobjSource.EmployeeCalcBetweenAELowerAndUpper
            .ErCalcBetweenAELowerAndUpper = vobjSource.ErCalcBetweenAELowerAndUpper
            ' MaxContribution and MaximumContribution are copied as two separate fields, and no
            ' relation between them is enforced.
            .MaxContribution = vobjSource.MaxContribution
            .NetPayArrangement = vobjSource.NetPayArrangement
            .PapdisFormat = vobjSource.PapdisFormat
            .QualifyingScheme = vobjSource.QualifyingScheme
            .SalaryExchange = vobjSource.SalaryExchange
            .SelfCertified = vobjSource.SelfCertified
            .EePercentage = vobjSource.EePercentage
            .ErNICReinvestment = vobjSource.ErNICReinvestment
            .ErPercentage = vobjSource.ErPercentage
            .MaximumContribution = vobjSource.MaximumContribution
            .MinEEContribution = vobjSource.MinEEContribution
            .MinTotalContribution = vobjSource.MinTotalContribution
            .AEPensionType = vobjSource.AEPensionType
            .WPKPensionFund = vobjSource.WPKPensionFund
            .enmPortalRowStatus = vobjSource.enmPortalRowStatus
            .NOWERCode = vobjSource.NOWERCode
            .NOWPayCode = vobjSource.NOWPayCode
            .NOWSchemeCode = vobjSource.NOWSchemeCode
            .PensionFundName = vobjSource.PensionFundName
            .SchemeRef = vobjSource.SchemeRef
            .UsePensionProviderAPI = vobjSource.UsePensionProviderAPI
            .enmPaymentStatus = vobjSource.enmPaymentStatus
            .AcknowledgementID = vobjSource.AcknowledgementID
            .PensionSync = vobjSource.PensionSync
            .NESTGroupReference = vobjSource.NESTGroupReference
        End With

    End Sub

    ''' <summary>
    ''' Copies a printer's device name and printer name. Migrate reads the source printers into its
    ''' own collection, runs ProcessPrinters, and then passes the source and target printers
    ''' together to ProcessUserReportPrinter and ProcessPrinterReports.
    ''' </summary>
    Public Sub CopySourceToTargetPrinter(ByVal vobjSource As RALNOVEL.clsPrinter, ByRef robjTarget As DRADANIX.clsPrinter)

        With robjTarget
            .PKPrinter = vobjSource.PKPrinter
            .DeviceName = vobjSource.DeviceName
            .PrinterName = vobjSource.PrinterName
        End With

    End Sub

    ''' <summary>
    ''' Copies the registration: the licence expiry date, the registration company and name, and the
    ''' four PIN groups. ProcessRegistration is the first record step in Migrate, and it also
    ''' returns the variant name that ProcessConfiguration receives.
    ''' </summary>
    Public Sub CopySourceToTargetRegistration(ByVal vobjSource As RALNOVEL.clsRegistration, ByRef robjTarget As DRADANIX.clsRegistration)

        With robjTarget
            .PKRegistration = vobjSource.PKRegistration
            .LicenseExpiryDate = vobjSource.LicenseExpiryDate
            .RegistrationCompany = vobjSource.RegistrationCompany
            .RegistrationPINGroup1 = vobjSource.RegistrationPINGroup1
            .RegistrationPINGroup2 = vobjSource.RegistrationPINGroup2
            .RegistrationPINGroup3 = vobjSource.RegistrationPINGroup3
            .RegistrationPINGroup4 = vobjSource.RegistrationPINGroup4
            .RegistrationName = vobjSource.RegistrationName
        End With

    End Sub

    ''' <summary>
    ''' Copies a link between a company and a report. FKReport points into the report table, whose
    ''' target side Migrate loads with SelectTargetReportRecords.
    ''' </summary>
    Public Sub CopySourceToTargetReportDeptDivLoc(ByVal vobjSource As RALNOVEL.clsReportDeptDivLoc, ByRef robjTarget As DRADANIX.clsReportDeptDivLoc)

        With robjTarget
            .PKReportDeptDivLoc = vobjSource.PKReportDeptDivLoc
            .FKCompany = vobjSource.FKCompany
            .FKReport = vobjSource.FKReport
        End With

    End Sub

    ''' <summary>
    ''' Copies a user. FKCompany, FKCurrentSection and FKEmployee are carried as source keys;
    ''' FKCurrentSection is a section key of the kind that Migrate maps through
    ''' IdentifyTargetSectionPK.
    ''' </summary>
    Public Sub CopySourceToTargetUser(ByVal vobjSource As RALNOVEL.clsUser, ByRef robjTarget As DRADANIX.clsUser)

        With robjTarget
            .PKUser = vobjSource.PKUser
            .HideXMLMsg = vobjSource.HideXMLMsg
            .RTIUIEnabled = vobjSource.RTIUIEnabled
            .FKCompany = vobjSource.FKCompany
            .FKCurrentSection = vobjSource.FKCurrentSection
            .FKEmployee = vobjSource.FKEmployee
            .Supervisor = vobjSource.Supervisor
            .UserName = vobjSource.UserName
            .FirstName = vobjSource.FirstName
            .LastName = vobjSource.LastName
            .Password = vobjSource.Password
        End With

    End Sub

    ''' <summary>
    ''' Copies the rights one user has on one company, and the RTI actions after P32 and after
    ''' payslips. FKUser and FKCompany are source keys that match the copied PKUser and PKCompany
    ''' only while both still hold source values.
    ''' </summary>
    Public Sub CopySourceToTargetUserCompany(ByVal vobjSource As RALNOVEL.clsUserCompany, ByRef robjTarget As DRADANIX.clsUserCompany)

        With robjTarget
            .PKUserCompany = vobjSource.PKUserCompany
            .RTIActionAfterP32 = vobjSource.RTIActionAfterP32
            .RTIActionAfterPayslip = vobjSource.RTIActionAfterPayslip
            .FKCompany = vobjSource.FKCompany
            .FKUser = vobjSource.FKUser
            .CompanyEdit = vobjSource.CompanyEdit
            .CompanyView = vobjSource.CompanyView
            .EmployeeBackProcess = vobjSource.EmployeeBackProcess
            .EmployeeDelete = vobjSource.EmployeeDelete
            .EmployeeEdit = vobjSource.EmployeeEdit
            .EmployeeView = vobjSource.EmployeeView
        End With

    End Sub

End Module
