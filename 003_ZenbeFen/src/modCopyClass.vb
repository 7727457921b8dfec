''' <summary>
''' The field copies of the migration: each CopySourceToTarget<Entity> copies every field that the
''' source (2015/16) entity and the target (2016/17) entity both hold, keys included, from the
''' source object onto the target object. The callers then set the keys and the fields that the new
''' year changes.
''' </summary>
Module modCopyClass

    Public Sub CopySourceToTargetAEContact(ByVal vobjSource As RALNOVEL.clsAEContact, ByRef robjTarget As DRADANIX.clsAEContact)

        With robjTarget
            .PKAEContact = vobjSource.PKAEContact
            .FKCompany = vobjSource.FKCompany
            .FKLUTitle = vobjSource.FKLUTitle
            .Forename = vobjSource.Forename
            .Surname = vobjSource.Surname
        End With

    End Sub

    Public Sub CopySourceToTargetAEGroup(ByVal vobjSource As RALNOVEL.clsAEGroup, ByRef robjTarget As DRADANIX.clsAEGroup)

        With robjTarget
            .PKAEGroup = vobjSource.PKAEGroup
            .FKCompany = vobjSource.FKCompany
            .AEGroup = vobjSource.AEGroup
        End With

    End Sub

    Public Sub CopySourceToTargetAdditionDeduction(ByVal vobjSource As RALNOVEL.clsAdditionDeduction, ByRef robjTarget As DRADANIX.clsAdditionDeduction)

        With robjTarget
            .PKAdditionDeduction = vobjSource.PKAdditionDeduction
            .FKCompany = vobjSource.FKCompany
            .FKDepartment = vobjSource.FKDepartment
            .FKGeneralLedger = vobjSource.FKGeneralLedger
            .Addition = vobjSource.Addition
            .BACSDeduction = vobjSource.BACSDeduction
            .Description = vobjSource.Description
        End With

    End Sub

    Public Sub CopySourceToTargetBankAccount(ByVal vobjSource As RALNOVEL.clsBankAccount, ByRef robjTarget As DRADANIX.clsBankAccount)

        With robjTarget
            .PKBankAccount = vobjSource.PKBankAccount
            .FKLUBank = vobjSource.FKLUBank
            .BankAccountName = vobjSource.BankAccountName
            .BankAccountNo = vobjSource.BankAccountNo
        End With

    End Sub

    Public Sub CopySourceToTargetCompany(ByVal vobjSource As RALNOVEL.clsCompany, ByRef robjTarget As DRADANIX.clsCompany)

        With robjTarget
            .PKCompany = vobjSource.PKCompany
            .NextThreeYearAnniversary = vobjSource.NextThreeYearAnniversary
            .ReEnrolmentDate = vobjSource.ReEnrolmentDate
            .FKBankAccount = vobjSource.FKBankAccount
            .FKLUPayFrequency = vobjSource.FKLUPayFrequency
            .FKLUBACSFileFormat = vobjSource.FKLUBACSFileFormat
            .FKContact = vobjSource.FKContact
            .FKPayslipReport = vobjSource.FKPayslipReport
            .CompanyName = vobjSource.CompanyName
            .TaxRef = vobjSource.TaxRef
            .NICMethod = vobjSource.NICMethod
            .CalculationType = vobjSource.CalculationType
            .PayPeriodsAccepted = vobjSource.PayPeriodsAccepted
            .Closed = vobjSource.Closed
            .Locked = vobjSource.Locked
            .TaxCodesUplifted = vobjSource.TaxCodesUplifted
            .MigrationToNextTaxYear = vobjSource.MigrationToNextTaxYear
            .ECON = vobjSource.ECON
            .ECONSuffix = vobjSource.ECONSuffix
            .ECONSchemeType = vobjSource.ECONSchemeType
            .LockedBy = vobjSource.LockedBy
            .HolidayGPPer = vobjSource.HolidayGPPer
            .ShowHolidayCredits = vobjSource.ShowHolidayCredits
            .FKTaxDistrict = vobjSource.FKTaxDistrict
            .SenderId = vobjSource.SenderId
            .ClientNumber = vobjSource.ClientNumber
            .FontSize = vobjSource.FontSize
            .FKSection = vobjSource.FKSection
            .AccountOfficeRef = vobjSource.AccountOfficeRef
            .CessationDate = vobjSource.CessationDate
            .EOYCorreleationID = vobjSource.EOYCorreleationID
            .EOYStatus = vobjSource.EOYStatus
            .EOYP35PartCorreleationID = vobjSource.EOYP35PartCorreleationID
            .EOYP35PartStatus = vobjSource.EOYP35PartStatus
            .EOYP14PartCorreleationID = vobjSource.EOYP14PartCorreleationID
            .EOYP14PartStatus = vobjSource.EOYP14PartStatus
            .EOYError = vobjSource.EOYError
            .EOYP35PartError = vobjSource.EOYP35PartError
            .EOYP14PartError = vobjSource.EOYP14PartError
            .UserDefinedLabel1 = vobjSource.UserDefinedLabel1
            .UserDefinedLabel2 = vobjSource.UserDefinedLabel2
            .UserDefinedLabel3 = vobjSource.UserDefinedLabel3
            .UserDefinedLabel4 = vobjSource.UserDefinedLabel4
            .UserDefinedLabel5 = vobjSource.UserDefinedLabel5
            .PayFreqMigrated = vobjSource.PayFreqMigrated
            .TargetPK = vobjSource.TargetPK
            .RTIEnabled = vobjSource.RTIEnabled
            .FKRTILog = vobjSource.FKRTILog
            .RTIOnboarded = vobjSource.RTIOnboarded
            .NormalHoursWorked = vobjSource.NormalHoursWorked
            .FKLUPaymentMethod = vobjSource.FKLUPaymentMethod
            .FKLUPensionSchemeType = vobjSource.FKLUPensionSchemeType
            .FKLUNICode = vobjSource.FKLUNICode
            .TotalDue = vobjSource.TotalDue
            .EOYTotalSSPRecovery = vobjSource.EOYTotalSSPRecovery
            .FKContactBureau = vobjSource.FKContactBureau
            .DutyStart = vobjSource.DutyStart
            .AllowTalmevikToAssessWorkers = vobjSource.AllowTalmevikToAssessWorkers
            .FKAEPensionSchemeType = vobjSource.FKAEPensionSchemeType
            .ThreeYearAnniversary = vobjSource.ThreeYearAnniversary
            .COTAXUTR = vobjSource.COTAXUTR
            .FKBankAccountHMRC = vobjSource.FKBankAccountHMRC
            .MicroEmployerTempRelaxation = vobjSource.MicroEmployerTempRelaxation
            .PRPalignedToTaxperiod = vobjSource.PRPalignedToTaxperiod
            .BFEmpAllowance = vobjSource.BFEmpAllowance
            .EASetAndEPSSubmittedPeriod = vobjSource.EASetAndEPSSubmittedPeriod
            .LastDateOfReportedInactivity = vobjSource.LastDateOfReportedInactivity
            .EABroughtForwardPeriod = vobjSource.EABroughtForwardPeriod
            .enmPayPeriodPRPType = vobjSource.enmPayPeriodPRPType
        End With

    End Sub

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

    Public Sub CopySourceToTargetCompanyAutomatedReport(ByVal vobjSource As RALNOVEL.clsCompanyAutomatedReport, ByRef robjTarget As DRADANIX.clsCompanyAutomatedReport)

        With robjTarget
            .PKCompanyAutomatedReport = vobjSource.PKCompanyAutomatedReport
            .ReportNumber = vobjSource.ReportNumber
            .FKCompany = vobjSource.FKCompany
        End With

    End Sub

    Public Sub CopySourceToTargetCompanyExtension(ByVal vobjSource As RALNOVEL.clsCompanyExtension, ByRef robjTarget As DRADANIX.clsCompanyExtension)

        With robjTarget
            .PKCompanyExtension = vobjSource.PKCompanyExtension
            .AutoRepPayPeriod = vobjSource.AutoRepPayPeriod
            .ContractorUTR = vobjSource.ContractorUTR
            .NextCISDue = vobjSource.NextCISDue
            .FKCompany = vobjSource.FKCompany
        End With

    End Sub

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
            .FKContact = vobjSource.FKContact
            .FKLUBACSFileFormat = vobjSource.FKLUBACSFileFormat
            .FKLUNICode = vobjSource.FKLUNICode
            .FKLUPayFrequency = vobjSource.FKLUPayFrequency
            .FKLUPaymentMethod = vobjSource.FKLUPaymentMethod
            .FKPayslipReport = vobjSource.FKPayslipReport
            .FKTaxDistrict = vobjSource.FKTaxDistrict
        End With

    End Sub

    Public Sub CopySourceToTargetDefaultUserManagement(ByVal vobjSource As RALNOVEL.clsDefaultUserManagement, ByRef robjTarget As DRADANIX.clsDefaultUserManagement)

        With robjTarget
            .PKDefaultUserManagement = vobjSource.PKDefaultUserManagement
        End With

    End Sub

    Public Sub CopySourceToTargetDepartment(ByVal vobjSource As RALNOVEL.clsDepartment, ByRef robjTarget As DRADANIX.clsDepartment)

        With robjTarget
            .PKDepartment = vobjSource.PKDepartment
            .ShortCode = vobjSource.ShortCode
            .FKCompany = vobjSource.FKCompany
            .DepartmentName = vobjSource.DepartmentName
        End With

    End Sub

    Public Sub CopySourceToTargetDepartmentCosting(ByVal vobjSource As RALNOVEL.clsDepartmentCosting, ByRef robjTarget As DRADANIX.clsDepartmentCosting)

        With robjTarget
            .PKDepartmentCosting = vobjSource.PKDepartmentCosting
            .FKDepartment = vobjSource.FKDepartment
            .FKEmployee = vobjSource.FKEmployee
        End With

    End Sub

    Public Sub CopySourceToTargetDivision(ByVal vobjSource As RALNOVEL.clsDivision, ByRef robjTarget As DRADANIX.clsDivision)

        With robjTarget
            .PKDivision = vobjSource.PKDivision
            .FKCompany = vobjSource.FKCompany
            .DivisionName = vobjSource.DivisionName
        End With

    End Sub

    Public Sub CopySourceToTargetEmployee(ByVal vobjSource As RALNOVEL.clsEmployee, ByRef robjTarget As DRADANIX.clsEmployee)

        With robjTarget
            .PKEmployee = vobjSource.PKEmployee
            .CurTaxAtWM = vobjSource.CurTaxAtWM
            .CurTaxPeriodWM = vobjSource.CurTaxPeriodWM
            .FPSSubmitted = vobjSource.FPSSubmitted
            .LastPayStatus = vobjSource.LastPayStatus
            .LastPayWM = vobjSource.LastPayWM
            .LastPIWDate = vobjSource.LastPIWDate
            .LastTaxWM = vobjSource.LastTaxWM
            .Locked = vobjSource.Locked
            .LockedBy = vobjSource.LockedBy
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
            .FKAEGroup = vobjSource.FKAEGroup
            .FKBankAccount = vobjSource.FKBankAccount
            .FKCompany = vobjSource.FKCompany
            .FKDepartment = vobjSource.FKDepartment
            .FKDivision = vobjSource.FKDivision
            .FKLUNICode = vobjSource.FKLUNICode
            .FKLUPayFrequency = vobjSource.FKLUPayFrequency
            .FKLUPaymentMethod = vobjSource.FKLUPaymentMethod
            .FKLUPayrollStatus = vobjSource.FKLUPayrollStatus
            .FKLUTitle = vobjSource.FKLUTitle
            .FKLUVPDBName = vobjSource.FKLUVPDBName
            .FKLocation = vobjSource.FKLocation
            .FKPaymentSource = vobjSource.FKPaymentSource
            .ActiveAEPension = vobjSource.ActiveAEPension
            .CumulativeTaxBasis = vobjSource.CumulativeTaxBasis
            .IrregularPayment = vobjSource.IrregularPayment
            .QPayMode = vobjSource.QPayMode
            .Salaried = vobjSource.Salaried
            .StudentLoan = vobjSource.StudentLoan
            .P45GP = vobjSource.P45GP
            .P45Tax = vobjSource.P45Tax
            .PayRate = vobjSource.PayRate
            .Salary = vobjSource.Salary
            .StdHours = vobjSource.StdHours
            .ContractualEnrolment = vobjSource.ContractualEnrolment
            .DirectorDate = vobjSource.DirectorDate
            .JobholderOptOut = vobjSource.JobholderOptOut
            .JoinDate = vobjSource.JoinDate
            .OptInEnrolment = vobjSource.OptInEnrolment
            .WorkerPostponeDate = vobjSource.WorkerPostponeDate
            .CurTaxCode = vobjSource.CurTaxCode
            .Forenames = vobjSource.Forenames
            .IRPRNumber = vobjSource.IRPRNumber
            .NormalHoursWorked = vobjSource.NormalHoursWorked
            .StaffNo = vobjSource.StaffNo
            .Surname = vobjSource.Surname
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
        End With

    End Sub

    Public Sub CopySourceToTargetEmployeePensionFund(ByVal vobjSource As RALNOVEL.clsEmployeePensionFund, ByRef robjTarget As DRADANIX.clsEmployeePensionFund)

        With robjTarget
            .PKEmployeePensionFund = vobjSource.PKEmployeePensionFund
            .FKAEGroup = vobjSource.FKAEGroup
            .FKEmployee = vobjSource.FKEmployee
            .FKLUPensionSchemeType = vobjSource.FKLUPensionSchemeType
            .FKPaymentSource = vobjSource.FKPaymentSource
            .FKPensionFund = vobjSource.FKPensionFund
            .AEPension = vobjSource.AEPension
            .Limits = vobjSource.Limits
            .PensionEndDate = vobjSource.PensionEndDate
        End With

    End Sub

    Public Sub CopySourceToTargetEmployeeSAP(ByVal vobjSource As RALNOVEL.clsEmployeeSAP, ByRef robjTarget As DRADANIX.clsEmployeeSAP)

        With robjTarget
            .PKEmployeeSAP = vobjSource.PKEmployeeSAP
            .FKEmployee = vobjSource.FKEmployee
            .NotifiedLeaveStart = vobjSource.NotifiedLeaveStart
            .SAPStop = vobjSource.SAPStop
        End With

    End Sub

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

    Public Sub CopySourceToTargetFBIRegistration(ByVal vobjSource As RALNOVEL.clsFBIRegistration, ByRef robjTarget As DRADANIX.clsFBIRegistration)

        With robjTarget
            .PKFBIRegistration = vobjSource.PKFBIRegistration
            .AgentID = vobjSource.AgentID
            .AuthenicationValue = vobjSource.AuthenicationValue
            .SenderId = vobjSource.SenderId
            .FKContact = vobjSource.FKContact
        End With

    End Sub

    Public Sub CopySourceToTargetGeneralLedger(ByVal vobjSource As RALNOVEL.clsGeneralLedger, ByRef robjTarget As DRADANIX.clsGeneralLedger)

        With robjTarget
            .PKGeneralLedger = vobjSource.PKGeneralLedger
            .GLCode = vobjSource.GLCode
            .Modifiable = vobjSource.Modifiable
            .FKCompany = vobjSource.FKCompany
            .GLDescription = vobjSource.GLDescription
        End With

    End Sub

    Public Sub CopySourceToTargetLUBank(ByVal vobjSource As RALNOVEL.clsLUBank, ByRef robjTarget As DRADANIX.clsLUBank)

        With robjTarget
            .PKLUBank = vobjSource.PKLUBank
            .BankSortCode = vobjSource.BankSortCode
        End With

    End Sub

    Public Sub CopySourceToTargetLUTitle(ByVal vobjSource As RALNOVEL.clsLUTitle, ByRef robjTarget As DRADANIX.clsLUTitle)

        With robjTarget
            .PKLUTitle = vobjSource.PKLUTitle
            .SortOrder = vobjSource.SortOrder
            .Modifiable = vobjSource.Modifiable
            .Title = vobjSource.Title
            .Gender = vobjSource.Gender
        End With

    End Sub

    Public Sub CopySourceToTargetLUVPDBName(ByVal vobjSource As RALNOVEL.clsLUVPDBName, ByRef robjTarget As DRADANIX.clsLUVPDBName)

        With robjTarget
            .PKLUVPDBName = vobjSource.PKLUVPDBName
            .SortOrder = vobjSource.SortOrder
            .VPDBName = vobjSource.VPDBName
        End With

    End Sub

    Public Sub CopySourceToTargetLocation(ByVal vobjSource As RALNOVEL.clsLocation, ByRef robjTarget As DRADANIX.clsLocation)

        With robjTarget
            .PKLocation = vobjSource.PKLocation
            .FKCompany = vobjSource.FKCompany
            .LocationName = vobjSource.LocationName
        End With

    End Sub

    Public Sub CopySourceToTargetPartnerDetails(ByVal vobjSource As RALNOVEL.clsPartnerDetails, ByRef robjTarget As DRADANIX.clsPartnerDetails)

        With robjTarget
            .PKPartnerDetails = vobjSource.PKPartnerDetails
            .FKEmployee = vobjSource.FKEmployee
        End With

    End Sub

    Public Sub CopySourceToTargetPayHistory(ByVal vobjSource As RALNOVEL.clsPayHistory, ByRef robjTarget As DRADANIX.clsPayHistory)

        With robjTarget
            .PKPayHistory = vobjSource.PKPayHistory
            .FKEmployee = vobjSource.FKEmployee
            .FKPayFrequency = vobjSource.FKPayFrequency
        End With

    End Sub

    Public Sub CopySourceToTargetPaymentSource(ByVal vobjSource As RALNOVEL.clsPaymentSource, ByRef robjTarget As DRADANIX.clsPaymentSource)

        With robjTarget
            .PKPaymentSource = vobjSource.PKPaymentSource
            .FKCompany = vobjSource.FKCompany
            .PaymentSource = vobjSource.PaymentSource
        End With

    End Sub

    Public Sub CopySourceToTargetPensionExport(ByVal vobjSource As RALNOVEL.clsPensionExport, ByRef robjTarget As DRADANIX.clsPensionExport)

        With robjTarget
            .PKPensionExport = vobjSource.PKPensionExport
            .FileDefinitionName = vobjSource.FileDefinitionName
            .FKBeneficiary = vobjSource.FKBeneficiary
        End With

    End Sub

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
            .PensionFundName = vobjSource.PensionFundName
        End With

    End Sub

    Public Sub CopySourceToTargetPrinter(ByVal vobjSource As RALNOVEL.clsPrinter, ByRef robjTarget As DRADANIX.clsPrinter)

        With robjTarget
            .PKPrinter = vobjSource.PKPrinter
            .DeviceName = vobjSource.DeviceName
        End With

    End Sub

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

    Public Sub CopySourceToTargetReportDeptDivLoc(ByVal vobjSource As RALNOVEL.clsReportDeptDivLoc, ByRef robjTarget As DRADANIX.clsReportDeptDivLoc)

        With robjTarget
            .PKReportDeptDivLoc = vobjSource.PKReportDeptDivLoc
            .FKCompany = vobjSource.FKCompany
        End With

    End Sub

    Public Sub CopySourceToTargetUser(ByVal vobjSource As RALNOVEL.clsUser, ByRef robjTarget As DRADANIX.clsUser)

        With robjTarget
            .PKUser = vobjSource.PKUser
            .HideXMLMsg = vobjSource.HideXMLMsg
            .RTIUIEnabled = vobjSource.RTIUIEnabled
            .Supervisor = vobjSource.Supervisor
            .UserName = vobjSource.UserName
        End With

    End Sub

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
