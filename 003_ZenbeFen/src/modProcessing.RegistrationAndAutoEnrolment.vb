Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility
Imports ADODB
Imports System.Data.SqlClient

Partial Module modProcessing

#Region "Private Module Processing Methods"
	' ----------------------------------------------------------------------------------------------------------------------------------------------------
	' PROCEDURE:		ProcessRegistration
	' DESCRIPTION:		Processes the Regsitration records in the source database by copying it to the target Registration record.
	'                   Because at year end, the Licence Expiry Date is rolled back 1 year to take it to the last licence expiry
	'                   in the old tax year in order to provide a base for charges use in the CT year end processing (the
	'                   latter also using the programme as the licence save expiry only gets rolled forward 1 year on the
	'                   Collection page, not by the running of the CT rollover programme.
	' PARAMETERS:		rstrVariantName - variant name by ref.
	' RETURNS:			True or False
	' ----------------------------------------------------------------------------------------------------------------------------------------------------
	Public Function ProcessRegistration(ByRef rstrVariantName As String) As Boolean

		Dim blnOK As Boolean
		Dim colSourceRegistrations As RALNOVEL.clsRegistrations
		Dim colTargetRegistrations As DRADANIX.clsRegistrations
		Dim dtmLicenceExpiryDate As Date
		Dim intFKUser As Integer
		Dim lngPINGroups12 As Long
		Dim lngPKTarget As Integer
		Dim objSourceRegistration As RALNOVEL.clsRegistration
		Dim objTargetRegistration As DRADANIX.clsRegistration
		Dim routine_name As String
		Dim source_nameFORUPDATE As String
		Dim mstrSQL As String

		Dim mrstUpdatesForTargetTable As ADODB.Recordset
		Dim mstrSourceNameForInsert As String

		Dim strSQL As String
		strSQL = ""
		source_nameFORUPDATE = ""


		Const mstrFailureLogCode As String = ""

		intFKUser = 0

		' Set up error handling.
		On Error GoTo ProcessRegistration_ERROR

		' Set up variables used as parameters within the procedure.

		source_nameFORUPDATE = "Registration"

		' Import Registration records which are those that have been added automatically to cope with missing foreign keys
		colTargetRegistrations = New DRADANIX.clsRegistrations
		blnOK = gobjQTACBLTarget.QGoldSelectEntities(source_nameFORUPDATE, DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.gintGOLD_ALL, colTargetRegistrations, Nothing, DRADANIX.clsQTACBL.QGoldSortOrderEnum.gintGOLD_SORT_NONE)

		If colTargetRegistrations.Count > 0 Then
			' Only the first target row is looked at. Its key is reused so the update replaces
			' that row instead of adding one. The copy runs only while that row's PIN group 1 is
			' empty, so a second run leaves a completed row alone.
			lngPKTarget = colTargetRegistrations(1).PKRegistration

			' Get the source record - normally there is onlt one but there may be more - for example when we process a migration
			' for TIP sub systems.
			colSourceRegistrations = New RALNOVEL.clsRegistrations
			' Only the first source row is copied, even when the selection returns several.
			blnOK = gobjQTACBLSource.QGoldSelectEntities(source_nameFORUPDATE, RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.gintGOLD_ALL, colSourceRegistrations, Nothing, RALNOVEL.clsQTACBL.QGoldSortOrderEnum.gintGOLD_SORT_NONE)

			' Get the source record - if the target letters records have not been added yet, the source collection
			' may contain more than one record
			objSourceRegistration = colSourceRegistrations.Item(1)
			objTargetRegistration = New DRADANIX.clsRegistration

			' Ensure record is not updated again
			If colTargetRegistrations(1).RegistrationPINGroup1 = "" Then

				' Assign data
				' QU123 - The new rollover function in GOLD performs a copy of every Registration field.
				' Copy from source to target class
				modCopyClass.CopySourceToTargetRegistration(objSourceRegistration, objTargetRegistration)

				' Overwrite the primary key
				objTargetRegistration.PKRegistration = lngPKTarget

				' Amend the licence expiry by - 1 year
				lngPINGroups12 = CLng(objSourceRegistration.RegistrationPINGroup1 & objSourceRegistration.RegistrationPINGroup2.Substring(0, 2))
				dtmLicenceExpiryDate = objSourceRegistration.LicenseExpiryDate
				' The expiry is stepped back one whole year at a time until it falls before 6
				' April of the year two after gintFIRST_TAX_YEAR_1516. A date already before that
				' cut-off is left unchanged. + binds tighter than &, so the year is added before
				' the text is joined. For example, were the constant 2015, the cut-off would be
				' 06/04/2017, and 30/04/2018 would become 30/04/2017 and then 30/04/2016. DateAdd
				' turns 29 February into 28 February. CDate reads the string with the current
				' culture, so it means 6 April only where the day comes before the month.
				While CDate2Julian(dtmLicenceExpiryDate) >= CDate2Julian(CDate("06/04/" & gintFIRST_TAX_YEAR_1516 + 2))
					dtmLicenceExpiryDate = DateAdd(DateInterval.Year, -1, dtmLicenceExpiryDate)
				End While
				objTargetRegistration.LicenseExpiryDate = dtmLicenceExpiryDate

				' Perform the update
				blnOK = UpdateRegistrationRecord(objTargetRegistration)

			End If

		Else
			' No records have yet been added to the target database so we need to insert the Registration record first

			colSourceRegistrations = New RALNOVEL.clsRegistrations
			blnOK = gobjQTACBLSource.QGoldSelectEntities(source_nameFORUPDATE, RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.gintGOLD_ALL, colSourceRegistrations, Nothing, RALNOVEL.clsQTACBL.QGoldSortOrderEnum.gintGOLD_SORT_NONE)

			If (colSourceRegistrations.Count > 0) Then
				objSourceRegistration = colSourceRegistrations.Item(1)
				objTargetRegistration = New DRADANIX.clsRegistration

				' Copy from source to target class
				modCopyClass.CopySourceToTargetRegistration(objSourceRegistration, objTargetRegistration)

				' Do not overwrite the primary key as the target database is empty so the PK will be an
				' IDENTITY field (5/5/06)
				lngPINGroups12 = CLng(objSourceRegistration.RegistrationPINGroup1 & objSourceRegistration.RegistrationPINGroup2.Substring(0, 2))

				' Amend the licence expiry by - 1 year
				dtmLicenceExpiryDate = objSourceRegistration.LicenseExpiryDate
				' This is the same roll-back as on the update path. Keep the two loops and their
				' cut-off in step.
				While CDate2Julian(dtmLicenceExpiryDate) >= CDate2Julian(CDate("06/04/" & gintFIRST_TAX_YEAR_1516 + 2))
					dtmLicenceExpiryDate = DateAdd(DateInterval.Year, -1, dtmLicenceExpiryDate)
				End While
				objTargetRegistration.LicenseExpiryDate = dtmLicenceExpiryDate

				' QU123 - Luckily the licence expiry date is now in the start of the new TY where it
				' would have been anyway without year end - EXCEPT for the special case with PIN Groups 1 & 2
				' of 100000, where we want to leave the value as being used which is the 30th April in the old
				' tax year.
				If lngPINGroups12 = "100000" Then
					' This runs only on the insert path and replaces the rolled-back date. When
					' PIN group 1 followed by the first two characters of group 2 reads as 100000,
					' the expiry is fixed at 30 April of the year after gintFIRST_TAX_YEAR_1516.
					' That number is built with Substring(0, 2) and CLng, so a group 2 shorter
					' than two characters, or joined text that is not numeric, raises an error
					' that the handler re-raises. The existing-target path applies no such
					' override. Like the cut-off, the "30/04/" text needs a day-first culture.
					objTargetRegistration.LicenseExpiryDate = CDate("30/04/" & gintFIRST_TAX_YEAR_1516 + 1)
				End If

				blnOK = UpdateRegistrationRecord(objTargetRegistration)

				' On this path the function returns the outcome of this insert; the update's
				' result is overwritten.
				blnOK = InsertRegistrationRecord(objTargetRegistration)
			End If

		End If

		' Release Ojbect
		mrstUpdatesForTargetTable = Nothing
		colSourceRegistrations = Nothing
		colTargetRegistrations = Nothing
		objSourceRegistration = Nothing
		Return blnOK


ProcessRegistration_ERROR:
		' Trap for error in called function
		With Err
			' Errors raised under the application's own title are relabelled with this procedure's
			' name before being re-raised, while errors from other sources keep their source.
			' Either way the error reaches the caller instead of a False return. The other
			' procedures' handlers follow the same rule.
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessRegistration"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	' ----------------------------------------------------------------------------------------------------------------------------------------------------
	' PROCEDURE:		ProcessErrorLog
	' DESCRIPTION:		Processes the ErrorLog records in the source database by copying it to the target ErrorLog record.
	' PARAMETERS:		None
	' RETURNS:			True or False
	' ----------------------------------------------------------------------------------------------------------------------------------------------------
	Public Function ProcessErrorLog() As Boolean

		Dim blnOK As Boolean
		Dim colTargetErrorLogs As DRADANIX.clsErrorLogs
		Dim colSourceErrorLogs As RALNOVEL.clsErrorLogs
		Dim objTargetErrorLog As DRADANIX.clsErrorLog
		Dim objSourceErrorLog As RALNOVEL.clsErrorLog
		Dim routine_name As String
		Dim source_nameFORUPDATE As String

		' Set up error handling.
		On Error GoTo ProcessErrorLog_ERROR

		' Set up variables used as parameters within the procedure.

		source_nameFORUPDATE = "ErrorLog"

		' Import ErrorLog records which are those that have been added automatically to cope with missing foreign keys
		colTargetErrorLogs = New DRADANIX.clsErrorLogs
		blnOK = gobjQTACBLTarget.QGoldSelectEntities(source_nameFORUPDATE, DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.gintGOLD_ALL, colTargetErrorLogs, Nothing, DRADANIX.clsQTACBL.QGoldSortOrderEnum.gintGOLD_SORT_NONE)

		' The error log is copied only into an empty target table, so running again adds no
		' duplicate rows, and nothing is merged into a table that already has rows.
		If colTargetErrorLogs.Count = 0 Then
			' No records have yet been added to the target database so we need to insert the ErrorLog record first

			colSourceErrorLogs = New RALNOVEL.clsErrorLogs
			blnOK = gobjQTACBLSource.QGoldSelectEntities(source_nameFORUPDATE, RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.gintGOLD_ALL, colSourceErrorLogs, Nothing, RALNOVEL.clsQTACBL.QGoldSortOrderEnum.gintGOLD_SORT_NONE)
			If colSourceErrorLogs.Count > 0 Then

				For Each objSourceErrorLog In colSourceErrorLogs.CollectionObj
					objTargetErrorLog = New DRADANIX.clsErrorLog
					' blnOK keeps only the last insert's result. An earlier failure is not
					' reported unless it raises.
					blnOK = InsertErrorLogRecord(objTargetErrorLog)
				Next
			End If
		End If

		' Release OBject
		colSourceErrorLogs = Nothing
		colTargetErrorLogs = Nothing
		objTargetErrorLog = Nothing
		Return blnOK

ProcessErrorLog_ERROR:
		' Trap for error in called function
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessErrorLog"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	'	' ----------------------------------------------------------------------------------------------------------------------------------------------------
	'	' PROCEDURE:		ProcessCompanyAELetters
	'	' DESCRIPTION:		Processes all the Company AE Letter records in the source database by copying each record to the target
	'	'                   database in turn. This procedure also calls an external procedure to look up the ID link fields (PK and FK ones)
	'	'                   and where null, add a record to the target database in order to satisfy referential integrity.
	'	'                   The PKCompanyAELetters field is not copied, both in this procedure and in modCopyClass, according to the specs.
	'	' PARAMETERS:		lngSourcePKCompany As Long
	'	'                   lngTargetPKCompany As Long
	'	'                   blnAlreadyMigrated As Boolean
	'	' RETURNS:			True or False
	'	' ----------------------------------------------------------------------------------------------------------------------------------------------------
	Public Function ProcessCompanyAELetters(ByVal vlngSourcePKCompany As Long, ByVal vlngTargetPKCompany As Long,
																			ByVal vblnAlreadyMigrated As Boolean,
																			ByVal vcolTargetAEContacts As DRADANIX.clsAEContacts,
																			ByVal vcolSourceAEContacts As RALNOVEL.clsAEContacts) As Boolean

		Dim blnOK As Boolean
		Dim colSourceCompanyAELetters As RALNOVEL.clsCompanyAELetterss
		Dim colTargetAEContacts As DRADANIX.clsAEContacts
		Dim colTargetCompanyAELetters As DRADANIX.clsCompanyAELetterss
		Dim colTargetPensionFunds As DRADANIX.clsPensionFunds
		Dim dtblMD As DataTable
		Dim lngFKGeneralAEquery As Long
		Dim lngFKEmpOptIn As Long
		Dim lngFKEmpOptOut As Long
		Dim lngFKPensionFund As Long
		Dim lngFKSignatoryAELetters As Long
		Dim objSourceCompanyAELetters As RALNOVEL.clsCompanyAELetters
		' A single instance is reused for every letter and is refilled by the copy on each pass.
		Dim objTargetCompanyAELetters As New DRADANIX.clsCompanyAELetters

		' Set up variables used as parameters within the procedure.
		Const mstrCalledFrom As String = "ProcessCompanyAELetters"
		Const mstrLogCategory As String = cstrMIGRATE_DATA
		' Set up processing variables.
		Const mstrSourceName As String = "CompanyAELetters"
		Const mstrTargetName As String = "CompanyAELetters"
		Const mstrFailureLogCode As String = ""

		' Import CompanyAEletters records which are those that have been added automatically to cope with missing foreign keys
		colTargetCompanyAELetters = New DRADANIX.clsCompanyAELetterss
		colTargetAEContacts = New DRADANIX.clsAEContacts
		dtblMD = New DataTable
		' Statements before the On Error line below do not pass through this procedure's handler,
		' so a failure constructing these objects is raised without the procedure name.
		Dim clsMetaData As New CALDATIX.clsMetaData()

		' Set up error handling.
		On Error GoTo ProcessCompanyAELetters_ERROR

		' Has the target table been populated yet?
		' use the clsMetaData easyDB object to read the table data
		If clsMetaData.GetTable(dtblMD, "tblCompanyAELetters") Then
			' METADATA populated

			blnOK = gobjQTACBLTarget.QGoldSelectEntityByFK(mstrTargetName, "Company", vlngTargetPKCompany, colTargetCompanyAELetters, "")

			' Has the Target table been populated yet?
			If colTargetCompanyAELetters.Count = 0 Then
				' Get Source Records for matching Company
				colSourceCompanyAELetters = New RALNOVEL.clsCompanyAELetterss

				' Letters are copied only when the target company has none yet, so a rerun adds
				' nothing for a company already done.
				blnOK = gobjQTACBLSource.QGoldSelectEntityByFK(mstrSourceName, "Company", vlngSourcePKCompany, colSourceCompanyAELetters, "")

				If colSourceCompanyAELetters.Count > 0 Then

					For Each objSourceCompanyAELetters In colSourceCompanyAELetters.CollectionObj
						' Get the target PensionFund records but we need the company FK to do this so it is different from the one coming in.
						colTargetPensionFunds = New DRADANIX.clsPensionFunds

						' The target pension funds are re-read for every letter. A letter whose
						' pension fund selection returns False is skipped, with no insert and no
						' change to blnOK.
						If gobjQTACBLTarget.QGoldSelectEntityByFK("PensionFund", "Company", vlngTargetPKCompany, colTargetPensionFunds, "") Then
							' Each record is copied in turn, with the Key Ancillary function being called to
							' look up key IDs and also add to the target database if necessary

							' A Pension Fund may exist where it hasn't previously been migrated because they aren't
							' contributed to by this pension fund migration, but are used as lookups by that source,
							' in which case create a record as necessary in the target database.
							IdentifyTargetPensionFundPK(objSourceCompanyAELetters.FKPensionFund, gobjGlobalData.SourceCompanyPensionFunds, colTargetPensionFunds, lngFKPensionFund)
							modCopyClass.CopySourceToTargetCompanyAELetters(objSourceCompanyAELetters, objTargetCompanyAELetters)

							' These FK assignments must come after the copy, which would otherwise
							' leave the source database's keys on the target record.
							objTargetCompanyAELetters.FKPensionFund = lngFKPensionFund

							'*** SUPPORT FOR SRE PLANS
							' pass the target and source AEContactCollections into the proceudre.
							IdentifyTargetAEContactPK(objSourceCompanyAELetters.FKGeneralAEQueries, vcolSourceAEContacts, vcolTargetAEContacts, lngFKGeneralAEquery)
							objTargetCompanyAELetters.FKGeneralAEQueries = lngFKGeneralAEquery

							IdentifyTargetAEContactPK(objSourceCompanyAELetters.FKSignatoryAELetters, vcolSourceAEContacts, vcolTargetAEContacts, lngFKSignatoryAELetters)
							objTargetCompanyAELetters.FKSignatoryAELetters = lngFKSignatoryAELetters

							IdentifyTargetAEContactPK(objSourceCompanyAELetters.FKEmpOptOut, vcolSourceAEContacts, vcolTargetAEContacts, lngFKEmpOptOut)
							objTargetCompanyAELetters.FKEmpOptOut = lngFKEmpOptOut

							IdentifyTargetAEContactPK(objSourceCompanyAELetters.FKEmpOptIn, vcolSourceAEContacts, vcolTargetAEContacts, lngFKEmpOptIn)
							objTargetCompanyAELetters.FKEmpOptIn = lngFKEmpOptIn

							' need to add the Target PK Company to the FK Company field on the target object
							objTargetCompanyAELetters.FKCompany = vlngTargetPKCompany

							' Do a direct insert as it is a new record to be added.
							blnOK = InsertCompanyAELettersRecord(objTargetCompanyAELetters)
						End If


					Next

				End If

				' Re-get the target CompanyAELetters records outside the if loop above because the counter will have changed from zero
				colTargetCompanyAELetters = New DRADANIX.clsCompanyAELetterss


				' This re-read is not limited to the company, and its result, not the inserts', is
				' what the function returns.
				blnOK = gobjQTACBLTarget.QGoldSelectEntities(mstrTargetName, DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.gintGOLD_ALL, colTargetCompanyAELetters, Nothing, DRADANIX.clsQTACBL.QGoldSortOrderEnum.gintGOLD_SORT_NONE)

			End If
		End If

		' Release OBject
		colSourceCompanyAELetters = Nothing
		objSourceCompanyAELetters = Nothing
		objTargetCompanyAELetters = Nothing
		Return blnOK

ProcessCompanyAELetters_ERROR:
		' Trap for error in called function
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessCompanyAELetters"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function


	'	' ----------------------------------------------------------------------------------------------------------------------------------------------------
	'	' PROCEDURE:		ProcessCompanyAEContacts
	'	' DESCRIPTION:		Processes all the Company AE Contact records in the source database by copying each record to the target
	'	'                   database in turn. This procedure also calls an external procedure to look up the ID link fields (PK and FK ones)
	'	'                   and where null, add a record to the target database in order to satisfy referential integrity.
	'	'                   The PKCompanyAEContacts field is not copied, both in this procedure and in modCopyClass, according to the specs.
	'	' PARAMETERS:		lngSourcePKCompany As Long
	'	'                   lngTargetPKCompany As Long
	'	'                   blnAlreadyMigrated As Boolean
	'	' RETURNS:			True or False
	'	' ----------------------------------------------------------------------------------------------------------------------------------------------------
	Public Function ProcessCompanyAEContacts(ByVal vlngSourcePKCompany As Long, ByVal vlngTargetPKCompany As Long, ByVal vblnAlreadyMigrated As Boolean, ByRef rcolTargetAEContacts As DRADANIX.clsAEContacts, ByRef rcolSourceAEContacts As RALNOVEL.clsAEContacts) As Boolean

		Dim blnOK As Boolean
		Dim lngFKLUTitle As Long
		Dim objTmpAEContact As RALNOVEL.clsAEContact
		' A single instance is reused for every contact and is refilled by the copy on each pass.
		Dim objTargetAEContact As New DRADANIX.clsAEContact
		Dim lngPKTargetAEContact As Integer

		' Set up variables used as parameters within the procedure.
		Const mstrCalledFrom As String = "ProcessCompanyAEContacts"
		Const mstrLogCategory As String = cstrMIGRATE_DATA
		' Set up processing variables.
		Const mstrSourceName As String = "tblCompanyAEContactType"
		Const mstrTargetName As String = "CompanyAEContact"
		Const mstrFailureLogCode As String = ""

		' Set up error handling.
		On Error GoTo ProcessCompanyAEContacts_ERROR

		' Has the target table been populated yet?
		If rcolTargetAEContacts.Count = 0 Then
			' The target yhas never been populated so do it now.
			' 1. Import all Company AE Contact Records from the source databse using the normal method, but
			'	with a modification to the copy and lookup on to the target database records.
			' 2. Do not delete the records and replace them with data from the source database in all cases.

			rcolSourceAEContacts = New RALNOVEL.clsAEContacts
			' Both ByRef collections are refreshed only when the target company has no contacts
			' yet. Otherwise the caller's collections come back exactly as passed in, so they must
			' already hold both sides' contacts.
			blnOK = gobjQTACBLSource.QGoldSelectEntityByFK("AEContact", "Company", CType(vlngSourcePKCompany, Integer), rcolSourceAEContacts, "")

			If rcolSourceAEContacts.Count > 0 Then

				For Each objTmpAEContact In rcolSourceAEContacts.CollectionObj
					' Each record is copied in turn, with the Key Ancillary function being called to
					' look up key IDs and also add to the target database if necessary

					IdentifyTargetLUTitlePK(objTmpAEContact.FKLUTitle, gobjGlobalData.SourceLUTitles, gobjGlobalData.TargetLUTitles, lngFKLUTitle)
					modCopyClass.CopySourceToTargetAEContact(objTmpAEContact, objTargetAEContact)
					objTargetAEContact.FKLUTitle = lngFKLUTitle

					' need to add the Target PK Company to the FK Company field on the target object
					objTargetAEContact.FKCompany = vlngTargetPKCompany
					' Do a direct insert as it is a new record to be added.
					blnOK = InsertAEContactRecord(objTargetAEContact, lngPKTargetAEContact)

					' Portal settings are copied only after a successful insert. The source
					' contact's key locates the data, and the insert returns the new target key
					' used for writing it.
					If blnOK Then
						' call import process for the portal settings for the target contact and pass in the new portalsettings PK) and the
						' old PK to allow for lookup into the source data.
						'			   Reads from CompanyAEContact.PKCompanyAEContact where FKASP False
						'				AND FKContact = ImportKey & OldPKContact
						'					Writes to Contact.PortalLogin & LoginPortalPin & PortalAccountActive & DateStampActiveChange & LoginGuid
						ProcessPortalSetting(objTmpAEContact.PKAEContact, lngPKTargetAEContact)
					End If

				Next


			End If

			rcolTargetAEContacts = New DRADANIX.clsAEContacts
			' The target contacts are re-read so the caller receives the newly inserted rows with
			' their target keys.
			blnOK = gobjQTACBLTarget.QGoldSelectEntityByFK("AEContact", "Company", CType(vlngTargetPKCompany, Integer), rcolTargetAEContacts, "")
		End If

		' Release OBject
		objTmpAEContact = Nothing
		objTargetAEContact = Nothing
		Return blnOK

ProcessCompanyAEContacts_ERROR:
		' Trap for error in called function
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessCompanyAEContacts"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	' ----------------------------------------------------------------------------------------------------------------------------------------------------
	' PROCEDURE:		ProcessPaymentSource
	' DESCRIPTION:		Processes the PaymentSource records in the source database ie by looking up whether or not
	'                   the payment source for the current record exists already or not for the target company being
	'                   used to populate data into the target database.
	'                   If so, no action is taken, if not, the payment source is imported.
	'                   The following function BuildPaymentSourceCollection is used to "prime" a temporary
	'                   collection of payment source data which has already been added to the target database for
	'                   use when lookup up PK values against previously imported records.
	' PARAMETERS:		vlngFKPaymentSource As Long - used to identify the source payment source to copy
	'                   vlngTargetPKCompany As Long
	'                   rcolTargetPaymentSources As  QTACBLL.clsPaymentSources -- in order to check if the Payment Source exists already, which we check against this collectiion,
	'                           which stores ALL the available (now visible) target payment sources for the current company in the loop of all imported payment source records from the source database for the current source company.
	'                           Adds a new payment source to the collection as it is added so that collision detection cane be avoided when exactly the same payment source exists more than once in the source company's PaymentSources;
	' RETURNS:			True or False
	' ----------------------------------------------------------------------------------------------------------------------------------------------------
	Public Function ProcessPaymentSource(ByVal vlngFKPaymentSource As Long, ByVal vlngTargetPKCompany As Long, ByRef rcolTargetPaymentSources As DRADANIX.clsPaymentSources) As Boolean

		Dim blnFound As Boolean
		Dim blnOK As Boolean
		Dim colSourcePaymentSources As RALNOVEL.clsPaymentSources
		Dim objSourcePaymentSource As RALNOVEL.clsPaymentSource
		Dim objTargetPaymentSource As New DRADANIX.clsPaymentSource
		Dim strEntityName As String

		' Set up variables used as parameters within the procedure.
		Const mstrCalledFrom As String = "ProcessPaymentSources"
		Const mstrLogCategory As String = cstrMIGRATE_DATA
		Const mstrFailureLogCode As String = ""

		blnFound = False

		' Set up error handling.
		On Error GoTo ProcessPaymentSources_ERROR

		' Set up processing variables.
		strEntityName = "PaymentSource"

		' Get the target table data, which already has real data in it as it has already been processed,
		' so the table has not been wiped when adding to it again.
		rcolTargetPaymentSources = New DRADANIX.clsPaymentSources
		' The caller's collection is replaced by a fresh read of the company's payment sources on
		' every call, so whatever it held before is discarded.
		blnOK = gobjQTACBLTarget.QGoldSelectEntityByFK(strEntityName, "Company", CType(vlngTargetPKCompany, Integer), rcolTargetPaymentSources, "")

		' New code check the passed in payment source collection for the existence of the payment source and if it isn't in there, imports and correctly populated from the source data
		' Get the source records of the Payment Source to import
		colSourcePaymentSources = New RALNOVEL.clsPaymentSources
		blnOK = gobjQTACBLSource.QGoldSelectEntity(strEntityName, CType(vlngFKPaymentSource, Integer), colSourcePaymentSources)

		If (rcolTargetPaymentSources.Count > 0 And colSourcePaymentSources.Count > 0) Then
			For Each objTargetPaymentSource In rcolTargetPaymentSources.CollectionObj
				' Matching is on the PaymentSource text only, against the first source row. The
				' comparison is case-sensitive because Option Compare Text is not set. A match
				' anywhere skips the import.
				If objTargetPaymentSource.PaymentSource = colSourcePaymentSources(1).PaymentSource Then
					blnFound = True
				End If


			Next
		End If

		' Nothing is inserted when the source key finds no row.
		If (colSourcePaymentSources.Count > 0 And Not blnFound) Then
			For Each objSourcePaymentSource In colSourcePaymentSources.CollectionObj
				modCopyClass.CopySourceToTargetPaymentSource(objSourcePaymentSource, objTargetPaymentSource)
				' need to add the Target PK Company to the FK Company field on the target object
				objTargetPaymentSource.FKCompany = vlngTargetPKCompany

				' Do a direct insert as it is a new record to be added.
				' ignoring the key return value for now as it's explicitly defined in the calling routine
				blnOK = InsertPaymentSourceRecord(objTargetPaymentSource)
			Next
		End If

		' Re-read target collection
		rcolTargetPaymentSources = New DRADANIX.clsPaymentSources
		' The collection is re-read so the caller's copy includes any row just inserted. The blnOK
		' returned comes from this read.
		blnOK = gobjQTACBLTarget.QGoldSelectEntityByFK(strEntityName, "Company", CType(vlngTargetPKCompany, Integer), rcolTargetPaymentSources, "")


		' Release OBject
		colSourcePaymentSources = Nothing
		objSourcePaymentSource = Nothing
		objTargetPaymentSource = Nothing
		Return blnOK

ProcessPaymentSources_ERROR:
		' Trap for error in called function
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessPaymentSources"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	' ----------------------------------------------------------------------------------------------------------------------------------------------------
	' PROCEDURE:		AddNoneRecordForAEGroup
	' DESCRIPTION:		Adds a none record for AE for the target company in the target database in order to satisfy referential integrity.
	' PARAMETERS:		vlngTargetPKCompany As Long
	' RETURNS:			True or False
	' ----------------------------------------------------------------------------------------------------------------------------------------------------
	Public Function AddNoneRecordForAEGroup(ByVal vlngTargetPKCompany As Long) As Boolean

		Dim blnFound As Boolean
		Dim blnOK As Boolean
		Dim colTargetAEGroups As DRADANIX.clsAEGroups
		Dim objTargetAEGroup As New DRADANIX.clsAEGroup
		colTargetAEGroups = New DRADANIX.clsAEGroups
		' Set up error handling.
		On Error GoTo AddNoneRecordForAEGroup_ERROR

		' Get the target table data for the company
		colTargetAEGroups = New DRADANIX.clsAEGroups
		blnOK = gobjQTACBLTarget.QGoldSelectEntityByFK("AEGroup", "Company", CType(vlngTargetPKCompany, Integer), colTargetAEGroups, "")

		For Each objTargetAEGroup In colTargetAEGroups.CollectionObj
			' The "(None)" row is recognised only by exact, case-sensitive text, so any difference
			' in spelling or case leads to a second one being added.
			If objTargetAEGroup.AEGroup = "(None)" Then
				blnFound = True
			End If
		Next
		If Not blnFound Then
			objTargetAEGroup = New DRADANIX.clsAEGroup
			objTargetAEGroup.AEGroup = "(None)"
			objTargetAEGroup.FKCompany = vlngTargetPKCompany

			' Do a direct insert as it is a new record to be added.
			blnOK = InsertAEGroupRecord(objTargetAEGroup)

		End If

		' Release OBject
		objTargetAEGroup = Nothing
		' When "(None)" already exists, the result returned is that of the selection.
		Return blnOK

AddNoneRecordForAEGroup_ERROR:
		' Trap for error in called function
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.AddNoneRecordForAEGroup"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	' ----------------------------------------------------------------------------------------------------------------------------------------------------
	' PROCEDURE:		AddNoneRecordForPaymentSource
	' DESCRIPTION:		Adds a none record for Payment Source for the target company in the target database in order to
	'                   satisfy referential integrity.
	' PARAMETERS:		vlngTargetPKCompany As Long
	' RETURNS:			True or False
	' ----------------------------------------------------------------------------------------------------------------------------------------------------
	Public Function AddNoneRecordForPaymentSource(ByVal vlngTargetPKCompany As Long) As Boolean

		Dim blnFound As Boolean
		Dim blnOK As Boolean
		Dim colTargetPaymentSources As DRADANIX.clsPaymentSources
		Dim objTargetPaymentSource As New DRADANIX.clsPaymentSource
		colTargetPaymentSources = New DRADANIX.clsPaymentSources
		' Set up error handling.
		On Error GoTo AddNoneRecordForPaymentSource_ERROR

		' Get the target table data for the company
		colTargetPaymentSources = New DRADANIX.clsPaymentSources
		blnOK = gobjQTACBLTarget.QGoldSelectEntityByFK("PaymentSource", "Company", CType(vlngTargetPKCompany, Integer), colTargetPaymentSources, "")

		For Each objTargetPaymentSource In colTargetPaymentSources.CollectionObj
			' This is the same exact-text check as for AE groups, applied to the PaymentSource
			' field.
			If objTargetPaymentSource.PaymentSource = "(None)" Then
				blnFound = True
			End If
		Next
		If Not blnFound Then
			objTargetPaymentSource = New DRADANIX.clsPaymentSource
			objTargetPaymentSource.PaymentSource = "(None)"
			objTargetPaymentSource.FKCompany = vlngTargetPKCompany

			' Do a direct insert as it is a new record to be added.
			blnOK = InsertPaymentSourceRecord(objTargetPaymentSource)
		End If

		' Release OBject
		objTargetPaymentSource = Nothing
		Return blnOK

AddNoneRecordForPaymentSource_ERROR:
		' Trap for error in called function
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.AddNoneRecordForPaymentSource"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function
#End Region
End Module
