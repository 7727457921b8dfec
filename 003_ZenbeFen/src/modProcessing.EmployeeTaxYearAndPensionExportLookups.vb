' Migrates one source employee into the target payroll data and resolves target keys for the
' lookup rows it depends on. ProcessEmployee first maps each lookup foreign key on the source
' employee to its target key and copies the record. It then resets period-specific fields on the
' copy and inserts it. Finally it passes the source and new target employee keys to the
' child-record processors in a fixed order. The tax year and pension export helpers find a target
' row by matching text taken from the source side, and report through a Boolean result plus a
' ByRef key. All four methods read shared lookup collections and flags from gobjGlobalData, and
' re-raise any error after relabelling its source.
Partial Module modProcessing

	'Process the employee tables
	Public Function ProcessEmployee(vlngSourcePKCompany As Integer, vlngTargetPKCompany As Integer, vobjEmployee As RALNOVEL.clsEmployee, vstrCompanyName As String) As Boolean

		Const THIS_PROC As String = "ProcessEmployee"

		Dim blnOK As Boolean

		Dim lobjPay As New RALNOVEL.clsPays
		Dim lobjSourcePayHistory As RALNOVEL.clsPayHistory
		Dim lobjSourcePayHistory2 As RALNOVEL.clsPayHistory
		Dim lblnOK As Boolean
		Dim lobjTaxYear As DRADANIX.clsLUTaxYear
		Dim llngNewTaxYearPK As Long

		Dim lobjNewEmployee As New DRADANIX.clsEmployee
		Dim lobjUDData As DRADANIX.clsEmployeeUDData

		Dim lintSourcePKEmployee As Integer
		Dim lintTargetPKEmployee As Integer

		Dim fs As Scripting.FileSystemObject

		Dim lblnUseProcessingYear As Boolean

		Dim lngTargetPKDepartment As Integer
		Dim lngTargetPKDivision As Integer
		Dim lngTargetPKLocation As Integer
		Dim lngTargetPKNICode As Integer
		Dim lngTargetPKPaymentMethod As Integer
		Dim lngTargetPKPayrollStatus As Integer
		Dim lngTargetPKLUVPDBName As Integer
		Dim lngTargetPKLUTitle As Integer
		Dim lngTargetPKLUPayFrequency As Integer
		Dim lngTargetPKCountry As Integer

		Dim lcolTargetNICodes As DRADANIX.clsLUNICodes
		Dim lobjNewLUNICode As DRADANIX.clsLUNICode
		Dim lstrNILetter1 As String
		Dim lobjPayrollStatus As New DRADANIX.clsLUPayrollStatus
		Dim lblnOnHold As Boolean

		Dim lobjPayFrequency As New DRADANIX.clsLUPayFrequency
		Dim llngPayFrequency As Long

		Dim lstrProcessMessage As String

		On Error GoTo ErrHandler

		'Renew Filing System componant
		fs = New Scripting.FileSystemObjectClass

		On Error GoTo ErrHandler

		'======================================================================================================================

		lintSourcePKEmployee = vobjEmployee.PKEmployee

		' Only QPay employees add to the employee count and refresh the progress display; CyneTec
		' employees are logged but not counted here.
		If vobjEmployee.QPayMode Then
			With gobjGlobalData
				.EmployeeCount = .EmployeeCount + 1
				gfrmMainObject.DisplayProgress()
				lstrProcessMessage = "Process QPay Employee"
			End With
		Else
			lstrProcessMessage = "Process CyneTec Employee"
		End If

		'Flush caches
		FlushSourceCache()
		' Both caches are cleared at the start of every employee, before any lookup or copy below
		' runs.
		FlushTargetCache()

		' The blank entry separates this employee's log lines from the previous employee's, and
		' the bracketed tag identifies the source employee on every later message.
		WriteToFile("", True)
		WriteToFile(lstrProcessMessage, True, "[" & MakeSourceEmployeeIdentification(vobjEmployee) & "]")

		'--BankAccount--
		ProcessEmployeeBankAccount(vobjEmployee)

		' Changes in this block are written to the source object passed in, so the remapped keys
		' and any uplifted tax code exist on it before it is copied to the new target employee.
		With vobjEmployee

			' When uplift is on, the source basis is forced cumulative here, though the copy has
			' its basis set again further down in all cases.
			If gobjGlobalData.UpliftTaxCodes Then
				'Uplift to current tax code set if uplift selected
				.CurTaxCode = UpliftTaxCodes(.CurTaxCode)
				.CumulativeTaxBasis = True
			End If

			'Check for tax codes ending in Y or P
			If Right(.CurTaxCode, 1) = "P" Then
				' These suffix checks only log; the tax code is kept unchanged and processing
				' carries on, and an empty code has an empty last character so nothing is logged.
				WriteToFile("", True)
				WriteToFile("Tax Code suffix of P is invalid", False, "[" & MakeSourceEmployeeIdentification(vobjEmployee) & "]")
			ElseIf Right(.CurTaxCode, 1) = "Y" Then 
				WriteToFile("", True)
				WriteToFile("Tax Code suffix of Y is invalid", False, "[" & MakeSourceEmployeeIdentification(vobjEmployee) & "]")
			End If
			' The new tax code is checked on its own, so a bad suffix on both codes produces two
			' separate log entries.
			If Right(.NewTaxCode, 1) = "P" Then
				WriteToFile("", True)
				WriteToFile("New Tax Code suffix of P is invalid", False, "[" & MakeSourceEmployeeIdentification(vobjEmployee) & "]")
			ElseIf Right(.NewTaxCode, 1) = "Y" Then 
				WriteToFile("", True)
				WriteToFile("New Tax Code suffix of Y is invalid", False, "[" & MakeSourceEmployeeIdentification(vobjEmployee) & "]")
			End If

			'--Lookup tables--
			'--------------------------------
			'Department
			IdentifyTargetDepartmentPK(.FKDepartment, gobjGlobalData.SourceDepartments, gobjGlobalData.TargetDepartments, lngTargetPKDepartment)

			'Division
			IdentifyTargetDivisionPK(.FKDivision, gobjGlobalData.SourceDivisions, gobjGlobalData.TargetDivisions, lngTargetPKDivision)

			'Location
			IdentifyTargetLocationPK(.FKLocation, gobjGlobalData.SourceLocations, gobjGlobalData.TargetLocations, lngTargetPKLocation)

			'LUTitle
			IdentifyTargetLUTitlePK(.FKLUTitle, gobjGlobalData.SourceLUTitles, gobjGlobalData.TargetLUTitles, lngTargetPKLUTitle)

            'LUNICode
            IdentifyTargetLUNICodePK(.FKLUNICode, gobjGlobalData.SourceLUNICodes, gobjGlobalData.TargetLUNICodes, lngTargetPKNICode, vobjEmployee)


			'LUPayrollStatus
			IdentifyTargetLUPayrollStatusPK(.FKLUPayrollStatus, gobjGlobalData.SourceLUPayrollStatuss, gobjGlobalData.TargetLUPayrollStatuss, lngTargetPKPayrollStatus)


			'LUPaymentMethod
			IdentifyTargetLUPaymentMethodPK(.FKLUPaymentMethod, gobjGlobalData.SourceLUPaymentMethods, gobjGlobalData.TargetLUPaymentMethods, lngTargetPKPaymentMethod, False)

			'LUVPDBName
			IdentifyTargetLUVPDBNamePK(.FKLUVPDBName, gobjGlobalData.SourceLUVPDBNames, gobjGlobalData.TargetLUVPDBNames, lngTargetPKLUVPDBName)

			'LUPayFrequency
			IdentifyTargetLUPayFrequencyPK(.FKLUPayFrequency, gobjGlobalData.SourceLUPayFrequencys, gobjGlobalData.TargetLUPayFrequencys, lngTargetPKLUPayFrequency)

			'------------------

			'CyneTec+
			If Not gobjGlobalData.ProVersion Then
				' When ProVersion is off, these flags and holiday credit figures are zeroed on the
				' source so the copy below carries none of them into the target.
				.UserDefinedFlag1 = False
				.UserDefinedFlag2 = False
				.UserDefinedFlag3 = False
				.UserDefinedFlag4 = False
				.UserDefinedFlag5 = False

				.HolidayGPPer = 0
				.BFHolidayCreditsAccrued = 0
				.CFHolidayCreditsAccrued = 0
				.BFHolidayCreditsAdjustment = 0
				.CFHolidayCreditsAdjustment = 0
				.BFHolidayCreditsTaken = 0
				.CFHolidayCreditsTaken = 0

			End If

			'update fields with new pk values
			.FKCompany = vlngTargetPKCompany
			' The pay frequency key is not assigned here; its target key is written directly onto
			' the new employee after the copy.
			.FKDivision = lngTargetPKDivision
			.FKDepartment = lngTargetPKDepartment
			.FKLocation = lngTargetPKLocation
			.FKLUTitle = lngTargetPKLUTitle
			.FKLUNICode = lngTargetPKNICode
			.FKLUPayrollStatus = lngTargetPKPayrollStatus
			.FKLUPaymentMethod = lngTargetPKPaymentMethod
			.FKLUVPDBName = lngTargetPKLUVPDBName

		End With

		'copy source to target
		Call CopySourceToTargetEmployee(vobjEmployee, lobjNewEmployee)

		' This block runs only for the 16/17 target tax year; the loop takes the first tax year
		' row whose text starts with 2016, and the key stays 0 if none does.
		If gobjGlobalData.TargetAppTaxYear = qgTaxYearEnum.qgTaxYear1617 Then

			'Identify TaxYear
            For Each lobjTaxYear In gobjGlobalData.TargetLUTaxYears.CollectionObj
                If Left(lobjTaxYear.TaxYear, 4) = 2016 Then
                    llngNewTaxYearPK = lobjTaxYear.PKLUTaxYear
                    Exit For
                End If
            Next

			'Change NICode letter if needed
			'for example NICode letter changes from D to A and E to B
			Dim lstrOldNICodeLetter As String
			' A fresh collection receives the target NI code row selected by the key mapped
			' earlier, and the first letter of that row's code decides whether the letter is
			' swapped.
			lcolTargetNICodes = New DRADANIX.clsLUNICodes
			If gobjQTACBLTarget.QGoldSelectEntity("LUNICode", lngTargetPKNICode, lcolTargetNICodes) Then
				' Only the first row returned is used, and only the first character of its code is
				' compared.
				lstrOldNICodeLetter = lcolTargetNICodes.Item(1).NICode.Substring(0, 1)
				' Each case takes the first target NI code that starts with the replacement
				' letter; for example a mapped code starting with D becomes the first target code
				' starting with A, while letters outside these five, or a missing replacement,
				' leave the key set by the copy.
				Select Case lstrOldNICodeLetter
					Case "D"
						' A change is written only to the new employee, so the source object keeps
						' the originally mapped key.
						For Each lobjNewLUNICode In gobjGlobalData.TargetLUNICodes.CollectionObj
							If lobjNewLUNICode.NICode.Substring(0, 1) = "A" Then
								lobjNewEmployee.FKLUNICode = lobjNewLUNICode.PKLUNICode
								WriteToFile("", True)
								WriteToFile("Changed NI Code Letter from D to A", False, "[" & MakeSourceEmployeeIdentification(vobjEmployee) & "]")
								Exit For
							End If
						Next
					Case "E"
						For Each lobjNewLUNICode In gobjGlobalData.TargetLUNICodes.CollectionObj
							If lobjNewLUNICode.NICode.Substring(0, 1) = "B" Then
								lobjNewEmployee.FKLUNICode = lobjNewLUNICode.PKLUNICode
								WriteToFile("", True)
								WriteToFile("Changed NI Code Letter from E to B", False, "[" & MakeSourceEmployeeIdentification(vobjEmployee) & "]")
								Exit For
							End If
						Next
					Case "L"
						For Each lobjNewLUNICode In gobjGlobalData.TargetLUNICodes.CollectionObj
							If lobjNewLUNICode.NICode.Substring(0, 1) = "J" Then
								lobjNewEmployee.FKLUNICode = lobjNewLUNICode.PKLUNICode
								WriteToFile("", True)
								WriteToFile("Changed NI Code Letter from L to J", False, "[" & MakeSourceEmployeeIdentification(vobjEmployee) & "]")
								Exit For
							End If
						Next
					Case "I"
						For Each lobjNewLUNICode In gobjGlobalData.TargetLUNICodes.CollectionObj
							If lobjNewLUNICode.NICode.Substring(0, 1) = "M" Then
								lobjNewEmployee.FKLUNICode = lobjNewLUNICode.PKLUNICode
								WriteToFile("", True)
								WriteToFile("Changed NI Code Letter from I to M", False, "[" & MakeSourceEmployeeIdentification(vobjEmployee) & "]")
								Exit For
							End If
						Next
					Case "K"
						For Each lobjNewLUNICode In gobjGlobalData.TargetLUNICodes.CollectionObj
							If lobjNewLUNICode.NICode.Substring(0, 1) = "Z" Then
								lobjNewEmployee.FKLUNICode = lobjNewLUNICode.PKLUNICode
								WriteToFile("", True)
								WriteToFile("Changed NI Code Letter from K to Z", False, "[" & MakeSourceEmployeeIdentification(vobjEmployee) & "]")
								Exit For
							End If
						Next
				End Select

			End If

		End If

		'Postprocess functionality

		With lobjNewEmployee

			' From here on only the new employee is changed; the SSP and pro-rata fields are
			' reset, and their dates take the same placeholder that this method treats as no date.
			.LastPIWDate = #1/1/1800#
			.NoWeeksSSP = 0
			.StartPayWM = 0
			.ProRataDaysWorked = 0
			.ProRataFirstPayment = False
			.ProRataCalculationType = 0
			.SSPStartDate = #1/1/1800#

			'Salaried employees with no standard hours
			If .Salaried = True And .StdHours = 0 Then
				' The pay rate is cleared only when it equals the salary for a salaried employee
				' with zero standard hours; for example a salary and pay rate both of 20000 give a
				' rate of 0, while a rate of 10.50 is kept.
				If .PayRate = .Salary Then
					.PayRate = 0
				End If
			End If

			'Set cumulative tax basis to true
			.CumulativeTaxBasis = 1

			'Set Pay Frequency
			.FKLUPayFrequency = lngTargetPKLUPayFrequency

			'Set default pay and tax week/month values
			.CurTaxAtWM = 0
			' All pay and tax week or month counters start at zero on the target record.
			.CurTaxPeriodWM = 0
			.LastPayWM = 0
			.LastTaxWM = 0
			.LastPayStatus = 0
			.DirectorDate = #1/1/1800#
			'set P45 values to zero
			.P45GP = 0
			.P45Tax = 0
			.P45EnteredDate = #1/1/1800#
			.P451CorrelationID = ""
			.P451Status = ""


			'set WNU values to zero
			.WNUDue = False
			' The WNU due flag, identifier and status are cleared together so no earlier
			' submission state is copied.
			.WNUCorrelationID = ""
			.WNUStatus = ""

			'UnLock employee
			.Locked = False
			' The lock owner is cleared with the lock so the copy is not left held by a user.
			.LockedBy = ""

			'Holiday Pay Scheme - Retained Hours
			Select Case .NormalHoursWorked
				' Only an empty value is set to "D"; any other value, including "D" itself, is
				' left as it is.
				Case ""
					.NormalHoursWorked = "D"
				Case Else
					'do nothing
			End Select

			'Remove Student Loan Redundant start Date
			If .SLoanStopDate < #4/6/2016# And .SLoanStopDate <> CDate("01/01/1800") Then
				' The second test excludes the placeholder date, which would otherwise always be
				' earlier than the cutoff; only a real stop date before the cutoff turns the loan
				' off and clears both its dates.
				.StudentLoan = False
				.StudentLoanStartDate = #1/1/1800#
				.SLoanStopDate = #1/1/1800#
			End If

			'populate IRPR Number
			If .IRPRNumber = "" Then
				' A generated value is used only when the number is empty, so existing numbers are
				' copied unchanged.
				.IRPRNumber = GenerateRandomString(8, True)
			End If

			'Irregular Payment
			'On Hold
			For Each lobjPayrollStatus In gobjGlobalData.TargetLUPayrollStatuss.CollectionObj
				' Both loops can only set IrregularPayment to True and never clear it, so either
				' an On-hold status or a Quarterly, Half-Yearly or Annual frequency is enough;
				' each loop stops at the matching key even when the text does not match.
				If lngTargetPKPayrollStatus = lobjPayrollStatus.PKLUPayrollStatus Then
					If lobjPayrollStatus.PayrollStatus = "On-hold" Then .IrregularPayment = True
					Exit For
				End If
			Next lobjPayrollStatus

			'Pay Frequency
			For Each lobjPayFrequency In gobjGlobalData.TargetLUPayFrequencys.CollectionObj
				' For example, a Monthly employee whose status is On-hold is still marked
				' irregular by the loop above, and this loop leaves the flag alone.
				If lngTargetPKLUPayFrequency = lobjPayFrequency.PKLUPayFrequency Then
					If lobjPayFrequency.PayFrequency = "Quarterly" Or lobjPayFrequency.PayFrequency = "Half-Yearly" Or lobjPayFrequency.PayFrequency = "Annual" Then .IrregularPayment = True
					Exit For
				End If
			Next lobjPayFrequency

			'Basis Period Reset
			If .NewTaxCode.Length > 0 Then
				' Any non-empty new tax code sets its tax basis flag; an empty one leaves the
				' copied flag as it was.
				.NewTaxCodeTaxBasis = True
			End If

			'JoinDate
			If .JoinDate = #1/1/1800# Then
				' A join date equal to the placeholder is replaced with a fixed default date, and
				' any real join date is kept.
				.JoinDate = #3/30/2013#
			End If

			'FPS Submitted
			.FPSSubmitted = False

			' Automatic enrolment      
			If gobjGlobalData.TargetAppTaxYear = qgTaxYearEnum.qgTaxYear1314 Then
				' The automatic enrolment dates are reset only when the target is the 13/14 tax
				' year; for other years they keep their copied values.
				.WorkerPostponeDate = #1/1/1800#
				.JobholderOptOut = #1/1/1800#
				.OptInEnrolment = #1/1/1800#
				.ContractualEnrolment = #1/1/1800#
			End If

			' A TUPE value equal to the OLE Automation zero date is rewritten to the same
			' placeholder that the other date fields use.
			If (.TUPE = #12/30/1899#) Then
				.TUPE = #1/1/1800#
			End If

			If (.CurTaxCode = "NT" And .P38Sdeclaration) Then
                ' A new engine object is created for this one employee, and only its
                ' EmergencyTaxCode output is read after Tax runs.
                Dim lobjPAYE1617 = New CALLENEX.PAYEX()
                lobjPAYE1617.PAYErr = 32767
                lobjPAYE1617.PayDate = 200
                lobjPAYE1617.TaxYear = 2016
                lobjPAYE1617.Tax()
				' The engine gives no code when it refuses the call (its registration check); NT then stays.
				If lobjPAYE1617.EmergencyTaxCode <> "" Then
					.CurTaxCode = lobjPAYE1617.EmergencyTaxCode

					WriteToFile("", True)
					WriteToFile("Set to " & .CurTaxCode & " from NT", False, "[" & MakeSourceEmployeeIdentification(vobjEmployee) & "]")
				End If
			End If

			'Clear remaining P38(S) statement variables
			.P38Sdeclaration = False

		End With

		' If a YEARENDMSG folder exists beside the application, a message box naming the employee
		' is shown before each insert and blocks until it is dismissed.
		If fs.FolderExists(My.Application.Info.DirectoryPath & "\YEARENDMSG") Then
			MsgBox("Employee" & lobjNewEmployee.Surname & " " & lobjNewEmployee.Forenames, MsgBoxStyle.Information, "In ProcessEmployee")
		End If

		' The function's result is the insert result alone, and the child steps below run without
		' checking it.
		blnOK = InsertEmployeeRecord(lobjNewEmployee)

		' The target key is read from the new object after insertion, and every child processor
		' below receives it together with the source key.
		lintTargetPKEmployee = lobjNewEmployee.PKEmployee

		' EmployeePension funds
		ProcessEmployeePensionFunds(lintSourcePKEmployee, lintTargetPKEmployee, vobjEmployee.FKAEGroup, vobjEmployee.FKPaymentSource, vlngTargetPKCompany, vlngSourcePKCompany)

		' EmployeeAddDeds  - MUST do add/ded processing before we process pension export fields
		ProcessEmployeeAddDeds(lintSourcePKEmployee, lintTargetPKEmployee, vlngTargetPKCompany, lobjNewEmployee.FKLUPaymentMethod)

		'Automatic Enrolment History
		ProcessEmployeeAutoEnrolHistory(lintSourcePKEmployee, lintTargetPKEmployee)

		' EmployeeAEOs
		ProcessEmployeeAEOs(lintSourcePKEmployee, lintTargetPKEmployee)

		'Update EndOfYearPayAEO to set new EndOfYearPay value
		UpdateEndOfYearPayAEO(lintSourcePKEmployee, lintTargetPKEmployee)

		' EmployeeSMPs
		ProcessEmployeeSMPs(lintSourcePKEmployee, lintTargetPKEmployee)

		' EmployeeSAPs
		ProcessEmployeeSAPs(lintSourcePKEmployee, lintTargetPKEmployee)

		' EmployeeSPPs
		ProcessEmployeeSPPs(lintSourcePKEmployee, lintTargetPKEmployee)

		' EmployeeSharedPLs
		ProcessEmployeeSharedPL(lintSourcePKEmployee, lintTargetPKEmployee)

		' EmployeeDepartmentCosts
		ProcessEmployeeDepartmentCostings(lintSourcePKEmployee, lintTargetPKEmployee)

		'Last year pay record
		ProcessLastYearPay(lintSourcePKEmployee, lintTargetPKEmployee, vlngSourcePKCompany)

        ' Pay history is processed last, after every other child record for this employee,
        ' including the last year pay record.
        ProcessPayHistory(lintSourcePKEmployee, lintTargetPKEmployee)


        fs = New Scripting.FileSystemObjectClass

		Return blnOK

' The source is replaced with this method's name only when it equals the application title,
' compared without case; the error is then raised again with its original number and description.
ErrHandler:
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = "modProcessing.ProcessEmployee"

			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Compares the trimmed input with each target TaxYear text exactly and takes the first match;
	''' when there is no match it still returns the first row's key, logs the substitution and
	''' returns False, so callers always receive a usable key.
	''' </summary>
	Public Function IdentifyLUTaxYearRecord(vstrUdtTaxYear As String, ByRef rlngPKLUTaxYear As Integer) As Boolean

		'PURPOSE: To find the tax year record in the target LUTaxYear table, return as rlngPKLUTaxYear

		Const THIS_PROC As String = "IdentifyLUTaxYearRecord"

		Dim blnOK As Boolean
		Dim lngLoop As Integer
		Dim lobjTaxYear As DRADANIX.clsLUTaxYear
		Dim lstrTaxYear As String

		On Error GoTo ErrHandler

		' The value -1 marks not found, and the test after the loop uses it to trigger the
		' fallback.
		rlngPKLUTaxYear = -1
		lstrTaxYear = Trim(vstrUdtTaxYear)

		For lngLoop = 1 To gobjGlobalData.TargetLUTaxYears.Count
			lobjTaxYear = gobjGlobalData.TargetLUTaxYears.Item(lngLoop)
			If lobjTaxYear.TaxYear = lstrTaxYear Then
				rlngPKLUTaxYear = lobjTaxYear.PKLUTaxYear
                Call WriteToFile("Identify TaxYear [" & vstrUdtTaxYear & "]", True, "[" & lstrTaxYear & "]")
				blnOK = True
				Exit For
			End If
			lobjTaxYear = Nothing
		Next lngLoop

		If rlngPKLUTaxYear = -1 Then
			' The fallback always uses the first item of the target collection, whatever order
			' that collection holds.
			rlngPKLUTaxYear = gobjGlobalData.TargetLUTaxYears.Item(1).PKLUTaxYear
			Call WriteToFile("Identify TaxYear [" & vstrUdtTaxYear & "]", False, "Set to [" & gobjGlobalData.TargetLUTaxYears.Item(1).TaxYear & "]")
			blnOK = False
		End If

		Return blnOK

ErrHandler:
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = "modProcessing.IdentifyLUTaxYearRecord"

			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Works in two passes: it finds the source row by key to get its FieldDescription, then takes
	''' the first target row with an equal description; the ByRef key receives -1 and the result is
	''' False when no target row matches.
	''' </summary>
	Public Function IdentifyTargetPensionExportFieldPK(vlngSourcePKPensionExportField As Integer, vcolSourcePensionExportFields As RALNOVEL.clsPensionExportFields, vcolTargetPensionExportFields As DRADANIX.clsPensionExportFields, ByRef rlngTargetPKPensionExportField As Integer) As Boolean

		Const THIS_PROC As String = "IdentifyTargetPensionExportFieldPK"

		Dim blnOK As Boolean
		Dim lngTargetPKPensionExportField As Integer
		Dim lobjSourcePensionExportField As RALNOVEL.clsPensionExportField
		Dim lobjTargetPensionExportField As DRADANIX.clsPensionExportField
		Dim lstrFieldDescription As String
		Dim lstrStatus As String
		Dim lstrCode As String

		lstrCode = ""
		lstrStatus = ""
		lstrFieldDescription = ""

		On Error GoTo ErrHandler

		' The value -1 stays as the result unless a target row matches.
		lngTargetPKPensionExportField = -1

		For Each lobjSourcePensionExportField In vcolSourcePensionExportFields.CollectionObj
			With lobjSourcePensionExportField
				If .PKPensionExportField = vlngSourcePKPensionExportField Then
					lstrFieldDescription = .FieldDescription        'get source key to test
					Call WriteToFile("Identify Source PensionExportField", True, "[" & lstrCode & "]")
					Exit For
				End If
			End With
		Next lobjSourcePensionExportField

		For Each lobjTargetPensionExportField In vcolTargetPensionExportFields.CollectionObj
			With lobjTargetPensionExportField
				If (.FieldDescription = lstrFieldDescription) Then
					lngTargetPKPensionExportField = lobjTargetPensionExportField.PKPensionExportField
					Call WriteToFile("Identify Target PensionExportField", True, "[PKPensionExportField " & .PKPensionExportField & "]")
					Exit For
				End If
			End With
		Next lobjTargetPensionExportField

		' The result depends only on whether a target key was found, not on whether the source key
		' was found.
		If Not lngTargetPKPensionExportField = -1 Then
			blnOK = True
		Else
			blnOK = False
		End If

		lobjTargetPensionExportField = Nothing
		lobjSourcePensionExportField = Nothing

		' The ByRef key is written only at the end of an error-free run; if an error is raised,
		' the caller's variable keeps the value it had.
		rlngTargetPKPensionExportField = lngTargetPKPensionExportField

		Return blnOK

ErrHandler:
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = "modProcessing.IdentifyTargetPensionExportFieldPK "

			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Uses the same two-pass match as the field lookup, but keys on RowGroup: the source row's
	''' group is read by key, and the first target row with an equal RowGroup gives the result, or
	''' -1 and False when none matches.
	''' </summary>
	Public Function IdentifyTargetPensionExportGroupPK(vlngSourcePKPensionExportGroup As Integer, vcolSourcePensionExportGroups As RALNOVEL.clsPensionExportGroups, vcolTargetPensionExportGroups As DRADANIX.clsPensionExportGroups, ByRef rlngTargetPKPensionExportGroup As Integer) As Boolean

		Const THIS_PROC As String = "IdentifyTargetPensionExportGroupPK"

		Dim blnOK As Boolean
		Dim lngTargetPKPensionExportGroup As Integer
		Dim lobjSourcePensionExportGroup As RALNOVEL.clsPensionExportGroup
		Dim lobjTargetPensionExportGroup As DRADANIX.clsPensionExportGroup
		Dim lstrCode As String
		Dim lstrRowGroup As String

		lstrCode = ""
		lstrRowGroup = ""

		On Error GoTo ErrHandler

		lngTargetPKPensionExportGroup = -1

		For Each lobjSourcePensionExportGroup In vcolSourcePensionExportGroups.CollectionObj
			With lobjSourcePensionExportGroup
				If .PKPensionExportGroup = vlngSourcePKPensionExportGroup Then
					' Only the first source row with the requested key is used, because the loop
					' exits on the first match.
					lstrRowGroup = .RowGroup        'get source key to test
					Call WriteToFile("Identify Source PensionExportGroup", True, "[" & lstrCode & "]")
					Exit For
				End If
			End With
		Next lobjSourcePensionExportGroup

		For Each lobjTargetPensionExportGroup In vcolTargetPensionExportGroups.CollectionObj
			With lobjTargetPensionExportGroup
				If (.RowGroup = lstrRowGroup) Then
					lngTargetPKPensionExportGroup = lobjTargetPensionExportGroup.PKPensionExportGroup
					Call WriteToFile("Identify Target PensionExportGroup", True, "[PKPensionExportGroup " & .PKPensionExportGroup & "]")
					Exit For
				End If
			End With
		Next lobjTargetPensionExportGroup

		If Not lngTargetPKPensionExportGroup = -1 Then
			blnOK = True
		Else
			blnOK = False
		End If

		lobjTargetPensionExportGroup = Nothing
		lobjSourcePensionExportGroup = Nothing

		' As in the field lookup, the ByRef key is assigned only after both passes complete
		' without error.
		rlngTargetPKPensionExportGroup = lngTargetPKPensionExportGroup

		Return blnOK

ErrHandler:
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = "modProcessing.IdentifyTargetPensionExportGroupPK "

			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

    
End Module
