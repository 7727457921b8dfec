' Copies company setup records from the objects read through gobjQTACBLSource into the store
' written through gobjQTACBLTarget. Each routine selects the source record, copies it into a
' target object and resolves its foreign keys to target primary keys. Keys are resolved either by
' matching lookup text or numbers against the collections held in gobjGlobalData, or through the
' Identify*PK helpers. The company routines take the source company ByRef and rewrite its FK
' fields in place, so the caller is left with a source company that carries target keys. The
' Select*Records calls must run before any Identify*PK call that reads the global contact or
' report collections. Every error is re-raised to the caller rather than being turned into a False
' result.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Module modProcessing

	
	''' <summary>
	''' Copies one bank account and its bank lookup row into the target and returns the new account
	''' key through rlngTargetBankAccount. The result is the account insert's success. If the source
	''' account is not found, the function returns False and rlngTargetBankAccount is left
	''' unchanged.
	''' </summary>
	Public Function ProcessBankAccount(ByRef rlngSourceBankAccount As Integer, ByRef rlngTargetBankAccount As Integer, ByVal vlngTargetPKCompany As Integer) As Boolean
		
		Dim lobjSourceBankAccounts As RALNOVEL.clsBankAccounts
		Dim lobjSourceLUBanks As RALNOVEL.clsLUBanks
		Dim lobjSourceBankAccount As RALNOVEL.clsBankAccount
		
		Dim lobjTargetBankAccount As DRADANIX.clsBankAccount
		Dim lobjTargetLUBanks As DRADANIX.clsLUBanks
		Dim lobjTargetLUBank As DRADANIX.clsLUBank
		
		Dim llngTargetPKLUBank As Integer
		
		Dim lblnOK As Boolean
		lobjTargetBankAccount = New DRADANIX.clsBankAccount
		lobjTargetLUBank = New DRADANIX.clsLUBank
		
		On Error GoTo ProcessBankAccount_Error
		
		lobjSourceBankAccounts = New RALNOVEL.clsBankAccounts
		
		' Every later step depends on this select, and only the first item of the returned
		' collection is used.
		lblnOK = gobjQTACBLSource.QGoldSelectEntity("BankAccount", rlngSourceBankAccount, lobjSourceBankAccounts)
		
		If lblnOK = True Then
			lobjSourceBankAccount = lobjSourceBankAccounts.Item(1)
			
			lobjSourceLUBanks = New RALNOVEL.clsLUBanks
			
			' Looks up the account's bank lookup row by the source FKLUBank, so the target account
			' can point at an equivalent target row.
			If gobjQTACBLSource.QGoldSelectEntity("LUBank", lobjSourceBankAccounts.Item(1).FKLUBank, lobjSourceLUBanks) = True Then
				
				CopySourceToTargetLUBank(lobjSourceLUBanks.Item(1), lobjTargetLUBank)
				
				' A lookup row is inserted only when no equal row already exists in the target.
				' This keeps a bank that is shared by several accounts from being duplicated.
				If IsLUBankRecordUnique(lobjTargetLUBank) = True Then
					' The insert passes llngTargetPKLUBank as its third argument, and the code
					' then uses that variable as the new row's key.
					lblnOK = gobjQTACBLTarget.QGoldInsertEntity("LUBank", lobjTargetLUBank, llngTargetPKLUBank)
					
					Call WriteToFile("Insert Look up Bank ", lblnOK, "[" & lobjTargetLUBank.BankSortCode & "]")
				Else
					' When the row is not unique, the key is taken from PKLUBank on the target
					' lookup object itself.
					llngTargetPKLUBank = lobjTargetLUBank.PKLUBank
				End If
				
				Call CopySourceToTargetBankAccount(lobjSourceBankAccount, lobjTargetBankAccount)
				
				' This assignment comes after the copy, so the mapped target key wins over
				' whatever the copy wrote to FKLUBank.
				lobjTargetBankAccount.FKLUBank = llngTargetPKLUBank
				' lblnOK is overwritten here, so a failed lookup insert shows only in the log line
				' and never in the return value.
				lblnOK = InsertBankAccountRecord(lobjTargetBankAccount)
				
				rlngTargetBankAccount = lobjTargetBankAccount.PKBankAccount
				
				lobjTargetBankAccount = Nothing
				lobjSourceBankAccount = Nothing
				
			Else
				' This branch runs when the bank lookup row is not found. Nothing has been copied
				' into lobjTargetLUBank, so the uniqueness check and any insert act on the object
				' as newly constructed.
				lobjSourceBankAccount = lobjSourceBankAccounts.Item(1)
				
				If IsLUBankRecordUnique(lobjTargetLUBank) = True Then
					lblnOK = gobjQTACBLTarget.QGoldInsertEntity("LUBank", lobjTargetLUBank, llngTargetPKLUBank)
					
					Call WriteToFile("Insert Look up Bank ", lblnOK, "[" & lobjTargetLUBank.BankSortCode & "]")
				Else
					llngTargetPKLUBank = lobjTargetLUBank.PKLUBank
				End If
				
				Call CopySourceToTargetBankAccount(lobjSourceBankAccount, lobjTargetBankAccount)
				
				lobjTargetBankAccount.FKLUBank = llngTargetPKLUBank
				lblnOK = InsertBankAccountRecord(lobjTargetBankAccount)
				
				rlngTargetBankAccount = lobjTargetBankAccount.PKBankAccount
			End If
		End If
		
		lobjSourceBankAccounts = Nothing
		
ProcessBankAccount_Exit: 
		ProcessBankAccount = lblnOK
		Exit Function
		
ProcessBankAccount_Error: 
		
		' Errors raised under the application title are relabelled with this routine's name so the
		' caller can see where they arose. Errors from any other source keep their Source, and
		' both kinds are re-raised with the same number and description.
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessBankAccount"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
	''' <summary>
	''' Maps the company's tax district to a target key and writes it back into
	''' robjCompany.FKTaxDistrict. A new target district is inserted when no equal one exists.
	''' </summary>
	Public Function ProcessCompanyTaxDistrict(ByRef robjCompany As RALNOVEL.clsCompany) As Boolean
		
		On Error GoTo ProcessCompanyTaxDistrict_Error
		
		Dim lobjSourceTaxDistricts As RALNOVEL.clsTaxDistricts
		Dim lobjTargetTaxDistricts As DRADANIX.clsTaxDistricts
		
		Dim lobjSourceTaxDistrict As RALNOVEL.clsTaxDistricts
		Dim lobjTargetTaxDistrict As DRADANIX.clsTaxDistrict
		
		Dim lblnOK As Boolean
		
		lobjTargetTaxDistrict = New DRADANIX.clsTaxDistrict
		lobjSourceTaxDistricts = New RALNOVEL.clsTaxDistricts
		
		' If the source district is not found, the target object keeps only the values it was
		' constructed with, and those are what the uniqueness check sees.
		If gobjQTACBLSource.QGoldSelectEntity("TaxDistrict", robjCompany.FKTaxDistrict, lobjSourceTaxDistricts) = True Then
			
			lobjTargetTaxDistrict.TaxDistrict = lobjSourceTaxDistricts.Item(1).TaxDistrict
			lobjTargetTaxDistrict.Description = lobjSourceTaxDistricts.Item(1).Description
			
		End If
		
		If IsTaxDistrictRecordUnique(lobjTargetTaxDistrict) = True Then
			lblnOK = InsertTaxDistrictRecord(lobjTargetTaxDistrict)
			
			Call WriteToFile("Insert Tax District ", lblnOK, "[" & lobjTargetTaxDistrict.TaxDistrict & "]")
			
			lobjTargetTaxDistricts = New DRADANIX.clsTaxDistricts
			' Re-reads the newest target district by primary key to learn the key of the row just
			' inserted. This relies on that row being the latest one.
			lblnOK = gobjQTACBLTarget.QGoldSelectEntityLatest("TaxDistrict", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionPrimaryKey, lobjTargetTaxDistricts)
			
			robjCompany.FKTaxDistrict = lobjTargetTaxDistricts.Item(1).PKTaxDistrict
			
		Else
			' Reuses an existing district through the key that the target object holds.
			robjCompany.FKTaxDistrict = lobjTargetTaxDistrict.PKTaxDistrict
			
		End If
		
ProcessCompanyTaxDistrict_Exit: 
		lobjTargetTaxDistrict = Nothing
		lobjSourceTaxDistrict = Nothing
		
		' lblnOK is set only on the insert path, so reusing an existing district returns False
		' even though FKTaxDistrict was updated.
		ProcessCompanyTaxDistrict = lblnOK
		Exit Function
		
ProcessCompanyTaxDistrict_Error: 
		
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessCompanyTaxDistrict"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
	''' <summary>
	''' A new contact is inserted for the company whenever its source contact is found. Unlike the
	''' bureau contact, no existing target contact is reused.
	''' </summary>
	Public Function ProcessCompanyContact(ByRef robjCompany As RALNOVEL.clsCompany) As Boolean
		
		Dim lobjSourceContacts As RALNOVEL.clsContacts
		Dim lobjSourceContact As RALNOVEL.clsContact
		
		Dim lblnOK As Boolean
		
		Dim llngTargetPKLUTitle As Integer
		
		Dim lobjTargetContact As New DRADANIX.clsContact

		On Error GoTo ProcessCompanyContact_Error
		
		lobjSourceContacts = New RALNOVEL.clsContacts
		lblnOK = gobjQTACBLSource.QGoldSelectEntity("Contact", robjCompany.FKContact, lobjSourceContacts)
		' When the source contact is not found, the function returns False and
		' robjCompany.FKContact keeps its source value.
		If lblnOK = False Then GoTo ProcessCompanyContact_Exit
		
		' Translates the source title key into a target title key through the two global title
		' collections.
		Call IdentifyTargetLUTitlePK(lobjSourceContacts.Item(1).FKLUTitle, gobjGlobalData.SourceLUTitles, gobjGlobalData.TargetLUTitles, llngTargetPKLUTitle)
		
		Call CopySourceToTargetContact(lobjSourceContacts.Item(1), lobjTargetContact)
		
		lobjTargetContact.FKLUTitle = llngTargetPKLUTitle
		
		lblnOK = InsertContactRecord(lobjTargetContact)
		
		' FKContact is replaced only after a successful insert. On failure it still holds the
		' source key.
		If lblnOK = True Then
			robjCompany.FKContact = lobjTargetContact.PKContact
		End If
		
		' Contact types are copied even when the insert failed. The target key passed is then
		' whatever PKContact the unsaved object holds.
		Call ProcessContactType(lobjSourceContacts.Item(1).PKContact, lobjTargetContact.PKContact)
		
ProcessCompanyContact_Exit: 
		lobjTargetContact = Nothing
		
		lobjSourceContacts = Nothing
		
		ProcessCompanyContact = lblnOK
		Exit Function
		
ProcessCompanyContact_Error: 
		
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessCompanyContact"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
	''' <summary>
	''' Resolves the company's bureau contact. It reuses a matching target contact when
	''' IdentifyTargetContactPK finds one, and otherwise inserts a copy of the source contact.
	''' </summary>
	Public Function ProcessCompanyContactBureau(ByRef robjCompany As RALNOVEL.clsCompany) As Boolean
		
		Dim lobjSourceContacts As RALNOVEL.clsContacts
		Dim lobjSourceContact As RALNOVEL.clsContact
		
		Dim lblnOK As Boolean
		
		Dim llngTargetPKContact As Long
		Dim llngTargetPKLUTitle As Integer
		
		Dim lobjTargetContact As New DRADANIX.clsContact

		On Error GoTo ProcessCompanyContact_Error
		
		' A bureau key of zero or less means there is no bureau contact. Nothing is changed and
		' the function returns False.
		If robjCompany.FKContactBureau > 0 Then
			
			lobjSourceContacts = New RALNOVEL.clsContacts
			lblnOK = gobjQTACBLSource.QGoldSelectEntity("Contact", robjCompany.FKContactBureau, lobjSourceContacts)
			
			' Refreshes the target contact list before matching, so contacts inserted earlier in
			' the run are seen and not inserted a second time.
			Call SelectTargetContactRecords()
			
			Call IdentifyTargetContactPK(robjCompany.FKContactBureau, lobjSourceContacts, gobjGlobalData.TargetContacts, llngTargetPKContact)
			
			' A positive key means an equal target contact exists. That key is used and no insert
			' happens.
			If llngTargetPKContact > 0 Then
				robjCompany.FKContactBureau = llngTargetPKContact
			Else
				' Inserts only if the source select succeeded, because Item(1) is read from its
				' result.
				If lblnOK = True Then
					
					Call IdentifyTargetLUTitlePK(lobjSourceContacts.Item(1).FKLUTitle, gobjGlobalData.SourceLUTitles, gobjGlobalData.TargetLUTitles, llngTargetPKLUTitle)
					
					Call CopySourceToTargetContact(lobjSourceContacts.Item(1), lobjTargetContact)
					
					lobjTargetContact.FKLUTitle = llngTargetPKLUTitle
					
					lblnOK = InsertContactRecord(lobjTargetContact)
					
					If lblnOK = True Then
						robjCompany.FKContactBureau = lobjTargetContact.PKContact
					End If
					
					Call ProcessContactType(lobjSourceContacts.Item(1).PKContact, lobjTargetContact.PKContact)
					
					lobjTargetContact = Nothing
					
				End If
				
			End If
			
			lobjSourceContacts = Nothing
			
		End If
		
ProcessCompanyContact_Exit: 
		' On the reuse path this returns the source select's result. On the insert path it returns
		' the insert's result.
		ProcessCompanyContactBureau = lblnOK
		Exit Function
ProcessCompanyContact_Error: 
		
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessCompanyContact"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Returns True without reading or writing any data, wrapped in the same error-handling shape
	''' as the other routines.
	''' </summary>
	Public Function BuildCompanyIndex() As Boolean
		
		On Error GoTo BuildCompanyIndex_Error
		
		BuildCompanyIndex = True
		
BuildCompanyIndex_Exit: 
		Exit Function
BuildCompanyIndex_Error: 
		
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.BuildCompanyIndex"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
	''' <summary>
	''' Copies the single default user management row to the target only when the target has none.
	''' An existing target row is left untouched.
	''' </summary>
	Public Function ProcessDefaultUserManagement() As Boolean
		
		Dim lobjSourceDefaultUserManagements As RALNOVEL.clsDefaultUserManagements
		Dim lobjSourceDefaultUserManagement As RALNOVEL.clsDefaultUserManagement
		
		Dim lobjTargetDefaultUserManagements As DRADANIX.clsDefaultUserManagements
		Dim lobjTargetDefaultUserManagement As DRADANIX.clsDefaultUserManagement
		
		Dim lblnOK As Boolean
		Dim lblnResults As Boolean
		
		lobjTargetDefaultUserManagement = New DRADANIX.clsDefaultUserManagement
		
		On Error GoTo ProcessDefaultUserManagement_Error
		
		lobjSourceDefaultUserManagements = New RALNOVEL.clsDefaultUserManagements
		lblnOK = gobjQTACBLSource.QGoldSelectEntities("DefaultUserManagement", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionAll, lobjSourceDefaultUserManagements)
		
		lobjTargetDefaultUserManagements = New DRADANIX.clsDefaultUserManagements
		lblnResults = gobjQTACBLTarget.QGoldSelectEntities("DefaultUserManagement", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionAll, lobjTargetDefaultUserManagements)
		
		If lblnOK = True Then
			
			' Only the first source row is used.
			Call CopySourceToTargetDefaultUserManagement(lobjSourceDefaultUserManagements.Item(1), lobjTargetDefaultUserManagement)
			
			If lblnResults = True Then
				
			Else
				' The result becomes the insert's success. When the target already had a row, the
				' result stays the source select's success.
				lblnOK = InsertDefaultUserManagementRecord(lobjTargetDefaultUserManagement)
				
			End If
			
			lobjTargetDefaultUserManagement = Nothing
		End If
		
		lobjSourceDefaultUserManagements = Nothing
		
ProcessDefaultUserManagement_Exit: 
		ProcessDefaultUserManagement = lblnOK
		Exit Function
		
ProcessDefaultUserManagement_Error: 
		
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessDefaultUserManagement"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
	Public Function ProcessFBIRegistration() As Boolean
		
		Dim lobjSourceFBIRegistrations As RALNOVEL.clsFBIRegistrations
		Dim lobjSourceFBIRegistration As RALNOVEL.clsFBIRegistration
		
		Dim lobjTargetFBIRegistrations As DRADANIX.clsFBIRegistrations
		Dim lobjTargetFBIRegistration As DRADANIX.clsFBIRegistration
		
		Dim lblnOK As Boolean
		Dim lblnResults As Boolean
		
		Dim llngTargetPKContact As Integer
		
		lobjTargetFBIRegistration = New DRADANIX.clsFBIRegistration
		
		On Error GoTo ProcessFBIRegistration_Error
		
		' Both contact lists are loaded first because IdentifyTargetContactPK below reads
		' gobjGlobalData.SourceContacts and TargetContacts.
		Call SelectSourceContactRecords()
		Call SelectTargetContactRecords()
		
		lobjSourceFBIRegistrations = New RALNOVEL.clsFBIRegistrations
		lblnOK = gobjQTACBLSource.QGoldSelectEntities("FBIRegistration", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionAll, lobjSourceFBIRegistrations)
		
		lobjTargetFBIRegistrations = New DRADANIX.clsFBIRegistrations
		lblnResults = gobjQTACBLTarget.QGoldSelectEntities("FBIRegistration", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionAll, lobjTargetFBIRegistrations)
		
		If lblnOK = True Then
			
			' Maps the registration's contact to its target key before the copy, so it can be
			' written over the copied FKContact.
			Call IdentifyTargetContactPK(lobjSourceFBIRegistrations.Item(1).FKContact, gobjGlobalData.SourceContacts, gobjGlobalData.TargetContacts, llngTargetPKContact)
			
			Call CopySourceToTargetFBIRegistration(lobjSourceFBIRegistrations.Item(1), lobjTargetFBIRegistration)
			
			lobjTargetFBIRegistration.FKContact = llngTargetPKContact
			
			If lblnResults = True Then
				
			Else
				' The registration is inserted only when the target has no registration rows yet.
				lblnOK = InsertFBIRegistrationRecord(lobjTargetFBIRegistration)
				
			End If
			
			' Contact types are processed whether or not a registration was inserted.
			Call ProcessContactType(lobjSourceFBIRegistrations.Item(1).FKContact, llngTargetPKContact)
			
			lobjTargetFBIRegistration = Nothing
			
		End If
		
		lobjSourceFBIRegistrations = Nothing
		
ProcessFBIRegistration_Exit: 
		ProcessFBIRegistration = lblnOK
		Exit Function
		
ProcessFBIRegistration_Error: 
		
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessFBIRegistration"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
	''' <summary>
	''' Updates the target's existing default company row from the first source row, with each
	''' foreign key remapped to its target key.
	''' </summary>
	Public Function ProcessDefaultCompany() As Boolean
		
		Dim lobjSourceDefaultCompanys As RALNOVEL.clsDefaultCompanys
		Dim lobjSourceDefaultCompany As RALNOVEL.clsDefaultCompany
		
		Dim lobjTargetDefaultCompanys As DRADANIX.clsDefaultCompanys
		Dim lobjTargetDefaultCompany As New DRADANIX.clsDefaultCompany
		
		Dim lblnOK As Boolean
		Dim lblnResults As Boolean
		
		Dim lobjSourceReports As New RALNOVEL.clsReports
		
		Dim llngTargetPKContact As Integer
		Dim llngTargetPKPayslipReport As Integer
		Dim llngTargetPKTaxDistrict As Integer
		Dim llngTargetPKLUPayFrequency As Integer
		Dim llngTargetPKLUNICode As Integer
		Dim llngTargetPKLUPaymentMethod As Integer
		Dim llngTargetPKLUBACSFileFormat As Integer
		
		Dim lobjTargetEmployee As RALNOVEL.clsEmployee
		
		On Error GoTo ProcessDefaultCompany_Error
		
		' Loads the contact and report lists that the Identify*PK calls below compare against.
		' Source reports go into a local collection, which is passed explicitly.
		Call SelectSourceContactRecords()
		Call SelectTargetContactRecords()
		Call SelectSourceReportRecords(lobjSourceReports)
		Call SelectTargetReportRecords()
		
		lobjSourceDefaultCompanys = New RALNOVEL.clsDefaultCompanys
		lblnOK = gobjQTACBLSource.QGoldSelectEntities("DefaultCompany", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionAll, lobjSourceDefaultCompanys)
		
		lobjTargetDefaultCompanys = New DRADANIX.clsDefaultCompanys
		lblnResults = gobjQTACBLTarget.QGoldSelectEntities("DefaultCompany", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionAll, lobjTargetDefaultCompanys)
		
		If lblnOK = True Then
			Call IdentifyTargetContactPK(lobjSourceDefaultCompanys.Item(1).FKContact, gobjGlobalData.SourceContacts, gobjGlobalData.TargetContacts, llngTargetPKContact)
			
			Call IdentifyTargetLUPayFrequencyPK(lobjSourceDefaultCompanys.Item(1).FKLUPayFrequency, gobjGlobalData.SourceLUPayFrequencys, gobjGlobalData.TargetLUPayFrequencys, llngTargetPKLUPayFrequency)
			
			Call IdentifyTargetLUBACSFileFormatsPK(lobjSourceDefaultCompanys.Item(1).FKLUBACSFileFormat, gobjGlobalData.SourceLUBACSFileFormats, gobjGlobalData.TargetLUBACSFileFormats, llngTargetPKLUBACSFileFormat)
			
			Call IdentifyTargetPayslipReportPK(lobjSourceDefaultCompanys.Item(1).FKPayslipReport, lobjSourceReports, gobjGlobalData.TargetReports, llngTargetPKPayslipReport)
			
			' Tax district mapping takes no lookup collections, unlike the other mappings.
			Call IdentifyTargetTaxDistrictPK(lobjSourceDefaultCompanys.Item(1).FKTaxDistrict, llngTargetPKTaxDistrict)
			
			lobjTargetEmployee = New RALNOVEL.clsEmployee
			' The NI code mapping also receives a newly created employee object.
			Call IdentifyTargetLUNICodePK(lobjSourceDefaultCompanys.Item(1).FKLUNICode, gobjGlobalData.SourceLUNICodes, gobjGlobalData.TargetLUNICodes, llngTargetPKLUNICode, lobjTargetEmployee)
			
			Call IdentifyTargetLUPaymentMethodPK(lobjSourceDefaultCompanys.Item(1).FKLUPaymentMethod, gobjGlobalData.SourceLUPaymentMethods, gobjGlobalData.TargetLUPaymentMethods, llngTargetPKLUPaymentMethod, False)
			
			' Replaces the newly created instance with the first existing target row, so the later
			' write is an update and not an insert. This needs the target select to have returned
			' at least one row.
			lobjTargetDefaultCompany = lobjTargetDefaultCompanys.Item(1)
			
			Call CopySourceToTargetDefaultCompany(lobjSourceDefaultCompanys.Item(1), lobjTargetDefaultCompany)
			
			With lobjTargetDefaultCompany
				
				' The mapped keys are assigned after the copy, so they replace whatever the copy
				' wrote into these fields.
				.FKLUNICode = llngTargetPKLUNICode
				.FKLUPaymentMethod = llngTargetPKLUPaymentMethod
				.FKContact = llngTargetPKContact
				.FKLUPayFrequency = llngTargetPKLUPayFrequency
				.FKLUBACSFileFormat = llngTargetPKLUBACSFileFormat
				.FKPayslipReport = llngTargetPKPayslipReport
				.FKTaxDistrict = llngTargetPKTaxDistrict
				
				' An empty NormalHoursWorked is given the value "D" before the update.
				If .NormalHoursWorked = "" Then
					.NormalHoursWorked = "D"
				End If
			End With
			
			' The result is the update's success.
			lblnOK = UpdateDefaultCompanyRecord(lobjTargetDefaultCompany)
			
			lobjTargetDefaultCompany = Nothing
		End If
		
		lobjSourceDefaultCompanys = Nothing
		
ProcessDefaultCompany_Exit: 
		ProcessDefaultCompany = lblnOK
		Exit Function
		
ProcessDefaultCompany_Error: 
		
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessDefaultCompany"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
	''' <summary>
	''' Rewrites robjCompany.FKPayslipReport to the target report that has the same ReportNumber as
	''' the source report. For example, if source key 7 has ReportNumber 12 and target report 3 has
	''' ReportNumber 12, the FK becomes 3.
	''' </summary>
	Public Function ProcessCompanyPayslipType(ByRef robjCompany As RALNOVEL.clsCompany) As Boolean
		
		On Error GoTo ProcessCompanyPayslipType_Error
		
		Dim lobjSourceReports As New RALNOVEL.clsReports
		Dim lblnOK As Boolean
		
		Dim lintXReportNumber As Integer
		
		Dim lobjTargetReports As DRADANIX.clsReports
		Dim lobjTargetReportX As DRADANIX.clsReport
		
		lblnOK = gobjQTACBLSource.QGoldSelectEntity("Report", robjCompany.FKPayslipReport, lobjSourceReports)
		
		If lblnOK = True Then
			' If the source report is not found, lintXReportNumber stays 0 and is matched as 0.
			lintXReportNumber = lobjSourceReports.Item(1).ReportNumber
		End If
		
		lobjTargetReports = New DRADANIX.clsReports
		lblnOK = gobjQTACBLTarget.QGoldSelectEntities("Report", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionAll, lobjTargetReports)
		
		If lblnOK = True Then
			
			' The loop has no Exit For, so when several target reports share the number, the last
			' one wins. With no match, the FK keeps its source value.
			For	Each lobjTargetReportX In lobjTargetReports.CollectionObj
				If lobjTargetReportX.ReportNumber = lintXReportNumber Then
					robjCompany.FKPayslipReport = lobjTargetReportX.PKReport
				End If
			Next lobjTargetReportX
			
			lobjTargetReportX = Nothing
		End If
		
		lobjTargetReports = Nothing
		
ProcessCompanyPayslipType_Exit: 
		' The result reflects only the target reports select.
		ProcessCompanyPayslipType = lblnOK
		Exit Function
		
ProcessCompanyPayslipType_Error: 
		
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessCompanyPayslipType"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
	''' <summary>
	''' Rewrites robjCompany.FKLUPayFrequency by matching the PayFrequency text. For example, a
	''' source key of 4 whose text equals that of target row 9 becomes 9.
	''' </summary>
	Public Function ProcessCompanyPayFrequency(ByRef robjCompany As RALNOVEL.clsCompany) As Boolean
		
		Dim lobjLUPayFrequency As RALNOVEL.clsLUPayFrequency
		
		Dim lobjTargetLUPayFrequency As DRADANIX.clsLUPayFrequency
		
		Dim lblnOK As Boolean
		
		Dim llngPKTargetPayFrequency As Integer
		
		Dim lstrSourcePayFrequency As String = ""
		
		On Error GoTo ProcessCompanyPayFrequency_Error
		
		' Finds the text of the source pay frequency. If the key is absent, the text stays an
		' empty string.
		For	Each lobjLUPayFrequency In gobjGlobalData.SourceLUPayFrequencys.CollectionObj
			If lobjLUPayFrequency.PKLUPayFrequency = robjCompany.FKLUPayFrequency Then
				lstrSourcePayFrequency = lobjLUPayFrequency.PayFrequency
				Exit For
			End If
		Next lobjLUPayFrequency
		
		For	Each lobjTargetLUPayFrequency In gobjGlobalData.TargetLUPayFrequencys.CollectionObj
			' The first target row with equal text wins. When nothing matches,
			' llngPKTargetPayFrequency stays 0.
			If lobjTargetLUPayFrequency.PayFrequency = lstrSourcePayFrequency Then
				llngPKTargetPayFrequency = lobjTargetLUPayFrequency.PKLUPayFrequency
				Exit For
			End If
		Next lobjTargetLUPayFrequency
		
		' The FK is overwritten even with 0, so an unmatched frequency clears the link.
		robjCompany.FKLUPayFrequency = llngPKTargetPayFrequency
		
		lobjTargetLUPayFrequency = Nothing
		
		lobjLUPayFrequency = Nothing
		
ProcessCompanyPayFrequency_Exit: 
		' lblnOK is never assigned in this function, so the result is False.
		ProcessCompanyPayFrequency = lblnOK
		Exit Function
		
ProcessCompanyPayFrequency_Error: 
		
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessCompanyPayFrequency"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
	''' <summary>
	''' Rewrites robjCompany.FKSection by matching the Section text of the source section against
	''' the target sections. The first equal target row wins, and the FK becomes 0 when nothing
	''' matches.
	''' </summary>
	Public Function ProcessCompanySection(ByRef robjCompany As RALNOVEL.clsCompany) As Boolean
		
		Dim lobjSection As RALNOVEL.clsSection
		
		Dim lobjTargetSection As DRADANIX.clsSection
		
		Dim lblnOK As Boolean
		
		Dim llngPKTargetSection As Integer
		Dim llngTargetNoneSectionPK As Integer
		
		Dim lstrSourceSection As String = ""
		
		On Error GoTo ProcessCompanySection_Error
		
		' An unmatched source key leaves lstrSourceSection as an empty string, which is then
		' compared against the target sections.
		For	Each lobjSection In gobjGlobalData.SourceSections.CollectionObj
			If lobjSection.PKSection = robjCompany.FKSection Then
				lstrSourceSection = lobjSection.Section
				Exit For
			End If
		Next 
		
		For	Each lobjTargetSection In gobjGlobalData.TargetSections.CollectionObj
			If lobjTargetSection.Section = lstrSourceSection Then
				llngPKTargetSection = lobjTargetSection.PKSection
				
				' The "(NONE)" comparison ignores case because both sides are compared after
				' UCase.
				If UCase(lstrSourceSection) = "(NONE)" Then
					llngTargetNoneSectionPK = llngPKTargetSection
				End If
				
				Exit For
			End If
		Next 
		
		robjCompany.FKSection = llngPKTargetSection
		
		lobjTargetSection = Nothing
		
		lobjSection = Nothing
		
ProcessCompanySection_Exit: 
		' lblnOK is never assigned in this function, so the result is False.
		ProcessCompanySection = lblnOK
		Exit Function
		
ProcessCompanySection_Error: 
		
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessCompanySection"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
End Module
