Partial Module modProcessing
    ''' <summary>
    ''' Builds one LastYearPay row in the target for each source Pay row of the employee, skipping
    ''' rows with PayStatus 4. The result is the outcome of the last insert. If the employee has no
    ''' pay rows, the result is the outcome of the pay select. Errors are re-raised to the caller.
    ''' </summary>
    Public Function ProcessLastYearPay(ByVal vlngSourcePKEmployee As Integer, ByVal vlngTargetPKEmployee As Integer, ByVal vlngSourcePKCompany As Long) As Boolean

        'This procedure will process LastYearPay records for the specified employee
        '************************************************************************
        'Amended 07/09/16 - Additional fields to cope with the lack of Payroll records for 2015-2016
        '************************************************************************

        Dim objSourcePayNIs As RALNOVEL.clsPayNIs
        Dim objSourcePayNI As RALNOVEL.clsPayNI
        Dim objSourcePays As RALNOVEL.clsPays
        Dim objSourcePay As RALNOVEL.clsPay
        Dim objSourcePaySicks As RALNOVEL.clsPaySicks
        Dim objSourcePaySick As RALNOVEL.clsPaySick
        Dim dtmEndPIWDate As Date
        Dim dtmStartPIWDate As Date
        Dim dblTotalNumberOfWeeks As Double
        Dim lngTargetLUPayFrequencyPK As Integer
        Dim lngWaitingDays As Integer
        Dim blnAutoEnrolment As Boolean
        Dim blnTargetPay As Boolean
        Dim objCustomAutoEnrolHistorys As RALNOVEL.clsAutoEnrolHistorys
        Dim objCustomAutoEnrolHistory As RALNOVEL.clsAutoEnrolHistory
        Dim objSourcePayPensionFunds As RALNOVEL.clsPayPensionFunds
        Dim objSourcePayPensionFund As RALNOVEL.clsPayPensionFund
        Dim objSourcePensionFunds As RALNOVEL.clsPensionFunds
        Dim objCustomLastYearPayAdditionDeductions As RALNOVEL.clsPayAdditionDeductions
        Dim objCustomPayAdditionDeduction As RALNOVEL.clsPayAdditionDeduction
        Dim objSourceCustomAdditionDeduction As RALNOVEL.clsAdditionDeductions
        Dim dblNumberOfHours As Double
        Dim dblAverageWeeklyEarnings As Double
        Dim blnSSPNotDue As Boolean
        Dim strSSPNotDueReason As String = ""
        Dim lngWaitingDays1516 As Integer
        Dim targetLastYearPay As DRADANIX.clsLastYearPay

        blnAutoEnrolment = False

        On Error GoTo ProcessLastYearPay_Error

        objSourcePays = New RALNOVEL.clsPays
        blnTargetPay = gobjQTACBLSource.QGoldSelectPayForEmployee(vlngSourcePKEmployee, objSourcePays)

        objCustomAutoEnrolHistorys = New RALNOVEL.clsAutoEnrolHistorys

        ' The auto-enrolment check runs once per employee, before the pay loop, so the one flag
        ' decides the pension figures for every pay row.
        If (gobjQTACBLSource.QGoldSelectEntityByFK("AutoEnrolHistory", "Employee", vlngSourcePKEmployee, objCustomAutoEnrolHistorys, "")) Then
            For Each objCustomAutoEnrolHistory In objCustomAutoEnrolHistorys.CollectionObj

                'There are different AutoEnrolType that need to be checked.
                'Make sure there is an AutoEnrolType which needs to be checked to correspond to the pension information
                If (objCustomAutoEnrolHistory.AutoEnrolType = 0) Or (objCustomAutoEnrolHistory.AutoEnrolType = 1) Or (objCustomAutoEnrolHistory.AutoEnrolType = 10) Then

                    'Now perform the check against the pension information. The check is that the currently held information is for the AutoEnrolType specified by pay date,
                    'it has to be effective for the current tax year. If so then set the value of the overarching variable to show that ir will be needed to process the
                    'pension information further on in the method
                    If (CDate2Julian(DateAdd(DateInterval.Month, 3, objCustomAutoEnrolHistory.TypeDate)) >= CDate2Julian(#4/6/2016#)) Then

                        blnAutoEnrolment = True
                        ' One qualifying entry is enough, so the remaining history rows are not
                        ' examined.
                        Exit For

                    End If
                End If
            Next

            'This sets blnAutoEnrolment to true if ANY effective date in the different AutoEnrolTypes relates to the current tax year.

        End If

        'Check to see if there are any Pay records at all that need to be processed.
        '***********************************************
        If objSourcePays.Count > 0 Then

            For Each objSourcePay In objSourcePays.CollectionObj

                With objSourcePay
                    ' Pays with status 4 produce no LastYearPay row at all.
                    If .PayStatus <> 4 Then

                        'Now everything is checked and the record is created a value is assigned to the appropriate field and the pay record is saved.
                        targetLastYearPay = New DRADANIX.clsLastYearPay

                        'Begin processing the records in the LastYearPay table
                        'Now that LastYearPay records are being cloned from Pay records, all the values are copied over
                        targetLastYearPay.PayDate = .PayDate

                        ' This is reset for each pay so that NI gross from one pay never carries
                        ' into the next.
                        Dim dblSumOfNIGrs As Double = 0

                        'Get the sum of all the PayNIs
                        objSourcePayNIs = New RALNOVEL.clsPayNIs
                        ' GrossPay is the sum of NIGrs over every PayNI row of this pay, for
                        ' example 1200.50 + 300.00 = 1500.50. It stays 0 when the select fails or
                        ' returns no rows.
                        If gobjQTACBLSource.QGoldSelectPayNIs(.PKPay, objSourcePayNIs) Then

                            For Each objSourcePayNI In objSourcePayNIs.CollectionObj
                                dblSumOfNIGrs += objSourcePayNI.NIGrs
                            Next

                        End If

                        targetLastYearPay.OptOutErNICReinvestment = .ErNICReinvestment
                        targetLastYearPay.OptOutErNICSaving = .ErNICSaving

                        targetLastYearPay.GrossPay = dblSumOfNIGrs

                        targetLastYearPay.FKEmployee = CLng(vlngTargetPKEmployee)
                        targetLastYearPay.TaxWM = .TaxWM
                        targetLastYearPay.QualifyingEarnings = .QualifyingEarnings
                        'Assign where the PKEmployee came from
                        targetLastYearPay.LastYearsFKCompany = vlngSourcePKCompany
                        targetLastYearPay.LastYearsFKEmployee = vlngSourcePKEmployee

                        'Deal with LUPayFrequency field
                        Call IdentifyTargetLUPayFrequencyPK(objSourcePay.FKLUPayFrequency, gobjGlobalData.SourceLUPayFrequencys, gobjGlobalData.TargetLUPayFrequencys, lngTargetLUPayFrequencyPK)

                        targetLastYearPay.FKLUPayFrequency = lngTargetLUPayFrequencyPK

                        objSourcePaySicks = New RALNOVEL.clsPaySicks

                        blnTargetPay = gobjQTACBLSource.QGoldSelectEntityByFK("PaySick", "Pay", .PKPay, objSourcePaySicks, "")
                        ' 1 January 1800 is the base date that stands for "no date". It is what
                        ' gets saved when the pay has no sick rows, with the other sick figures 0.
                        dtmEndPIWDate = #1/1/1800#
                        dtmStartPIWDate = #1/1/1800#
                        lngWaitingDays = -1
                        dblTotalNumberOfWeeks = 0
                        lngWaitingDays1516 = 0
                        blnSSPNotDue = False
                        dblAverageWeeklyEarnings = 0

                        strSSPNotDueReason = ""

                        For Each objSourcePaySick In objSourcePaySicks.CollectionObj

                            ' The PIW start and end are both taken from the sick row with the
                            ' latest EndPIW, so the pair always comes from one row. With equal end
                            ' dates, the first row read is kept, because the test is strictly
                            ' greater.
                            If objSourcePaySick.EndPIW > dtmEndPIWDate Then
                                dtmEndPIWDate = objSourcePaySick.EndPIW
                                dtmStartPIWDate = objSourcePaySick.StartPIW
                            End If

                            ' The other sick figures come from the sick row with the highest key.
                            If objSourcePaySick.PKPaySick > lngWaitingDays Then
                                lngWaitingDays = objSourcePaySick.PKPaySick
                                dblTotalNumberOfWeeks = objSourcePaySick.TotalNumberOfWeeks
                                lngWaitingDays1516 = objSourcePaySick.WaitingDays
                                blnSSPNotDue = objSourcePaySick.SSPNotDue
                                strSSPNotDueReason = objSourcePaySick.SSPNotDueReason
                                dblAverageWeeklyEarnings = objSourcePaySick.AverageWeeklyEarnings
                            End If
                        Next

                        targetLastYearPay.StartPIWDate = dtmStartPIWDate
                        targetLastYearPay.EndPIWDate = dtmEndPIWDate
                        targetLastYearPay.TotalNumberOfWeeks = dblTotalNumberOfWeeks
                        targetLastYearPay.WaitingDays = lngWaitingDays1516

                        targetLastYearPay.SSPNotDue = blnSSPNotDue
                        targetLastYearPay.SSPNotDueReason = strSSPNotDueReason
                        targetLastYearPay.AverageWeeklyEarnings = dblAverageWeeklyEarnings

                        ' AverageHours starts from BasicHrs and adds NumberOfHours from every
                        ' addition/deduction row, whether it is salary exchange or not. For
                        ' example, 37.5 + 4 + 2.5 gives 44.
                        dblNumberOfHours = objSourcePay.BasicHrs

                        objCustomLastYearPayAdditionDeductions = New RALNOVEL.clsPayAdditionDeductions
                        If gobjQTACBLSource.QGoldSelectPayAdditionDeductions(.PKPay, objCustomLastYearPayAdditionDeductions) Then

                            For Each objCustomPayAdditionDeduction In objCustomLastYearPayAdditionDeductions.CollectionObj

                                ' Only salary-exchange rows look up their AdditionDeduction
                                ' definition. The definition's description decides which opt-out
                                ' field receives the amount. Each match overwrites the field
                                ' rather than adding to it.
                                If objCustomPayAdditionDeduction.SalaryExchange = True Then
                                    objSourceCustomAdditionDeduction = New RALNOVEL.clsAdditionDeductions
                                    If gobjQTACBLSource.QGoldSelectEntity("AdditionDeduction", objCustomPayAdditionDeduction.FKAdditionDeduction, objSourceCustomAdditionDeduction) Then

                                        ' String.Contains is case-sensitive, so a description
                                        ' holding "avc" in lower case does not match.
                                        If objSourceCustomAdditionDeduction.Item(1).Description.Contains("AVC") Then
                                            targetLastYearPay.OptOutSalSacAVC = objCustomPayAdditionDeduction.Amount
                                        Else
                                            targetLastYearPay.OptOutEeSalSac = objCustomPayAdditionDeduction.Amount
                                        End If

                                    End If

                                End If

                                'Deal with NumberOfHours field
                                dblNumberOfHours += objCustomPayAdditionDeduction.NumberOfHours
                            Next

                        End If
                        targetLastYearPay.AverageHours = dblNumberOfHours

                        'Pension figures are only picked up when auto enrolment applies
                        If blnAutoEnrolment Then

                            objSourcePayPensionFunds = New RALNOVEL.clsPayPensionFunds

                            If gobjQTACBLSource.QGoldSelectEntityByFK("PayPensionFund", "Pay", .PKPay, objSourcePayPensionFunds, "") Then

                                ' The contributions are added across the auto enrolment pension fund
                                ' rows of this pay. For example, MPEE of 40 and 25 gives OptOutEeContributions
                                ' of 65. The four totals start from whatever the new LastYearPay
                                ' object holds.
                                For Each objSourcePayPensionFund In objSourcePayPensionFunds.CollectionObj

                                    objSourcePensionFunds = New RALNOVEL.clsPensionFunds

                                    If gobjQTACBLSource.QGoldSelectEntity("PensionFund", objSourcePayPensionFund.FKPensionFund, objSourcePensionFunds) Then

                                        If objSourcePayPensionFund.AEPension Then
                                            'This is an auto enrolment fund, find the pension figures
                                            'The field name is the same as the old one
                                            targetLastYearPay.OptOutEeContributions = targetLastYearPay.OptOutEeContributions + objSourcePayPensionFund.MPEE
                                            'OptOutErContribs is a new field
                                            targetLastYearPay.OptOutErContribs = targetLastYearPay.OptOutErContribs + objSourcePayPensionFund.MPER
                                            'OptOutAVCContributions is a new field
                                            targetLastYearPay.OptOutAVCContributions = targetLastYearPay.OptOutAVCContributions + objSourcePayPensionFund.EmpAVCValue
                                            'OptOutGovContributions is a new field
                                            targetLastYearPay.OptOutGovContributions = targetLastYearPay.OptOutGovContributions + objSourcePayPensionFund.GovPenContribution
                                        Else
                                            'This is a non-Auto enrolment pension. Do NOT pick up any values here...
                                        End If
                                    End If

                                Next

                            End If

                        End If

                        ' Each insert replaces blnTargetPay, so only the last pay's insert result
                        ' reaches the caller.
                        blnTargetPay = InsertLastYearPayRecord(targetLastYearPay)

                    End If
                End With

            Next

        End If

        objCustomAutoEnrolHistorys = Nothing
        objCustomAutoEnrolHistory = Nothing
        objSourcePayPensionFunds = Nothing
        objSourcePayPensionFund = Nothing
        objSourcePensionFunds = Nothing
        objSourcePays = Nothing
        targetLastYearPay = Nothing
        objSourcePay = Nothing

        Return blnTargetPay

ProcessLastYearPay_Error:

        With Err
            ' The source is renamed to this method only when it equals the application title,
            ' ignoring case. Errors raised deeper keep their own source. The error is then raised
            ' again to the caller.
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.ProcessLastYearPay"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Adds every source title that is not in the target, giving each one a sort order after the
    ''' current highest in the target.
    ''' </summary>
    Public Function ProcessLUTitles() As Boolean

        'This will compare the source TitleS table against the Target table and if it finds a title in the source that is not in the target it will add it.

        Dim objTargetLUTitle As New DRADANIX.clsLUTitle
        Dim objSourceLUTitle As RALNOVEL.clsLUTitle
        Dim lngCurrentSortOrder As Integer
        Dim lngHighestSortOrder As Integer
        Dim lngNewTitleSortOrder As Integer
        Dim blnFound As Boolean
        Dim strTempName As String

        On Error GoTo ProcessLUTitles_Error

        Call SelectSourceLUTitleRecords()
        Call SelectTargetLUTitleRecords()

        'What is the highest sort order number in the Target Table? We want to start the new LUTitles at one number higher
        lngHighestSortOrder = 0
        For Each objTargetLUTitle In gobjGlobalData.TargetLUTitles.CollectionObj

            lngCurrentSortOrder = objTargetLUTitle.SortOrder
            If lngCurrentSortOrder > lngHighestSortOrder Then
                lngHighestSortOrder = lngCurrentSortOrder
            End If
        Next
        ' The next sort order is worked out once, before any insert. For example, a highest of 12
        ' gives new titles 13, 14 and so on. An empty target table starts at 1, and negative sort
        ' orders are treated as 0.
        lngNewTitleSortOrder = lngHighestSortOrder + 1

        For Each objSourceLUTitle In gobjGlobalData.SourceLUTitles.CollectionObj

            blnFound = False

            'Look for the source title in the target table
            strTempName = objSourceLUTitle.Title

            For Each objTargetLUTitle In gobjGlobalData.TargetLUTitles.CollectionObj

                If objTargetLUTitle.Title = strTempName Then
                    blnFound = True
                    Exit For
                End If
            Next

            If blnFound = False Then
                'Because the Title was not found, create a new record, as there is now a new title in the Target database
                objSourceLUTitle.SortOrder = lngNewTitleSortOrder
                objTargetLUTitle = New DRADANIX.clsLUTitle
                Call CopySourceToTargetLUTitle(objSourceLUTitle, objTargetLUTitle)
                Call InsertLUTitleRecord(objTargetLUTitle)

                lngNewTitleSortOrder = lngNewTitleSortOrder + 1
            End If
        Next

        objSourceLUTitle = Nothing
        objTargetLUTitle = Nothing

        Exit Function

ProcessLUTitles_Error:

        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.ProcessLUTitles"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same pass as ProcessLUTitles, applied to VPDB names: a missing name is added with the next
    ''' sort order after the target's highest.
    ''' </summary>
    Public Function ProcessLUVPDBNames() As Boolean

        'This will compare the source LUVPDBNames table against the Target table and if it finds a title in the source that is not in the target it will add it.

        Dim objTargetLUVPDBName As New DRADANIX.clsLUVPDBName
        Dim objSourceLUVPDBName As RALNOVEL.clsLUVPDBName
        Dim lngCurrentSortOrder As Integer
        Dim lngHighestSortOrder As Integer
        Dim lngNewVPDBNameSortOrder As Integer
        Dim blnFound As Boolean
        Dim strTempName As String

        On Error GoTo ProcessLUVPDBNames_Error

        Call SelectSourceLUVPDBNameRecords()
        Call SelectTargetLUVPDBNameRecords()

        'What is the highest sort order number in the Target Table? We want to start the new LUVPDBNames at one number higher
        lngHighestSortOrder = 0
        For Each objTargetLUVPDBName In gobjGlobalData.TargetLUVPDBNames.CollectionObj

            lngCurrentSortOrder = objTargetLUVPDBName.SortOrder
            If lngCurrentSortOrder > lngHighestSortOrder Then
                lngHighestSortOrder = lngCurrentSortOrder
            End If
        Next
        ' For example, a highest sort order of 5 gives 6, 7 and so on for added names. An empty
        ' target starts at 1.
        lngNewVPDBNameSortOrder = lngHighestSortOrder + 1

        For Each objSourceLUVPDBName In gobjGlobalData.SourceLUVPDBNames.CollectionObj

            blnFound = False

            'Look for the source VPDBName in the target table
            strTempName = objSourceLUVPDBName.VPDBName

            For Each objTargetLUVPDBName In gobjGlobalData.TargetLUVPDBNames.CollectionObj

                If objTargetLUVPDBName.VPDBName = strTempName Then
                    blnFound = True
                    Exit For
                End If
            Next

            If blnFound = False Then
                'Because the VPDBName was not found, create a new record, as there is now a new title in the Target database
                objSourceLUVPDBName.SortOrder = lngNewVPDBNameSortOrder
                objTargetLUVPDBName = New DRADANIX.clsLUVPDBName
                Call CopySourceToTargetLUVPDBName(objSourceLUVPDBName, objTargetLUVPDBName)
                Call InsertLUVPDBNameRecord(objTargetLUVPDBName)

                lngNewVPDBNameSortOrder = lngNewVPDBNameSortOrder + 1
            End If
        Next

        objSourceLUVPDBName = Nothing
        objTargetLUVPDBName = Nothing

        Exit Function

ProcessLUVPDBNames_Error:

        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.ProcessLUVPDBNames"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Copies the configuration from the source database to the target database. It sets the target
    ''' variant's title, chooses the licence-dependent options from the target registration, and
    ''' reports the source RTI setting through rblnRTIEnabled.
    ''' </summary>
    Public Function ProcessConfiguration(ByVal vcolSourceVariants As RALNOVEL.clsVariants, ByVal vcolTargetVariants As DRADANIX.clsVariants, ByVal vstrVariantName As String, ByRef rblnRTIEnabled As Boolean) As Boolean

        'This copies the configuration settings from the source system to the target system.
        'The variant record matching the source variant type is updated with the application title and its ID is assigned to the target configuration.
        'The RTI setting of the source system is passed back through a method parameter
        '************************************************************************************
        Dim objCollVariants As RALNOVEL.clsVariants
        Dim objTargetVariant As DRADANIX.clsVariant
        Dim objSourceConfiguration As RALNOVEL.clsConfiguration
        Dim objTargetConfiguration As DRADANIX.clsConfiguration
        Dim objSourceConfigurations As RALNOVEL.clsConfigurations
        Dim objTargetConfigurations As DRADANIX.clsConfigurations
        Dim objTargetRegistrations As DRADANIX.clsRegistrations
        Dim blnOK As Boolean
        Dim lngTargetVariantID As Integer
        Dim lngTargetVariantType As qgVariantEnum

        On Error GoTo ProcessConfiguration_Error

        objSourceConfigurations = New RALNOVEL.clsConfigurations
        blnOK = gobjQTACBLSource.QGoldSelectEntities("Configuration", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgEntitySelectionFieldsPK, objSourceConfigurations, Nothing, RALNOVEL.clsQTACBL.QGoldSortOrderEnum.qgSortOrderNone)
        ' Only the first configuration row in each database is used. The collections are 1-based.
        objSourceConfiguration = objSourceConfigurations.Item(1)

        'Now populate the target configuration record using data from the source configuration record
        objTargetConfigurations = New DRADANIX.clsConfigurations
        blnOK = gobjQTACBLTarget.QGoldSelectEntities("Configuration", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.qgEntitySelectionFieldsPK, objTargetConfigurations, Nothing, DRADANIX.clsQTACBL.QGoldSortOrderEnum.qgSortOrderNone)
        objTargetConfiguration = objTargetConfigurations.Item(1)

        'Begin with the addition of the variant record containing the correct setting for PAYE/NIC processing
        objCollVariants = New RALNOVEL.clsVariants
        blnOK = gobjQTACBLSource.QGoldSelectEntity("Variant", objSourceConfiguration.FKVariant, objCollVariants)

        'From the values obtained assign whether the Target Umbrella Company flag should be set
        gobjGlobalData.UmbrellaCompany = objSourceConfiguration.UmbrellaCompany

        ' The source RTI setting is captured here, before the target is switched on further down,
        ' so the caller gets the old year's value.
        rblnRTIEnabled = objSourceConfiguration.RTIEnabled

        ' The old Mamut and Diamond variant types are mapped to their current types before the
        ' target variants are searched.
        lngTargetVariantType = objCollVariants.Item(1).VariantType
        If lngTargetVariantType = qgVariantEnum.qgVariantOldMamut Then
            lngTargetVariantType = qgVariantEnum.qgVariantMamut
        End If
        If lngTargetVariantType = qgVariantEnum.qgVariantDiamond Then
            lngTargetVariantType = qgVariantEnum.qgVariantQtac
        End If

        'Now seek in the new variants table that that variant type
        For Each objTargetVariant In vcolTargetVariants.CollectionObj
            ' When no target variant has this type, lngTargetVariantID stays 0 and no variant
            ' record is updated.
            If objTargetVariant.VariantType = lngTargetVariantType Then
                'This is the variant record that needs updating the application title on. This record's PK will be assigned to the target configuration record too
                lngTargetVariantID = objTargetVariant.PKVariant
                'Assigned the new application title onto the target Variant record
                If vstrVariantName.Length > 0 Then
                    objTargetVariant.ApplicationTitle = vstrVariantName
                Else
                    objTargetVariant.ApplicationTitle = objCollVariants.Item(1).ApplicationTitle
                    objTargetVariant.ApplicationTitle = objTargetVariant.ApplicationTitle.Replace("2015-2016", "2016-2017")
                End If
                blnOK = gobjQTACBLTarget.QGoldUpdateEntity("Variant", objTargetVariant)
                Exit For
            End If
        Next

        'Turn on RTI for the new target system
        With objTargetConfiguration
            ' RTI is always on in the new year, whatever the source had.
            .RTIEnabled = True
            ' 1 January 1800 is the base date, marking the target as never archived.
            .DateLastArchived = #1/1/1800#  'Set this to the base date
            'Assign the variant ID
            If .FKVariant < 1 Then
                .FKVariant = lngTargetVariantID
            End If

            'End with an assignment of the registration information to see if the target system should be enabled to works with multiple companies
            objTargetRegistrations = New DRADANIX.clsRegistrations
            ' The options depend on the first two characters of RegistrationPINGroup3 in the first
            ' registration row. The four listed prefixes carry the multi-company options over from
            ' the source. Any other prefix sets fixed values, with SelectNumberofCompanies set to
            ' 100.
            If gobjQTACBLTarget.QGoldSelectEntities("Registration", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.qgEntitySelectionFieldsPK, objTargetRegistrations, Nothing, DRADANIX.clsQTACBL.QGoldSortOrderEnum.qgSortOrderNone) Then
                'Check the registration group 3 for the target system
                If Left(objTargetRegistrations.Item(1).RegistrationPINGroup3, 2) = "79" Or Left(objTargetRegistrations.Item(1).RegistrationPINGroup3, 2) = "69" Or _
                 Left(objTargetRegistrations.Item(1).RegistrationPINGroup3, 2) = "76" Or Left(objTargetRegistrations.Item(1).RegistrationPINGroup3, 2) = "66" Then
                    'Enable multiple companies to work on the target system
                    gobjGlobalData.ProVersion = True

                    .SelectNumberofCompanies = objSourceConfiguration.SelectNumberofCompanies

                    'CASE-2645 - Turn on the client-code feature for the new Pro version
                    .ClientCodeSet = objSourceConfiguration.ClientCodeSet
                    'CASE-2780 - Change the way the system date behaves
                    .UseSystemDate = objSourceConfiguration.UseSystemDate
                    'CASE-3167 Flags to indicate that the PINs should be searched to find the employee record
                    .SearchAllCompaniesForEmployee = objSourceConfiguration.SearchAllCompaniesForEmployee
                    'CASE-3285
                    .EmploymentAgencyBilling = objSourceConfiguration.EmploymentAgencyBilling
                Else
                    'Disable multiple companies for the "Normal" version
                    .SelectNumberofCompanies = 100
                    'CASE-2645 - Turn off the client-code feature for the old version
                    .ClientCodeSet = False
                    'CASE-2780 - Change the way the system date behaves
                    .UseSystemDate = False
                    'CASE-3167 Flags to indicate that the PINs should not be searched to find the employee record
                    .SearchAllCompaniesForEmployee = False
                    'CASE-3285
                    .EmploymentAgencyBilling = objSourceConfiguration.EmploymentAgencyBilling
                    gobjGlobalData.ProVersion = False
                End If
            Else
                'Disable multiple companies for the "Normal" version
                .SelectNumberofCompanies = 100
                'CASE-2645 - Turn off the client-code feature for the old version
                .ClientCodeSet = False
                'CASE-2780 - Change the way the system date behaves
                .UseSystemDate = False
                'CASE-3167 Flags to indicate that the PINs should not be searched to find the employee record
                .SearchAllCompaniesForEmployee = False
                'CASE-3285
                .EmploymentAgencyBilling = False
            End If   'Found Registration record

            'CASE-2645
            gobjGlobalData.ClientCode = .ClientCodeSet
            'CASE-3167
            gobjGlobalData.SearchAllCompaniesForEmployee = .SearchAllCompaniesForEmployee

            ' Only this path is trimmed of surrounding spaces. The other folder paths are copied
            ' as they are.
            .PdfPayslipFilePath = Trim(objSourceConfiguration.PdfPayslipFilePath)

            .WinDefPrinter = objSourceConfiguration.WinDefPrinter

            .ThreePartP45Stat = objSourceConfiguration.ThreePartP45Stat

            'Modifications have been made to several areas of the system to cope with the "NoParallelRun field, this can only
            ' retained if the pro-version has been copied across to the Target system. If not just set it to true
            If gobjGlobalData.ProVersion = True Then
                .NoParallelRun = objSourceConfiguration.NoParallelRun
            Else
                .NoParallelRun = True
            End If

            .CompRefInCompCbo = objSourceConfiguration.CompRefInCompCbo

            .LeaveClosed = objSourceConfiguration.LeaveClosed

            'CASE-1251, 1307
            .MAMUTServerName = objSourceConfiguration.MAMUTServerName

            .MAMUTInstanceName = objSourceConfiguration.MAMUTInstanceName

            .MAMUTSystemDatabaseID = objSourceConfiguration.MAMUTSystemDatabaseID

            .MAMUTIniLocation = objSourceConfiguration.MAMUTIniLocation
            .FBINoDelay = objSourceConfiguration.FBINoDelay

            'Field Name Changed
            .PayslipEmailSubject = objSourceConfiguration.PayslipEmailSubject

            'Re-name the field to PasswordEmployeePayslips
            .PasswordEmployeePayslips = objSourceConfiguration.PasswordEmployeePayslips

            .ReportTimeDelay = objSourceConfiguration.ReportTimeDelay

            .AutoAdjustForStatutoryFunding = objSourceConfiguration.AutoAdjustForStatutoryFunding

            .AutoAllocateFunding = objSourceConfiguration.AutoAllocateFunding

            .ThreePartP45Stat = objSourceConfiguration.ThreePartP45Stat

            .PasswordEmployeePayslips = objSourceConfiguration.PasswordEmployeePayslips

            'CASE-6891, 6918 - Assign RTICompression
            .RTICompression = objSourceConfiguration.RTICompression

            .EP60FolderPath = objSourceConfiguration.EP60FolderPath

            .DoNotAdjustEffectiveDates = objSourceConfiguration.DoNotAdjustEffectiveDates

            .SageJournalPath = objSourceConfiguration.SageJournalPath

            .HourlyNetCalculations = objSourceConfiguration.HourlyNetCalculations

            'Part of Release 2010.01 ( CASE-11799, 11819 )
            .Server = objSourceConfiguration.Server

            .PortNumber = objSourceConfiguration.PortNumber

            '2011.01 Release Changes
            .EPayslipFolderPath = objSourceConfiguration.EPayslipFolderPath
            .EP45FolderPath = objSourceConfiguration.EP45FolderPath
            .EP60FolderPath = objSourceConfiguration.EP60FolderPath
            .EP45FolderPath = objSourceConfiguration.EP45FolderPath
            .EP45EmailSubject = objSourceConfiguration.EP45EmailSubject

            'New field in DB to hold P32 Email Subject
            .P32EmailSubject = objSourceConfiguration.P32EmailSubject

            .CustomerTypeEnum = objSourceConfiguration.CustomerTypeEnum
            'The target has no P32 reports password flag; the payslip one keeps the source's own setting
            .PasswordEmployeePayslips = objSourceConfiguration.PasswordEmployeePayslips

            'Deal with the P32 archive
            .P32FolderPath = objSourceConfiguration.P32FolderPath

            ' End-of-year declarations are always switched on in the new year.
            .IncludeEOYDeclarations = True

        End With

        'Update the Configuration record
        blnOK = UpdateConfigurationRecord(objTargetConfiguration)

        objSourceConfigurations = Nothing
        objSourceConfiguration = Nothing
        objTargetConfigurations = Nothing
        objTargetConfiguration = Nothing
        objTargetVariant = Nothing
        objCollVariants = Nothing

        Return blnOK

ProcessConfiguration_Error:

        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.ProcessConfiguration"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
End Module
