Imports System.Data.SqlClient

Partial Module modProcessing

  ''' <summary>
  ''' Migrates one company from the source tax year into the target. When a first run has already
  ''' created the company for another pay frequency, it reuses that target company and reruns only
  ''' the per-frequency parts. It returns False when company periods or employees fail.
  ''' </summary>
  Public Function ProcessCompany(ByVal vobjCompany As RALNOVEL.clsCompany, ByVal vstrPayFreqMigrate As String, ByVal vblnCompanyAlreadyExists As Boolean, ByVal vblnRTIEnabled As Boolean) As Boolean
    'ProcessCompany routine migrates a company

    Const mstrModule As String = ".ProcessCompany"

    Dim objCompany As New RALNOVEL.clsCompany
    Dim objSourceCompanyMonths As New RALNOVEL.clsCompanyMonths
    Dim objSourceCompanyWeeks As New RALNOVEL.clsCompanyWeeks
    Dim objSourceCompanyTwoWeeks As New RALNOVEL.clsCompanyTwoWeeks
    Dim objSourceCompanyFourWeeks As New RALNOVEL.clsCompanyFourWeeks
    Dim objSourceCompanyExtension As RALNOVEL.clsCompanyExtension
    Dim objSourceCompanyTwoWeek As New RALNOVEL.clsCompanyTwoWeek
    Dim objSourceCompanyFourWeek As New RALNOVEL.clsCompanyFourWeek
    Dim objSourceUserCompanys As New RALNOVEL.clsUserCompanys
    Dim objSourceCompanyExtensions As New RALNOVEL.clsCompanyExtensions
    Dim objTargetCompanyMonths As New DRADANIX.clsCompanyMonths
    Dim objTargetCompanyWeeks As New DRADANIX.clsCompanyWeeks
    Dim objTargetUserCompanys As New DRADANIX.clsUserCompanys
    Dim objTargetCompany As New DRADANIX.clsCompany
    Dim objSourceAEContacts As New RALNOVEL.clsAEContacts
    Dim objTargetAEContacts As New DRADANIX.clsAEContacts
    Dim blnFound As Boolean = False
    Dim objEmployees As New RALNOVEL.clsEmployees
    Dim objEmployee As New RALNOVEL.clsEmployee
    Dim objPensionFunds As DRADANIX.clsPensionFunds
    Dim blnOK As Boolean
    Dim blnUpdateOK As Boolean
    Dim rsTemp As ADODB.Recordset
    Dim objMetaData As New CALDATIX.clsMetaData
    Dim objDataTable As New DataTable
    Dim lngHalfWithLimitsSet, lngHalfWithoutLimitsSet As Integer
    Dim objPensionFund As DRADANIX.clsPensionFund
    Dim lngCompanyPK, lngSourceCompaniesPFPK As Integer
    Dim lngHalfWithLimitNotSet, lngHalfWithoutLimitNotSet As Integer
    Dim lngTotalEmployeesPensionFund As Integer
    Dim lngPKBankAccount As Integer
    Dim lngTaxCodesUplifted As Integer
    Dim lngTargetFKLUNICode As Long
    Dim lngTargetEEPFCoPK As Long
    Dim lngTargetAEPFCoPK As Long
    Dim lngTargetBACSPK As Long
    Dim lngTargetPFPK As Long

    On Error GoTo ErrLabel

    blnOK = True
    gobjGlobalData.CompanyCount += 1
    gfrmMainObject.DisplayProgress()
    gobjGlobalData.CompanyName = vobjCompany.CompanyName
    lngSourceCompaniesPFPK = vobjCompany.PKCompany

    WriteToFile("", True, "")

    'set migrated flag
    Dim strSQL As String
    ' On a first migration of a company that already has a recorded pay frequency, every source
    ' employee of the company is flagged as migrated. This happens before anything is copied.
    If Not vblnCompanyAlreadyExists And vobjCompany.PayFreqMigrated.Length > 0 Then
      Dim sconSource As SqlConnection = New SqlConnection
      Dim strSimpleDBName As String = gobjGlobalData.SourceDBFile.Replace(".mdf", "")

      'connect to source database
      If Connect(sconSource, gobjGlobalData.UseSQLServerAuthentication, gobjGlobalData.SourceDataSource, strSimpleDBName, gobjGlobalData.SourceUserID) Then
        'source connection built ok
        Dim cmdUpdate As SqlCommand = sconSource.CreateCommand
        cmdUpdate.CommandType = CommandType.Text

        strSQL = "Update tblEmployee set blnMigrationDone = 1 where lngFKCompany = " & lngSourceCompaniesPFPK
        cmdUpdate.CommandText = strSQL
        cmdUpdate.ExecuteNonQuery()

        'tidy up!!
        If sconSource IsNot Nothing Then sconSource.Close()
      End If
    End If

    ' blnFound is True only when the source already records a migrated pay frequency and the
    ' caller says the target company exists. In that case the existing target PK is reused and all
    ' company-level inserts below are skipped.
    If vobjCompany.PayFreqMigrated.Contains("M") Or vobjCompany.PayFreqMigrated.Contains("T") Or vobjCompany.PayFreqMigrated.Contains("F") Or vobjCompany.PayFreqMigrated.Contains("W") Then
      'migrating another paytype for a company so update this company record
      If vblnCompanyAlreadyExists Then
        blnFound = True
        lngCompanyPK = vobjCompany.TargetPK
        objTargetCompany.CompanyName = vobjCompany.CompanyName
      Else
        blnFound = False
      End If
    End If

    'Select the source CompanyMonth records for the company
    SelectSourceCompanyMonths(lngSourceCompaniesPFPK, objSourceCompanyMonths)

    'Select the source CompanyWeek records for the company
    SelectSourceCompanyWeeks(lngSourceCompaniesPFPK, objSourceCompanyWeeks)

    'Select the source CompanyTwoWeek records for the company
    SelectSourceCompanyTwoWeeks(lngSourceCompaniesPFPK, objSourceCompanyTwoWeeks)

    'Select the source CompanyFourWeek records for the company
    SelectSourceCompanyFourWeeks(lngSourceCompaniesPFPK, objSourceCompanyFourWeeks)

    'Select the source department records for the company
    SelectSourceCompanyDepartments(lngSourceCompaniesPFPK)

    'Select the source division records for the company
    SelectSourceCompanyDivisions(lngSourceCompaniesPFPK)

    'Select the source location records for the company
    SelectSourceCompanyLocations(lngSourceCompaniesPFPK)

    'Select the source GL records for the company
    SelectSourceCompanyGLs(lngSourceCompaniesPFPK)

    'Select the source PensionFund records for the company
    SelectSourceCompanyPensionFunds(lngSourceCompaniesPFPK)

    'Select the source AddDed records for the company
    SelectSourceCompanyAdds(lngSourceCompaniesPFPK)
    SelectSourceCompanyDeds(lngSourceCompaniesPFPK)

    'Select the source CompanyStandardGL records for the company
    SelectSourceCompanyStandardGLs(lngSourceCompaniesPFPK)

    'Select the source UserCompany records for the company
    SelectSourceUserCompanys(lngSourceCompaniesPFPK, objSourceUserCompanys)

    'Select the source ReportDeptDivLoc records for the company
    SelectSourceReportDeptDivLoc(lngSourceCompaniesPFPK)

    'Select the source CompanyExtension records for the company
    SelectSourceCompanyExtensions(lngSourceCompaniesPFPK, objSourceCompanyExtensions)

    ' This block runs only the first time the company is migrated, so the target company and its
    ' one-off records are created exactly once.
    If Not blnFound Then
      'company does not exist on a previous run for another pay frequency

      'Insert the target GLCode records
      SelectTargetGLCodeRecords()

      'migrate bank account
      Call ProcessBankAccount(vobjCompany.FKBankAccount, lngPKBankAccount, lngCompanyPK)
      ' Both bank accounts share lngPKBankAccount, so each new key must be copied back before the
      ' next call overwrites it.
      vobjCompany.FKBankAccount = lngPKBankAccount
      Call ProcessBankAccount(vobjCompany.FKBankAccountHMRC, lngPKBankAccount, lngCompanyPK)
      vobjCompany.FKBankAccountHMRC = lngPKBankAccount

      ProcessCompanySection(vobjCompany)

      'Process the CompanyPayFrequency record for the company
      ProcessCompanyPayFrequency(vobjCompany)

      'Process the CompanyBACSFileFormat record for the company
      ProcessCompanyBACSFileFormat(vobjCompany)

      'Process the CompanyContact record for the company
      ProcessCompanyContact(vobjCompany)

      'Process the CompanyContactBureau record for the company
      ProcessCompanyContactBureau(vobjCompany)

      'Process the CompanyPayslipType record for the company
      ProcessCompanyPayslipType(vobjCompany)

      'Process the CompanyTaxDistrict record for the company
      ProcessCompanyTaxDistrict(vobjCompany)

      ' Pay periods are accepted when ClientCode or SearchAllCompaniesForEmployee is set. The Pro
      ' version always accepts them.
      If gobjGlobalData.ClientCode Then
        vobjCompany.PayPeriodsAccepted = True
      Else
        If gobjGlobalData.SearchAllCompaniesForEmployee Then
          vobjCompany.PayPeriodsAccepted = True
        Else
          vobjCompany.PayPeriodsAccepted = False
        End If
      End If
      ' Without the Pro version, user-defined labels and holiday credit settings are cleared so
      ' they do not reach the target.
      If Not gobjGlobalData.ProVersion Then
        vobjCompany.UserDefinedLabel1 = ""
        vobjCompany.UserDefinedLabel2 = ""
        vobjCompany.UserDefinedLabel3 = ""
        vobjCompany.UserDefinedLabel4 = ""
        vobjCompany.UserDefinedLabel5 = ""
        vobjCompany.HolidayGPPer = 0
        vobjCompany.ShowHolidayCredits = False
      Else
        vobjCompany.PayPeriodsAccepted = True
      End If
      vobjCompany.TaxRef = Replace(vobjCompany.TaxRef, " ", "")


      ' A font size of -1 becomes 10.
      If vobjCompany.FontSize = -1 Then vobjCompany.FontSize = 10

      vobjCompany.Locked = False
      vobjCompany.LockedBy = ""


      ' The prior year's settings are copied, then all year-end submission state, totals and RTI
      ' log links are reset so the new year starts clean.
      CopySourceToTargetCompany(vobjCompany, objTargetCompany)
      With objTargetCompany
        .RTIEnabled = True
        .PayFreqMigrated = ""
        .MigrationToNextTaxYear = 0
        .EOYCorreleationID = ""
        .EOYStatus = ""
        .EOYP35PartCorreleationID = ""
        .EOYP35PartStatus = ""
        .EOYP14PartCorreleationID = ""
        .EOYP14PartStatus = ""
        .EOYError = ""
        .EOYP35PartError = ""
        .EOYP14PartError = ""
        .TotalDue = 0
        .EOYTotalSSPRecovery = 0
        .FKRTILog = 0
        .MicroEmployerTempRelaxation = False
        .ECON = ""
        .ECONSchemeType = 0
        .ECONSuffix = ""
        .NICMethod = 0
        Dim objReports As New DRADANIX.clsReports
        ' For calculation type 2, the first payslip report named "Umbrella Payslip" is used. If
        ' none exists, the copied payslip report stays.
        If .CalculationType = 2 Then
          'Umbrella
          Dim objReport As DRADANIX.clsReport
          For Each objReport In gobjGlobalData.TargetReports.CollectionObj
            If objReport.PayslipReport Then
              If objReport.ReportName = "Umbrella Payslip" Then
                .FKPayslipReport = objReport.PKReport
                Exit For
              End If
            End If
          Next
        End If

        ' An empty NormalHoursWorked becomes "D".
        If .NormalHoursWorked = "" Then
          .NormalHoursWorked = "D"
        End If
      End With

      ' Lookup keys are source PKs and must be translated to the matching target PKs before the
      ' insert.
      IdentifyTargetLUNICodePKForCompany(vobjCompany.FKLUNICode, gobjGlobalData.SourceLUNICodes, gobjGlobalData.TargetLUNICodes, lngTargetFKLUNICode, vobjCompany)

      'FKLUNICode are one to one so need to be unique for each company.
      objTargetCompany.FKLUNICode = lngTargetFKLUNICode
      'FKLUPensionSchemeType
      IdentifyTargetLUPensionSchemeTypePK(vobjCompany.FKLUPensionSchemeType, gobjGlobalData.SourceLUPensionSchemeTypes, gobjGlobalData.TargetLUPensionSchemeTypes, lngTargetEEPFCoPK)
      objTargetCompany.FKLUPensionSchemeType = lngTargetEEPFCoPK
      'FKAEPensionSchemeType
      IdentifyTargetLUPensionSchemeTypePK(vobjCompany.FKAEPensionSchemeType, gobjGlobalData.SourceLUPensionSchemeTypes, gobjGlobalData.TargetLUPensionSchemeTypes, lngTargetAEPFCoPK)
      objTargetCompany.FKAEPensionSchemeType = lngTargetAEPFCoPK
      'FKLUPaymentMethod
      IdentifyTargetLUPaymentMethodPK(vobjCompany.FKLUPaymentMethod, gobjGlobalData.SourceLUPaymentMethods, gobjGlobalData.TargetLUPaymentMethods, lngTargetBACSPK, True)
      objTargetCompany.FKLUPaymentMethod = lngTargetBACSPK

      'Pay period start and end dates for the new year are set when the Tax Year rollover has been run
      objTargetCompany.EASetAndEPSSubmittedPeriod = 1
      objTargetCompany.BFEmpAllowance = 0
      objTargetCompany.EABroughtForwardPeriod = 0
      With objTargetCompany
        ' An inactivity date before the new tax year start is reset to 01/01/1900. Only dates
        ' within the new year are kept.
        If Not CDate2Julian(.LastDateOfReportedInactivity) >= CDate2Julian(DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart) Then
          .LastDateOfReportedInactivity = CDate("01/01/1900")
        End If
      End With
      ' The insert fills PKCompany. Every later step is keyed on lngCompanyPK.
      InsertCompanyRecord(objTargetCompany)
      lngCompanyPK = objTargetCompany.PKCompany

      ' Each new company gets a "None" AE group and a "None" payment source.
      AddNoneRecordForAEGroup(lngCompanyPK)

      AddNoneRecordForPaymentSource(lngCompanyPK)

      'Insert the CompanyExtension record for the target company
      If objSourceCompanyExtensions.Count = 0 Then
        objSourceCompanyExtension = New RALNOVEL.clsCompanyExtension
      Else
        objSourceCompanyExtension = objSourceCompanyExtensions.Item(1)
      End If
      InsertCompanyExtensionRecord(lngCompanyPK, objSourceCompanyExtension)

      'Process the CompanyMonth records for the company
      If Not ProcessCompanyMonths(lngCompanyPK, gobjGlobalData.TargetPeriodMonths, objSourceCompanyMonths, objTargetCompanyMonths) Then
        WriteToFile("Company Months not populated.", False, "[" & gobjGlobalData.CompanyName & "]")
        WriteToFile("Company not migrated", False, "Company Months not populated in previous tax year.")
        blnOK = False
        gobjGlobalData.AbortMigration = True
      End If

      'Process the CompanyWeek records for the company
      If Not ProcessCompanyWeeks(lngCompanyPK, gobjGlobalData.TargetPeriodWeeks, objSourceCompanyWeeks, objTargetCompanyWeeks) Then
        WriteToFile("Company not migrated", False, "Company Weeks not populated in previous tax year.")
        blnOK = False
        gobjGlobalData.AbortMigration = True
      End If

      'Process the P35Detail records for the company 
      ProcessP35Details(lngCompanyPK, lngSourceCompaniesPFPK)

      'copy source automated report selections to target automated report selctions
      ProcessCompanyAutomatedReport(lngCompanyPK, lngSourceCompaniesPFPK)

      'Process the CompanyActivity records for the company
      ProcessCompanyActivity(lngSourceCompaniesPFPK, lngCompanyPK, blnFound)

      'Process the CompanyPerson records for the company
      ProcessCompanyPerson(lngSourceCompaniesPFPK, lngCompanyPK, blnFound)

      'Process the AccountCompany Records for the target company
      If objMetaData.GetTable(objDataTable, "tblAccountCompany") Then
        ProcessAccountCompany(lngSourceCompaniesPFPK, lngCompanyPK, blnFound)
      End If

      'Process the CompanyBeneficaryCredentials records for the target company
      ProcessCompanyBeneficaryCredential(lngSourceCompaniesPFPK, lngCompanyPK, blnFound)

      'Process the NESTContributionSchedule records for the target company
      ProcessNESTContributionSchedule(lngSourceCompaniesPFPK, lngCompanyPK)
    End If

    ' An existing company continues whatever blnOK is. A new company continues only if its periods
    ' were populated.
    If blnOK Or blnFound Then
      If Not blnFound Then

        'Create CompanyTwoWeek records for the company
        objSourceCompanyTwoWeek = objSourceCompanyTwoWeeks.Item(26)
        InsertCompanyTwoWeekRecord(lngCompanyPK, objSourceCompanyTwoWeek)

        'Create CompanyFourWeek records for the company
        objSourceCompanyFourWeek = objSourceCompanyFourWeeks.Item(13)
        InsertCompanyFourWeekRecord(lngCompanyPK, objSourceCompanyFourWeek)

        'insert an EOY record for the company
        InsertEOYTotalRecord(lngCompanyPK, objTargetCompany.LastDateOfReportedInactivity)
      End If

      'Process the Department records for the target company
      ProcessCompanyDepartments(lngSourceCompaniesPFPK, lngCompanyPK, blnFound)

      'Process the Division records for the target company
      ProcessCompanyDivisions(lngSourceCompaniesPFPK, lngCompanyPK, blnFound)

      'Process the Location records for the target company
      ProcessCompanyLocations(lngSourceCompaniesPFPK, lngCompanyPK, blnFound)

      'Process the GL records for the target company
      ProcessCompanyGLs(lngSourceCompaniesPFPK, lngCompanyPK, blnFound)

      'Process the AddDed records for the target company
      ProcessCompanyAddDeds(lngSourceCompaniesPFPK, lngCompanyPK, blnFound)

      'Process the CompanyPensionFund records for the target company
      ProcessCompanyPensionFunds(lngSourceCompaniesPFPK, lngCompanyPK, gobjGlobalData.SourceCompanyPensionFunds, blnFound, objTargetCompany.CompanyName)

      ' On a first migration, once the target pension funds exist, the company's AE pension scheme
      ' is pointed at the matching target fund. This replaces the lookup mapping set earlier, and
      ' the company record is saved again.
      objPensionFunds = New DRADANIX.clsPensionFunds
      If Not blnFound AndAlso gobjQTACBLTarget.QGoldSelectEntityByFK("PensionFund", "Company", lngCompanyPK, objPensionFunds, "") Then
        IdentifyTargetPensionFundPK(vobjCompany.FKAEPensionSchemeType, gobjGlobalData.SourceCompanyPensionFunds, objPensionFunds, lngTargetPFPK)
        objTargetCompany.FKAEPensionSchemeType = lngTargetPFPK
        blnOK = gobjQTACBLTarget.QGoldUpdateEntity("Company", objTargetCompany)
      End If

      'Process the AEContact records for the target company
      ProcessCompanyAEContacts(lngSourceCompaniesPFPK, lngCompanyPK, blnFound, objTargetAEContacts, objSourceAEContacts)

      ' AE letters run after AE contacts and receive the same contact collections.
      ProcessCompanyAELetters(lngSourceCompaniesPFPK, lngCompanyPK, blnFound, objTargetAEContacts, objSourceAEContacts)


      'Process the CompanyStandardGL records for the target company
      If Not blnFound Then
        ProcessCompanyStandardGLs(lngSourceCompaniesPFPK, lngCompanyPK)

        'Process the UserCompany records for the target company
        ProcessUserCompanys(lngSourceCompaniesPFPK, lngCompanyPK, objSourceUserCompanys, objTargetUserCompanys, vblnRTIEnabled)

        'Process the CompanyIndex record for the target company
        ProcessCompanyIndex(lngSourceCompaniesPFPK, lngCompanyPK)

        ProcessCompanyLink(lngSourceCompaniesPFPK, lngCompanyPK)

        'Process the ReportDeptDivLoc records for the target company
        ProcessCompanyReportDeptDivLocs(lngSourceCompaniesPFPK, lngCompanyPK)
      End If

      'Process the Employee records for the target company
      blnOK = ProcessCompanyEmployees(lngSourceCompaniesPFPK, lngCompanyPK, vstrPayFreqMigrate, objTargetCompany.CompanyName, vblnCompanyAlreadyExists)


      'After all employees have been migrated and ready to mig pension funds
      objPensionFunds = New DRADANIX.clsPensionFunds
      If gobjQTACBLTarget.QGoldSelectEntityByFK("PensionFund", "Company", lngCompanyPK, objPensionFunds, "") Then
        ' Each target fund gets one company-wide setting where employees disagree. The majority
        ' wins and a tie goes to NOT calculating between the LEL and UEL. For example, 3 employees
        ' with limits and 2 without sets True and logs "3 employees out of 5". Only mixed cases
        ' are logged. A fund with no employees matches no case below and is left unchanged.
        For Each objPensionFund In objPensionFunds.CollectionObj
          'Check to see if at least one person has Pensionable pay limits applied
          lngHalfWithLimitsSet = 0
          lngHalfWithLimitNotSet = 0

          Dim strSQL2 As String
          strSQL2 = "SELECT tblEmployeePensionFund.lngPKEmployeePensionFund, tblEmployeePensionFund.lngFKPensionFund, tblEmployee.lngFKCompany, tblEmployeePensionFund.blnLimits " & _
              "FROM tblEmployeePensionFund INNER JOIN tblEmployee ON tblEmployeePensionFund.lngFKEmployee = tblEmployee.lngPKEmployee " & _
              "Where tblEmployeePensionFund.lngFKPensionFund = " & objPensionFund.PKPensionFund & " AND tblEmployee.lngFKCompany = " & lngCompanyPK & " AND tblEmployeePensionFund.blnLimits = 1"

          rsTemp = New ADODB.Recordset
          ' If BOF and EOF are both true the recordset is empty and the count stays 0. MoveLast
          ' comes before RecordCount so the count covers every fetched row, not just those read so
          ' far.
          If gobjQTACBLTarget.QGoldSelectRecordset(strSQL2, rsTemp, 1) Then
            If Not (rsTemp.BOF And rsTemp.EOF) Then
              rsTemp.MoveLast()
              lngHalfWithLimitsSet = rsTemp.RecordCount
            End If
          End If
          If rsTemp.State <> ADODB.ObjectStateEnum.adStateClosed Then rsTemp.Close()

          strSQL2 = "SELECT tblEmployeePensionFund.lngPKEmployeePensionFund, tblEmployeePensionFund.lngFKPensionFund, tblEmployee.lngFKCompany, tblEmployeePensionFund.blnLimits " & _
             "FROM tblEmployeePensionFund INNER JOIN tblEmployee ON tblEmployeePensionFund.lngFKEmployee = tblEmployee.lngPKEmployee " & _
             "Where tblEmployeePensionFund.lngFKPensionFund = " & objPensionFund.PKPensionFund & " AND tblEmployee.lngFKCompany = " & lngCompanyPK & " AND tblEmployeePensionFund.blnLimits <> 1"

          rsTemp = New ADODB.Recordset
          If gobjQTACBLTarget.QGoldSelectRecordset(strSQL2, rsTemp, 1) Then
            If Not (rsTemp.BOF And rsTemp.EOF) Then
              rsTemp.MoveLast()
              lngHalfWithLimitNotSet = rsTemp.RecordCount
            End If
          End If
          If rsTemp.State <> ADODB.ObjectStateEnum.adStateClosed Then rsTemp.Close()

          ' Only the first true case runs. When both counts are 0, nothing changes.
          Select Case True
            Case lngHalfWithLimitsSet > 0 And lngHalfWithLimitNotSet > 0
              lngTotalEmployeesPensionFund = lngHalfWithLimitsSet + lngHalfWithLimitNotSet
              If lngHalfWithLimitsSet = lngHalfWithLimitNotSet Then
                'Half employees have limits set so set all employees in pension fund to limits not set
                objPensionFund.EeCalcBetweenLELandUEL = False
                objPensionFund.ErCalcBetweenLELandUEL = False
                blnUpdateOK = gobjQTACBLTarget.QGoldUpdateEntity("PensionFund", objPensionFund)
                WriteToFile("Company pension fund anomaly.", False, "Employees for Company " & objTargetCompany.CompanyName & " with " & objPensionFund.PensionFundName & " pension had half the employees with different settings for pensionable pay limits. These have now all been set to NOT calculating pensionable pay between the LEL and UEL.")
              Else
                If lngHalfWithLimitsSet > lngHalfWithLimitNotSet Then
                  'If more have limit rules applied then set the rest to have limit rules applied
                  objPensionFund.EeCalcBetweenLELandUEL = True
                  objPensionFund.ErCalcBetweenLELandUEL = True
                  blnUpdateOK = gobjQTACBLTarget.QGoldUpdateEntity("PensionFund", objPensionFund)
                  WriteToFile("Company pension fund anomaly.", False, "Employees for Company " & objTargetCompany.CompanyName & " with " & objPensionFund.PensionFundName & " pension had " & lngHalfWithLimitsSet & " employees out of " & lngTotalEmployeesPensionFund & " with pensionable pay limits set. All employees have been set to calculating pensionable pay between the LEL and UEL.")
                Else
                  'Otherwise if more have no limits set then due to To migration history we will set to no limits
                  objPensionFund.EeCalcBetweenLELandUEL = False
                  objPensionFund.ErCalcBetweenLELandUEL = False
                  blnUpdateOK = gobjQTACBLTarget.QGoldUpdateEntity("PensionFund", objPensionFund)
                  WriteToFile("Company pension fund anomaly.", False, "Employees for Company " & objTargetCompany.CompanyName & " with " & objPensionFund.PensionFundName & " pension had " & lngHalfWithLimitNotSet & " employees out of " & lngTotalEmployeesPensionFund & " with pensionable pay limits NOT set. All employees have been set to NOT calculating pensionable pay between the LEL and UEL.")
                End If
              End If
            Case lngHalfWithLimitsSet > 0 And lngHalfWithLimitNotSet = 0
              objPensionFund.EeCalcBetweenLELandUEL = True
              objPensionFund.ErCalcBetweenLELandUEL = True
              blnUpdateOK = gobjQTACBLTarget.QGoldUpdateEntity("PensionFund", objPensionFund)
            Case lngHalfWithLimitsSet = 0 And lngHalfWithLimitNotSet > 0
              objPensionFund.EeCalcBetweenLELandUEL = False
              objPensionFund.ErCalcBetweenLELandUEL = False
              blnUpdateOK = gobjQTACBLTarget.QGoldUpdateEntity("PensionFund", objPensionFund)
          End Select

          lngHalfWithoutLimitsSet = 0
          lngHalfWithoutLimitNotSet = 0

          ' The same majority rule is applied to the employer paying the employee NI rebate. The
          ' "Without" counters hold rebate-paid and rebate-not-paid counts, not limit counts.
          strSQL2 = "SELECT tblEmployeePensionFund.lngPKEmployeePensionFund, tblEmployeePensionFund.lngFKPensionFund, tblEmployee.lngFKCompany, tblEmployeePensionFund.blnLimits " & _
                 "FROM tblEmployeePensionFund INNER JOIN tblEmployee ON tblEmployeePensionFund.lngFKEmployee = tblEmployee.lngPKEmployee " & _
                 "Where tblEmployeePensionFund.lngFKPensionFund = " & objPensionFund.PKPensionFund & " AND tblEmployee.lngFKCompany = " & lngCompanyPK & " AND tblEmployeePensionFund.blnEmployerPaysEeNIRebate = 1"

          rsTemp = New ADODB.Recordset
          If gobjQTACBLTarget.QGoldSelectRecordset(strSQL2, rsTemp, 1) Then
            If Not (rsTemp.BOF And rsTemp.EOF) Then
              rsTemp.MoveLast()
              lngHalfWithoutLimitsSet = rsTemp.RecordCount
            End If
          End If
          If rsTemp.State <> ADODB.ObjectStateEnum.adStateClosed Then rsTemp.Close()

          strSQL2 = "SELECT tblEmployeePensionFund.lngPKEmployeePensionFund, tblEmployeePensionFund.lngFKPensionFund, tblEmployee.lngFKCompany, tblEmployeePensionFund.blnLimits " & _
                    "FROM tblEmployeePensionFund INNER JOIN tblEmployee ON tblEmployeePensionFund.lngFKEmployee = tblEmployee.lngPKEmployee " & _
                    "Where tblEmployeePensionFund.lngFKPensionFund = " & objPensionFund.PKPensionFund & " AND tblEmployee.lngFKCompany = " & lngCompanyPK & " AND tblEmployeePensionFund.blnEmployerPaysEeNIRebate <> 1"

          rsTemp = New ADODB.Recordset
          If gobjQTACBLTarget.QGoldSelectRecordset(strSQL2, rsTemp, 1) Then
            If Not (rsTemp.BOF And rsTemp.EOF) Then
              rsTemp.MoveLast()
              lngHalfWithoutLimitNotSet = rsTemp.RecordCount
            End If
          End If
          If rsTemp.State <> ADODB.ObjectStateEnum.adStateClosed Then rsTemp.Close()

          Select Case True
            Case lngHalfWithoutLimitsSet > 0 And lngHalfWithoutLimitNotSet > 0
              lngTotalEmployeesPensionFund = lngHalfWithoutLimitsSet + lngHalfWithoutLimitNotSet
              If lngHalfWithoutLimitsSet = lngHalfWithoutLimitNotSet Then
                'Half employees have the rebate set so set all employees in pension fund to rebate not paid
                objPensionFund.ErPaysEeNIRebate = False
                blnUpdateOK = gobjQTACBLTarget.QGoldUpdateEntity("PensionFund", objPensionFund)
                WriteToFile("Company pension fund anomaly.", False, "Employees for Company " & objTargetCompany.CompanyName & " with " & objPensionFund.PensionFundName & " pension had half the employees with different settings where Employer pays NI Rebate. These have now all been set so the Employer does NOT PAY the Employees NI Rebate.")
              Else
                If lngHalfWithoutLimitsSet > lngHalfWithoutLimitNotSet Then
                  'If more have the rebate paid then set the rest to have the rebate paid
                  objPensionFund.ErPaysEeNIRebate = True
                  blnUpdateOK = gobjQTACBLTarget.QGoldUpdateEntity("PensionFund", objPensionFund)
                  WriteToFile("Company pension fund anomaly.", False, "Employees for Company " & objTargetCompany.CompanyName & " with " & objPensionFund.PensionFundName & " pension had " & lngHalfWithoutLimitsSet & " employees out of " & lngTotalEmployeesPensionFund & " where the Er pays the Ee Ni Rebate. All employees have been set so the Employer does PAY the Employees NI Rebate.")
                Else
                  'Otherwise if more have the rebate not paid then set all to not paid
                  objPensionFund.ErPaysEeNIRebate = False
                  blnUpdateOK = gobjQTACBLTarget.QGoldUpdateEntity("PensionFund", objPensionFund)
                  WriteToFile("Company pension fund anomaly.", False, "Employees for Company " & objTargetCompany.CompanyName & " with " & objPensionFund.PensionFundName & " pension had " & lngHalfWithoutLimitNotSet & " employees out of " & lngTotalEmployeesPensionFund & " with pensionable pay limits NOT set. All employees have been set so the Employer does NOT PAY the Employees NI Rebate.")
                End If
              End If

            Case lngHalfWithoutLimitsSet > 0 And lngHalfWithoutLimitNotSet = 0
              objPensionFund.ErPaysEeNIRebate = True
              blnUpdateOK = gobjQTACBLTarget.QGoldUpdateEntity("PensionFund", objPensionFund)

            Case lngHalfWithoutLimitsSet = 0 And lngHalfWithoutLimitNotSet > 0
              objPensionFund.ErPaysEeNIRebate = False
              blnUpdateOK = gobjQTACBLTarget.QGoldUpdateEntity("PensionFund", objPensionFund)
          End Select
        Next
      End If

      If blnOK Then

        'refetch the company
        SelectSourceCompany(lngSourceCompaniesPFPK, objCompany)

        With objCompany
          ' PayFreqMigrated collects one letter per migrated frequency, newest first and
          ' comma-separated, with no duplicates. For example, "M" then a 2-weekly run gives "T,
          ' M". Trim removes the trailing space when the field was empty, so "M " becomes "M".
          Select Case UCase(vstrPayFreqMigrate)
            Case "ALL"
              .MigrationToNextTaxYear = 2
              If .PayFreqMigrated.Length > 0 Then
                If .PayFreqMigrated.Contains("ALL") Then
                Else
                  .PayFreqMigrated = Trim("ALL, " & .PayFreqMigrated)
                End If
              Else
                .PayFreqMigrated = Trim("ALL " & .PayFreqMigrated)
              End If
            Case "MONTHLY"
              If .PayFreqMigrated.Length > 0 Then
                If .PayFreqMigrated.Contains("M") Then
                Else
                  .PayFreqMigrated = Trim("M, " & .PayFreqMigrated)
                End If
              Else
                .PayFreqMigrated = Trim("M " & .PayFreqMigrated)
              End If
            Case "2-WEEKLY"
              If .PayFreqMigrated.Length > 0 Then
                If .PayFreqMigrated.Contains("T") Then
                Else
                  .PayFreqMigrated = Trim("T, " & .PayFreqMigrated)
                End If
              Else
                .PayFreqMigrated = Trim("T " & .PayFreqMigrated)
              End If
            Case "4-WEEKLY"
              If .PayFreqMigrated.Length > 0 Then
                If .PayFreqMigrated.Contains("F") Then
                Else
                  .PayFreqMigrated = Trim("F, " & .PayFreqMigrated)
                End If
              Else
                .PayFreqMigrated = Trim("F " & .PayFreqMigrated)
              End If
            Case "WEEKLY"
              If .PayFreqMigrated.Length > 0 Then
                If .PayFreqMigrated.Contains("W") Then
                Else
                  .PayFreqMigrated = Trim("W, " & .PayFreqMigrated)
                End If
              Else
                .PayFreqMigrated = Trim("W " & .PayFreqMigrated)
              End If
          End Select
          ' Once all four single frequencies have been migrated separately, the company counts as
          ' fully migrated, the same as an "ALL" run.
          If .PayFreqMigrated.Contains("M") And .PayFreqMigrated.Contains("T") And .PayFreqMigrated.Contains("F") And .PayFreqMigrated.Contains("W") Then
            .MigrationToNextTaxYear = 2
          End If
          If gobjGlobalData.UpliftTaxCodes = True Then
            .TaxCodesUplifted = True
            lngTaxCodesUplifted = 1
          Else
            .TaxCodesUplifted = False
            lngTaxCodesUplifted = 0
          End If
          .TargetPK = lngCompanyPK

          Dim sconSource As SqlConnection = New SqlConnection
          Dim strSimpleDBName As String = gobjGlobalData.SourceDBFile.Replace(".mdf", "")

          'connect to source database
          If Connect(sconSource, gobjGlobalData.UseSQLServerAuthentication, gobjGlobalData.SourceDataSource, strSimpleDBName, gobjGlobalData.SourceUserID) Then
            Dim cmdUpdate As SqlCommand = sconSource.CreateCommand
            cmdUpdate.CommandType = CommandType.Text

            ' The target PK is stored on the source company. It comes back as TargetPK when
            ' another pay frequency of this company is migrated.
            strSQL = "Update tblCompany set lngTargetPK = " & lngCompanyPK & " where lngPKCompany = " & objCompany.PKCompany
            cmdUpdate.CommandText = strSQL
            cmdUpdate.ExecuteNonQuery()

            strSQL = "Update tblCompany set blnTaxCodesUplifted = " & lngTaxCodesUplifted & " where lngPKCompany = " & objCompany.PKCompany
            cmdUpdate.CommandText = strSQL
            cmdUpdate.ExecuteNonQuery()

            strSQL = "Update tblCompany set lngMigrationToNextTaxYear = " & objCompany.MigrationToNextTaxYear & " where lngPKCompany = " & objCompany.PKCompany
            cmdUpdate.CommandText = strSQL
            cmdUpdate.ExecuteNonQuery()

            ' The frequency list is sent as a parameter. The numeric updates above are built
            ' directly into the text.
            strSQL = "Update tblCompany set strPayFreqMigrated = @PayFreqMigrated where lngPKCompany = " & objCompany.PKCompany
            cmdUpdate.CommandText = strSQL
            cmdUpdate.Parameters.AddWithValue("@PayFreqMigrated", objCompany.PayFreqMigrated)
            cmdUpdate.ExecuteNonQuery()

            If sconSource IsNot Nothing Then sconSource.Close()
          End If

          WriteToFile(vstrPayFreqMigrate & " pay frequencies Company Migrated", True, "[" & objCompany.CompanyName & "]")

        End With
      End If
    End If

    ' Only some collections are released here; the rest go out of scope on return.
    objSourceCompanyMonths = Nothing
    objSourceCompanyWeeks = Nothing
    objSourceUserCompanys = Nothing

    objTargetCompanyMonths = Nothing
    objTargetCompanyWeeks = Nothing
    objTargetUserCompanys = Nothing
    Return blnOK

' Errors are re-raised to the caller, with the module and routine named as the source when the
' application raised them. No further steps of this company run.
ErrLabel:
    With Err()
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing" & mstrModule
      End If
      .Raise(.Number, .Source, .Description)
    End With
    Exit Function
  End Function

End Module
