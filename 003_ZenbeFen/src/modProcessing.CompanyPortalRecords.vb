Imports ADODB
Imports System.Data.SqlClient
Imports RALNOVEL

Partial Module modProcessing

#Region " NEST Declarations "

	''' <summary>
	''' Copies one company's NEST contribution schedules from the source year into the target year
	''' under the target company key. It returns True when every row inserts, and also when the
	''' metadata has no entry for the table or the company has no rows. It returns False if fetching
	''' the source rows fails or any insert reports a message. Runtime errors are re-raised to the
	''' caller, not turned into False.
	''' </summary>
	Public Function ProcessNESTContributionSchedule(ByVal vlngSourcePKCompany As Integer,
													ByVal vlngTargetPKCompany As Integer) As Boolean

	' Process NESTContributionSchedule records for the Company.
	' Created 12 April 2016

	Dim objSourcedstNESTContributionSchedule As BELNETIX.dstNESTContributionSchedule.tblNESTContributionScheduleDataTable
	Dim objTargetdstNESTContributionSchedule As New QUAVOLIX.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleDataTable

	Dim objSourcetblNESTContributionScheduleRow As BELNETIX.dstNESTContributionSchedule.tblNESTContributionScheduleRow
	Dim objTargettblNESTContributionScheduleRow As QUAVOLIX.Datasets.Standard.dstNESTContributionSchedule.tblNESTContributionScheduleRow

	' DAO Object.
	Dim objSourceNESTContributionSchedule As New CALDATIX.clsNESTContributionSchedule
	Dim objTargetNESTContributionSchedule As New OBROTOR.clsNESTContributionSchedule

	' Collection to hold messages passed back by data access object.
	Dim colMessages As New List(Of OBROTOR.clsBLLMessage)

	Dim blnOK As Boolean
	Dim blnFound As Boolean
	Dim blnPairedBeneficiaryFound As Boolean
	Dim strMessage As String
	Dim lngNewPK As Integer
	Dim lngFKPaymentSource As Integer
	Dim lngFKBeneficiary As Integer
	Dim objDataRow As DataRow
	Dim objClassInstance As CALDATIX.clsMetaData
	Dim objDataTable As DataTable
	Dim blnMigratedOnce As Boolean

		On Error GoTo ProcessNESTContributionSchedule_Error

		blnOK = True
		blnFound = False
		objClassInstance = New CALDATIX.clsMetaData
		objDataTable = New DataTable

		If objClassInstance.GetTable(objDataTable, "tblNESTContributionSchedule") Then

			' Get Table object for the Source tblNESTContributionSchedule records for this Company.
			objSourcedstNESTContributionSchedule = New BELNETIX.dstNESTContributionSchedule.tblNESTContributionScheduleDataTable

			' Get rows for Source NESTContributionSchedule records for this Company.
			If objSourceNESTContributionSchedule.GetRowsByFKCompany(vlngSourcePKCompany, objSourcedstNESTContributionSchedule) Then

				' Record(s) found.
				If objSourcedstNESTContributionSchedule.Count > 0 Then

					' Get Source PaymentSources for the Source FK Company.
					SelectSourcePaymentSource(vlngSourcePKCompany, gobjGlobalData.SourcePaymentSources)

					' Get Target PaymentSources for the Target FK Company.
					SelectTargetPaymentSource(vlngTargetPKCompany, gobjGlobalData.TargetPaymentSources)

					' A failed insert does not stop the loop, so later rows are still tried and
					' one bad row does not block the rest of the company.
					For Each objSourcetblNESTContributionScheduleRow In objSourcedstNESTContributionSchedule.Rows

						' Copy each record to new record in Target Table object.
						objTargettblNESTContributionScheduleRow = objTargetdstNESTContributionSchedule.NewRow

						' Copy all values to the new record from the old.
						Call objClassInstance.CopyTableObjectValues("tblNESTContributionSchedule", objSourcetblNESTContributionScheduleRow, objTargettblNESTContributionScheduleRow)

						' The key overrides must come after CopyTableObjectValues, because that
						' copy brings over the source-year primary and foreign keys, which would
						' otherwise go into the new database.
						With objTargettblNESTContributionScheduleRow

							' Ensure that a new record will be added.
							.lngPKNESTContributionSchedule = -1

							' FK Fields.
							.lngFKCompany = vlngTargetPKCompany
							' The payment source lists were filled just above for this company
							' pair, so the mapping lookup only sees this company's payment
							' sources.
							Call IdentifyTargetPaymentSourcePK(objSourcetblNESTContributionScheduleRow.lngFKPaymentSource, gobjGlobalData.SourcePaymentSources, gobjGlobalData.TargetPaymentSources, lngFKPaymentSource)
							.lngFKPaymentSource = lngFKPaymentSource
							' The beneficiary lists in gobjGlobalData are not loaded in this
							' function, so they must already hold this company's source and target
							' beneficiaries when it is called.
							Call IdentifyTargetBeneficiaryPK(objSourcetblNESTContributionScheduleRow.lngFKBeneficiary, gobjGlobalData.SourceBeneficiarys, gobjGlobalData.TargetBeneficiarys, lngFKBeneficiary, blnFound)
							.lngFKBeneficiary = lngFKBeneficiary

						End With

						' Insert to Target Database.
						objTargetNESTContributionSchedule.InsertRow(objTargettblNESTContributionScheduleRow, lngNewPK, colMessages)

						' Only the first message is written to the log file, and the log line
						' carries the source company key rather than the target one.
						If colMessages.Count > 0 Then
							WriteToFile("NESTContributionSchedule Insert failed " & colMessages(0).MessageDescription, False, "[ for Source lngPKCompany = " & vlngSourcePKCompany & "]")
							blnOK = False
						End If

					Next

				End If ' Records found

			Else

				' GetRowsByFKCompany failed.
				blnOK = False

			End If ' GetRowsByFKCompany

		End If ' GetTable tblNESTContributionSchedule

' Cleanup runs only on the normal path; the error handler re-raises and never comes back here.
ProcessNESTContributionSchedule_Exit:

		' Clean up.
		objSourcedstNESTContributionSchedule = Nothing
		objTargettblNESTContributionScheduleRow = Nothing
		objSourcetblNESTContributionScheduleRow = Nothing

		' blnOK stays True unless a fetch or an insert fails, so an empty source also gives True.
		Return blnOK

ProcessNESTContributionSchedule_Error:

		' The comparison ignores case. Only errors whose source is the application title get this
		' function's name, so errors from lower layers keep their own source.
		If UCase(Err.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
			Err.Source = "modProcessing.ProcessNESTContributionSchedule"
		End If

		' Raising again passes the error up to the caller with its original number and
		' description.
		Call Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function
#End Region

	''' <summary>
	''' Copies the links between one pension fund and its credentials, re-pointing the fund key to
	''' the target fund and mapping each credential to its target-year record. Return values and
	''' error handling follow the same rules as the other Process functions in this module.
	''' </summary>
	Public Function ProcessPensionFundtoCredential(ByVal vlngSourcePKPensionFund As Integer, _
																ByVal vlngTargetPKPensionFund As Integer) As Boolean

		' Process PensionFundtoCredential records for the Credential.
		' Created 20 Apr 2010

		Dim objSourcedstPensionFundtoCredential As BELNETIX.dstPensionFundtoCredential.tblPensionFundtoCredentialDataTable
		Dim objTargetdstPensionFundtoCredential As New QUAVOLIX.Datasets.Standard.dstPensionFundtoCredential.tblPensionFundtoCredentialDataTable

		Dim objSourcetblPensionFundtoCredentialRow As BELNETIX.dstPensionFundtoCredential.tblPensionFundtoCredentialRow
		Dim objTargettblPensionFundtoCredentialRow As QUAVOLIX.Datasets.Standard.dstPensionFundtoCredential.tblPensionFundtoCredentialRow

		Dim objSourcedstCredential As BELNETIX.dstCredential.tblCredentialDataTable
		Dim objTargetdstCredential As QUAVOLIX.Datasets.Standard.dstCredential.tblCredentialDataTable

		Dim objSourcePensionFundtoCredential As New CALDATIX.clsPensionFundtoCredential
		Dim objTargetPensionFundtoCredential As New OBROTOR.clsPensionFundtoCredential

		' Collection to hold messages passed back by data access object.
		Dim colMessages As New List(Of OBROTOR.clsBLLMessage)

		Dim blnOK As Boolean
		Dim blnFound As Boolean
		Dim strMessage As String
		Dim lngNewPK As Integer
		Dim lngFKCredential As Integer

		Dim blnBankedBACS As Boolean
		Dim blnMigratedOnce As Boolean
		Dim objClassInstance As CALDATIX.clsMetaData
		Dim objDataTable As DataTable
		Dim strTable As String

		On Error GoTo ProcessPensionFundtoCredential_Error

		objSourcedstCredential = New BELNETIX.dstCredential.tblCredentialDataTable
		objTargetdstCredential = New QUAVOLIX.Datasets.Standard.dstCredential.tblCredentialDataTable

		blnOK = True
		blnFound = False
		objDataTable = New DataTable
		objClassInstance = New CALDATIX.clsMetaData

		strTable = "tblPensionFundtoCredential"

		If objClassInstance.GetTable(objDataTable, strTable) Then

			' Get Table object for the Source tblPensionFundtoCredential records for this Credential.
			objSourcedstPensionFundtoCredential = New BELNETIX.dstPensionFundtoCredential.tblPensionFundtoCredentialDataTable

			' Get rows for Source PensionFundtoCredential records for this Credential.
			If objSourcePensionFundtoCredential.GetRowsByFKPensionFund(vlngSourcePKPensionFund, objSourcedstPensionFundtoCredential) Then

				' Record(s) found.
				If objSourcedstPensionFundtoCredential.Count > 0 Then

					' Get the Source and Existing Target Credential records. 
					Call SelectSourceCredentialRecords(objSourcedstCredential)
					' The target credentials are the ones already in the new database, so
					' credentials must be migrated before these links, or the mapping has nothing
					' to match.
					Call SelectTargetCredentialRecords(objTargetdstCredential)

					' Process each item of data in the Source.
					For Each objSourcetblPensionFundtoCredentialRow In objSourcedstPensionFundtoCredential.Rows

						' Copy each record to new record in Target Table object.
						objTargettblPensionFundtoCredentialRow = objTargetdstPensionFundtoCredential.NewRow

						' No CopyTableObjectValues call is made here, so columns other than the
						' keys keep the defaults given by NewRow.
						With objTargettblPensionFundtoCredentialRow

							' Ensure that a new record will be added.
							.lngPKPensionFundtoCredential = -1

							' FK Fields.
							.lngFKPensionFund = vlngTargetPKPensionFund
							' Both credential tables are loaded once per call, before the loop,
							' and every row is mapped against that same snapshot.
							Call IdentifyTargetCredentialPK(objSourcetblPensionFundtoCredentialRow.lngFKCredential, objSourcedstCredential, objTargetdstCredential, lngFKCredential)
							.lngFKCredential = lngFKCredential

						End With

						' Insert to Target Database.
						objTargetPensionFundtoCredential.InsertRow(objTargettblPensionFundtoCredentialRow, lngNewPK, colMessages)

						' Every failure is logged with the source pension fund key, and processing
						' goes on with the next link.
						If colMessages.Count > 0 Then
							WriteToFile("Credential Company Insert failed " & colMessages(0).MessageDescription, False, "[ for Source vlngSourcePKPensionFund = " & vlngSourcePKPensionFund & "]")
							blnOK = False
						End If

					Next

				End If ' Records found

			Else

				' GetRowsByFKPensionFund failed.
				blnOK = False

			End If ' GetRowsByFKPensionFund

		End If ' GetTable tblPensionFundtoCredential

ProcessPensionFundtoCredential_Exit:


		' Clean up.
		objSourcedstPensionFundtoCredential = Nothing
		objTargettblPensionFundtoCredentialRow = Nothing
		objSourcetblPensionFundtoCredentialRow = Nothing

		Return blnOK

ProcessPensionFundtoCredential_Error:

		If UCase(Err.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
			Err.Source = "modProcessing.ProcessPensionFundtoCredential"
		End If

		Call Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function

	''' <summary>
	''' Copies the company, beneficiary and credential link rows for one company. Only the primary
	''' key and the three foreign keys are set on each new row. Return values and error handling are
	''' the same as the other Process functions in this module.
	''' </summary>
	Public Function ProcessCompanyBeneficaryCredential(ByVal vlngSourcePKCompany As Integer, _
																ByVal vlngTargetPKCompany As Integer, _
																ByVal vblnAlreadyMigrated As Boolean) As Boolean

		' Process CompanyBeneficaryCredential records for the Credential.
		' Created 05 Jul 2012

		Dim objSourcedstCompanyBeneficaryCredential As BELNETIX.dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable
		Dim objTargetdstCompanyBeneficaryCredential As New QUAVOLIX.Datasets.Standard.dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable

		Dim objSourcetblCompanyBeneficaryCredentialRow As BELNETIX.dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow
		Dim objTargettblCompanyBeneficaryCredentialRow As QUAVOLIX.Datasets.Standard.dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow

		Dim objSourcedstCredential As BELNETIX.dstCredential.tblCredentialDataTable
		Dim objTargetdstCredential As QUAVOLIX.Datasets.Standard.dstCredential.tblCredentialDataTable

		Dim objSourceCompanyBeneficaryCredential As New CALDATIX.clsCompanyBeneficaryCredential
		Dim objTargetCompanyBeneficaryCredential As New OBROTOR.clsCompanyBeneficaryCredential

		' Collection to hold messages passed back by data access object.
		Dim colMessages As New List(Of OBROTOR.clsBLLMessage)

		Dim blnOK As Boolean
		Dim blnFound As Boolean
		Dim blnPairedBeneficiaryFound As Boolean
		Dim strMessage As String
		Dim lngNewPK As Integer
		Dim lngFKBeneficiary As Integer
		Dim lngFKCredential As Integer

		Dim objClassInstance As CALDATIX.clsMetaData
		Dim objDataTable As DataTable

		On Error GoTo ProcessCompanyBeneficaryCredential_Error

		blnOK = True
		blnFound = False
		objDataTable = New DataTable
		objClassInstance = New CALDATIX.clsMetaData
		If objClassInstance.GetTable(objDataTable, "tblCompanyBeneficaryCredential") Then

			' Get Table object for the Source tblCompanyBeneficaryCredential records for this Company.
			objSourcedstCompanyBeneficaryCredential = New BELNETIX.dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable

			' Get rows for Source CompanyBeneficaryCredential records for this Company.
			If objSourceCompanyBeneficaryCredential.GetRowsByFKCompany(vlngSourcePKCompany, objSourcedstCompanyBeneficaryCredential) Then

				' Record(s) found.
				If objSourcedstCompanyBeneficaryCredential.Count > 0 Then

					' Get the Source and Existing Target Credential records. 
					Call SelectSourceCredentialRecords(objSourcedstCredential)
					' Credentials are looked up against the target records already present, so
					' they must be migrated before this function runs.
					Call SelectTargetCredentialRecords(objTargetdstCredential)

					' The row made by NewRow is never added to the target table; it is only passed
					' to InsertRow.
					For Each objSourcetblCompanyBeneficaryCredentialRow In objSourcedstCompanyBeneficaryCredential.Rows

						' Copy each record to new record in Target Table object.
						objTargettblCompanyBeneficaryCredentialRow = objTargetdstCompanyBeneficaryCredential.NewRow

						' No need to CopyTableObjectValues, use the following instead.
						With objTargettblCompanyBeneficaryCredentialRow

							' Ensure that a new record will be added.
							.lngPKCompanyBeneficaryCredential = -1

							' FK Fields.
							.lngFKCompany = vlngTargetPKCompany
							' The credential and beneficiary keys are mapped separately, so one
							' row can match on one key and not the other.
							Call IdentifyTargetCredentialPK(objSourcetblCompanyBeneficaryCredentialRow.lngFKCredential, objSourcedstCredential, objTargetdstCredential, lngFKCredential)
							.lngFKCredential = lngFKCredential

							' The beneficiary lists come from gobjGlobalData and are not refreshed
							' here. They must already hold this company's beneficiaries.
							Call IdentifyTargetBeneficiaryPK(objSourcetblCompanyBeneficaryCredentialRow.lngFKBeneficiary, gobjGlobalData.SourceBeneficiarys, gobjGlobalData.TargetBeneficiarys, lngFKBeneficiary, blnFound)
							.lngFKBeneficiary = lngFKBeneficiary

						End With

						' Insert to Target Database.
						objTargetCompanyBeneficaryCredential.InsertRow(objTargettblCompanyBeneficaryCredentialRow, lngNewPK, colMessages)

						' Only the first message is logged, with the source company key, and the
						' loop goes on.
						If colMessages.Count > 0 Then
							WriteToFile("Credential Company Insert failed " & colMessages(0).MessageDescription, False, "[ for Source lngPKCompany = " & vlngSourcePKCompany & "]")
							blnOK = False
						End If

					Next

				End If ' Records found

			Else

				' GetRowsByFKCompany failed.
				blnOK = False

			End If ' GetRowsByFKCompany

		End If ' GetTable tblCompanyBeneficaryCredential

ProcessCompanyBeneficaryCredential_Exit:

		' Clean up.
		objSourcedstCompanyBeneficaryCredential = Nothing
		objTargettblCompanyBeneficaryCredentialRow = Nothing
		objSourcetblCompanyBeneficaryCredentialRow = Nothing

		Return blnOK

ProcessCompanyBeneficaryCredential_Error:

		If UCase(Err.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
			Err.Source = "modProcessing.ProcessCompanyBeneficaryCredential"
		End If

		Call Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function

	''' <summary>
	''' Copies the account and company link rows for one company. Each new row gets the target
	''' company key and the target account matched to the source account. All other columns keep the
	''' defaults given by NewRow.
	''' </summary>
	Public Function ProcessAccountCompany(ByVal vlngSourcePKCompany As Integer, _
																ByVal vlngTargetPKCompany As Integer, _
																ByVal vblnAlreadyMigrated As Boolean) As Boolean

		' Process Account/Company records for the Company.
		' Created 17 Jan 2011

		Dim objSourcedstAccountCompany As BELNETIX.dstAccountCompany.tblAccountCompanyDataTable
		Dim objTargetdstAccountCompany As New QUAVOLIX.Datasets.Standard.dstAccountCompany.tblAccountCompanyDataTable

		Dim objSourcetblAccountCompanyRow As BELNETIX.dstAccountCompany.tblAccountCompanyRow
		Dim objTargettblAccountCompanyRow As QUAVOLIX.Datasets.Standard.dstAccountCompany.tblAccountCompanyRow

		Dim objSourcedstAccount As BELNETIX.dstAccount.tblAccountDataTable
		Dim objTargetdstAccount As QUAVOLIX.Datasets.Standard.dstAccount.tblAccountDataTable

		Dim objSourceAccountCompany As New CALDATIX.clsAccountCompany
		Dim objTargetAccountCompany As New OBROTOR.clsAccountCompany

		' Collection to hold messages passed back by data access object.
		Dim colMessages As New List(Of OBROTOR.clsBLLMessage)

		Dim blnOK As Boolean
		Dim blnFound As Boolean
		Dim strMessage As String
		Dim lngNewPK As Integer
		Dim lngFKAccount As Integer

		Dim blnBankedBACS As Boolean
		Dim blnMigratedOnce As Boolean
		Dim objClassInstance As CALDATIX.clsMetaData
		Dim objDataTable As DataTable
		Dim strTable As String

		On Error GoTo ProcessAccountCompany_Error

		blnOK = True
		blnFound = False
		objDataTable = New DataTable
		objClassInstance = New CALDATIX.clsMetaData

		If objClassInstance.GetTable(objDataTable, "tblAccount") Then

			' Get Table object for the Source tblAccountCompany records for this Company.
			objSourcedstAccountCompany = New BELNETIX.dstAccountCompany.tblAccountCompanyDataTable

			' Get rows for Source Account/Company records for this Company.
			If objSourceAccountCompany.GetRowsByFKCompany(vlngSourcePKCompany, objSourcedstAccountCompany) Then

				' Record(s) found.
				If objSourcedstAccountCompany.Count > 0 Then

					' Get the Source and Existing Target Account records. 
					Call SelectSourceAccountRecords(objSourcedstAccount)
					' Accounts are mapped against the target-year records already present, so
					' accounts must be migrated before these links.
					Call SelectTargetAccountRecords(objTargetdstAccount)

					' Process each item of data in the Source.
					For Each objSourcetblAccountCompanyRow In objSourcedstAccountCompany.Rows

						' Copy each record to new record in Target Table object.
						objTargettblAccountCompanyRow = objTargetdstAccountCompany.NewRow

						' No need to CopyTableObjectValues, use the following instead.
						With objTargettblAccountCompanyRow

							' Ensure that a new record will be added.
							.lngPKAccountCompany = -1

							' FK Fields.
							.lngFKCompany = vlngTargetPKCompany
							' The mapping uses the account tables loaded once before the loop.
							Call IdentifyTargetAccountPK(objSourcetblAccountCompanyRow.lngFKAccount, objSourcedstAccount, objTargetdstAccount, lngFKAccount)
							.lngFKAccount = lngFKAccount

						End With

						' Insert to Target Database.
						objTargetAccountCompany.InsertRow(objTargettblAccountCompanyRow, lngNewPK, colMessages)

						' A failed link is logged against the source company key and does not stop
						' the remaining rows.
						If colMessages.Count > 0 Then
							WriteToFile("Credential Company Insert failed " & colMessages(0).MessageDescription, False, "[ for Source lngPKCompany = " & vlngSourcePKCompany & "]")
							blnOK = False
						End If

					Next

				End If ' Records found

			Else

				' GetRowsByFKCompany failed.
				blnOK = False

			End If ' GetRowsByFKCompany

		End If ' GetTable tblAccount

		' Clean up.
		objSourcedstAccountCompany = Nothing
		objTargettblAccountCompanyRow = Nothing
		objSourcetblAccountCompanyRow = Nothing

		' This is the normal return. Runtime errors go to the handler below and are re-raised.
		Return blnOK

ProcessAccountCompany_Error:

		If UCase(Err.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
			Err.Source = "modProcessing.ProcessAccountCompany"
		End If

		Call Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function

	''' <summary>
	''' Copies the portal settings owned by one AE contact, re-pointing them to the target contact
	''' and to the target-year credential. Return values and error handling are the same as the
	''' other Process functions in this module.
	''' </summary>
	Public Function ProcessPortalSetting(ByVal vlngSourcePKAEContact As Integer, _
																ByVal vlngTargetPKAEContact As Integer) As Boolean

		' Process PortalSetting records for the AEContact.
		' Created 22 Feb 2014

		Dim objSourcedstPortalSetting As BELNETIX.dstPortalSetting.tblPortalSettingDataTable
		Dim objTargetdstPortalSetting As New QUAVOLIX.Datasets.Standard.dstPortalSetting.tblPortalSettingDataTable

		Dim objSourcetblPortalSettingRow As BELNETIX.dstPortalSetting.tblPortalSettingRow
		Dim objTargettblPortalSettingRow As QUAVOLIX.Datasets.Standard.dstPortalSetting.tblPortalSettingRow

		Dim objSourcedstCredential As BELNETIX.dstCredential.tblCredentialDataTable
		Dim objTargetdstCredential As QUAVOLIX.Datasets.Standard.dstCredential.tblCredentialDataTable

		Dim objSourcePortalSetting As New CALDATIX.clsPortalSetting
		Dim objTargetPortalSetting As New OBROTOR.clsPortalSetting

		' Collection to hold messages passed back by data access object.
		Dim colMessages As New List(Of OBROTOR.clsBLLMessage)

		Dim blnOK As Boolean
		Dim blnFound As Boolean
		Dim strMessage As String
		Dim lngNewPK As Integer
		Dim lngFKCredential As Integer

		Dim blnBankedBACS As Boolean
		Dim blnMigratedOnce As Boolean
		Dim objClassInstance As CALDATIX.clsMetaData
		Dim objDataTable As DataTable
		Dim strTable As String

		On Error GoTo ProcessPortalSetting_Error

		objSourcedstCredential = New BELNETIX.dstCredential.tblCredentialDataTable
		objTargetdstCredential = New QUAVOLIX.Datasets.Standard.dstCredential.tblCredentialDataTable

		blnOK = True
		blnFound = False
		objClassInstance = New CALDATIX.clsMetaData
		objDataTable = New DataTable

		strTable = "tblPortalSetting"

		If objClassInstance.GetTable(objDataTable, strTable) Then

			' Get Table object for the Source tblPortalSetting records for this AEContact.
			objSourcedstPortalSetting = New BELNETIX.dstPortalSetting.tblPortalSettingDataTable

			' Get rows for Source PortalSetting records for this AEContact.
			If objSourcePortalSetting.GetRowsByFKAEContact(vlngSourcePKAEContact, objSourcedstPortalSetting) Then

				' Record(s) found.
				If objSourcedstPortalSetting.Count > 0 Then

					' Get the Source and Existing Target Credential records. 
					Call SelectSourceCredentialRecords(objSourcedstCredential)
					' The credential tables are loaded once per call, and only when the contact
					' has at least one portal setting.
					Call SelectTargetCredentialRecords(objTargetdstCredential)

					' Process each item of data in the Source.
					For Each objSourcetblPortalSettingRow In objSourcedstPortalSetting.Rows

						' Copy each record to new record in Target Table object.
						objTargettblPortalSettingRow = objTargetdstPortalSetting.NewRow

						' Copy all values to the new record from the old.
						Call objClassInstance.CopyTableObjectValues("tblPortalSetting", objSourcetblPortalSettingRow, objTargettblPortalSettingRow)

						' The keys are set after the full copy, so the copied source keys are
						' replaced before the insert.
						With objTargettblPortalSettingRow

							' Ensure that a new record will be added.
							.lngPKPortalSetting = -1

							' FK Fields.
							.lngFKAEContact = vlngTargetPKAEContact
							' The credential key is mapped through the target credentials already
							' in the new database.
							Call IdentifyTargetCredentialPK(objSourcetblPortalSettingRow.lngFKCredential, objSourcedstCredential, objTargetdstCredential, lngFKCredential)
							.lngFKCredential = lngFKCredential

						End With

						' Insert to Target Database.
						objTargetPortalSetting.InsertRow(objTargettblPortalSettingRow, lngNewPK, colMessages)

						If colMessages.Count > 0 Then
							WriteToFile("Credential Company Insert failed " & colMessages(0).MessageDescription, False, "[ for Source vlngSourcePKAEContact = " & vlngSourcePKAEContact & "]")
							blnOK = False
						End If

					Next

				End If ' Records found

			Else

				' GetRowsByFKAEContact failed.
				blnOK = False

			End If ' GetRowsByFKAEContact

		End If ' GetTable tblPortalSetting

ProcessPortalSetting_Exit:


		' Clean up.
		objSourcedstPortalSetting = Nothing
		objTargettblPortalSettingRow = Nothing
		objSourcetblPortalSettingRow = Nothing

		Return blnOK

ProcessPortalSetting_Error:

		If UCase(Err.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
			Err.Source = "modProcessing.ProcessPortalSetting"
		End If

		Call Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function

	''' <summary>
	''' Copies the people of one company into the target company. Each row is copied in full, then
	''' its keys and title lookup are re-pointed to target-year records.
	''' </summary>
	Public Function ProcessCompanyPerson(ByVal vlngSourcePKCompany As Integer, _
																ByVal vlngTargetPKCompany As Integer, _
																ByVal vblnAlreadyMigrated As Boolean) As Boolean

		' Process Person records for the Company.
		' Created 03 Feb 2015

		Dim objSourcedstPerson As BELNETIX.dstPerson.tblPersonDataTable
		Dim objTargetdstPerson As New QUAVOLIX.Datasets.Standard.dstPerson.tblPersonDataTable

		Dim objSourcetblPersonRow As BELNETIX.dstPerson.tblPersonRow
		Dim objTargettblPersonRow As QUAVOLIX.Datasets.Standard.dstPerson.tblPersonRow

		' DAO Object.
		Dim objSourcePerson As New CALDATIX.clsPerson
		Dim objTargetPerson As New OBROTOR.clsPerson

		' Collection to hold messages passed back by data access object.
		Dim colMessages As New List(Of OBROTOR.clsBLLMessage)

		Dim blnOK As Boolean
		Dim blnFound As Boolean
		Dim strMessage As String
		Dim lngNewPK As Integer
		Dim lngFKLUTitle As Integer
		Dim objDataRow As DataRow
		Dim objClassInstance As CALDATIX.clsMetaData
		Dim objDataTable As DataTable
		Dim blnMigratedOnce As Boolean

		On Error GoTo ProcessCompanyPerson_Error

		blnOK = True
		blnFound = False
		objClassInstance = New CALDATIX.clsMetaData
		objDataTable = New DataTable

		If objClassInstance.GetTable(objDataTable, "tblPerson") Then

			' Get Table object for the Source tblPerson records for this Company.
			objSourcedstPerson = New BELNETIX.dstPerson.tblPersonDataTable

			' Get rows for Source Person records for this Company.
			If objSourcePerson.GetRowsByFKCompany(vlngSourcePKCompany, objSourcedstPerson) Then

				' Record(s) found.
				If objSourcedstPerson.Count > 0 Then

					' Get the Source User records.
					Call SelectSourceUserRecords(gobjGlobalData.SourceUsers)

					' Source users are refreshed into gobjGlobalData once per company, and only
					' when the company has people.
					For Each objSourcetblPersonRow In objSourcedstPerson.Rows

						' Copy each record to new record in Target Table object.
						objTargettblPersonRow = objTargetdstPerson.NewRow

						' Copy all values to the new record from the old.
						Call objClassInstance.CopyTableObjectValues("tblPerson", objSourcetblPersonRow, objTargettblPersonRow)

						' The overrides come after the full copy so that the source person key,
						' company key and title key are all replaced.
						With objTargettblPersonRow

							' Ensure that a new record will be added.
							.lngPKPerson = -1

							' FK Fields.
							.lngFKCompany = vlngTargetPKCompany
							' The title lookup lists come from gobjGlobalData and are not loaded
							' here, so they must already be filled before this function is called.
							Call IdentifyTargetLUTitlePK(objSourcetblPersonRow.lngFKLUTitle, gobjGlobalData.SourceLUTitles, gobjGlobalData.TargetLUTitles, lngFKLUTitle)
							.lngFKLUTitle = lngFKLUTitle

						End With

						' Insert to Target Database.
						objTargetPerson.InsertRow(objTargettblPersonRow, lngNewPK, colMessages)

						' A failed person insert is logged against the source company key, and the
						' remaining people are still processed.
						If colMessages.Count > 0 Then
							WriteToFile("Person Insert failed " & colMessages(0).MessageDescription, False, "[ for Source lngPKCompany = " & vlngSourcePKCompany & "]")
							blnOK = False
						End If

					Next

				End If ' Records found

			Else

				' GetRowsByFKCompany failed.
				blnOK = False

			End If ' GetRowsByFKCompany

		End If ' GetTable tblPerson

ProcessCompanyPerson_Exit:

		' Clean up.
		objSourcedstPerson = Nothing
		objTargettblPersonRow = Nothing
		objSourcetblPersonRow = Nothing

		Return blnOK

ProcessCompanyPerson_Error:

		If UCase(Err.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
			Err.Source = "modProcessing.ProcessCompanyPerson"
		End If

		Call Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function

	''' <summary>
	''' Copies the activity links of one company. Each linked activity is migrated first through
	''' ProcessActivity, and the link is inserted only if that succeeds, so no link ever points at
	''' an activity that was not migrated.
	''' </summary>
	Public Function ProcessCompanyActivity(ByVal vlngSourcePKCompany As Integer, _
																ByVal vlngTargetPKCompany As Integer, _
																ByVal vblnAlreadyMigrated As Boolean) As Boolean

		' Process Activity records for the Company.
		' Created 12 Apr 2016

		Dim objSourcedstCompanyActivity As BELNETIX.dstCompanyActivity.tblCompanyActivityDataTable
		Dim objTargetdstCompanyActivity As New QUAVOLIX.Datasets.Standard.dstCompanyActivity.tblCompanyActivityDataTable

		Dim objSourcetblCompanyActivityRow As BELNETIX.dstCompanyActivity.tblCompanyActivityRow
		Dim objTargettblCompanyActivityRow As QUAVOLIX.Datasets.Standard.dstCompanyActivity.tblCompanyActivityRow

		' DAO Object.
		Dim objSourceCompanyActivity As New CALDATIX.clsCompanyActivity
		Dim objTargetCompanyActivity As New OBROTOR.clsCompanyActivity

		' Collection to hold messages passed back by data access object.
		Dim colMessages As New List(Of OBROTOR.clsBLLMessage)

		Dim blnOK As Boolean
		Dim blnFound As Boolean
		Dim strMessage As String
		Dim lngNewPK As Integer
		Dim lngFKActivity As Integer
		Dim objDataRow As DataRow
		Dim objClassInstance As CALDATIX.clsMetaData
		Dim objDataTable As DataTable
		Dim blnMigratedOnce As Boolean

		On Error GoTo ProcessCompanyActivity_Error

		blnOK = True
		blnFound = False
		objDataTable = New DataTable
		objClassInstance = New CALDATIX.clsMetaData

		If objClassInstance.GetTable(objDataTable, "tblCompanyActivity") Then

			' Get Table object for the Source tblCompanyActivity records for this Company.
			objSourcedstCompanyActivity = New BELNETIX.dstCompanyActivity.tblCompanyActivityDataTable

			' Get rows for Source CompanyActivity records for this Company.
			If objSourceCompanyActivity.GetRowsByFKCompany(vlngSourcePKCompany, objSourcedstCompanyActivity) Then

				' Record(s) found.
				If objSourcedstCompanyActivity.Count > 0 Then

					' Get the Source User records.
					Call SelectSourceUserRecords(gobjGlobalData.SourceUsers)

					' Each row is handled on its own, so one failed activity does not stop the
					' rest of the company's activities.
					For Each objSourcetblCompanyActivityRow In objSourcedstCompanyActivity.Rows

						' Copy each record to new record in Target Table object.
						objTargettblCompanyActivityRow = objTargetdstCompanyActivity.NewRow

						With objTargettblCompanyActivityRow

							' Ensure that a new record will be added.
							.lngPKCompanyActivity = -1

							' FK Fields.
							.lngFKCompany = vlngTargetPKCompany

							' ProcessActivity returns the new target activity key in
							' lngFKActivity. That value is only used when the call returns True.
							If ProcessActivity(objSourcetblCompanyActivityRow.lngFKActivity, lngFKActivity) Then

								.lngFKActivity = lngFKActivity

								' Insert to Target Database.
								objTargetCompanyActivity.InsertRow(objTargettblCompanyActivityRow, lngNewPK, colMessages)

								' Only the link insert is checked here. Failures inside
								' ProcessActivity take the Else branch instead.
								If colMessages.Count > 0 Then
									WriteToFile("Company Activity Insert failed " & colMessages(0).MessageDescription, False, "[ for Source lngPKCompany = " & vlngSourcePKCompany & "]")
									blnOK = False
								End If

							Else
								' Error already reported in ProcessActivity, don't migrate dependents.
								blnOK = False
							End If

						End With

					Next

				End If ' Records found

			Else

				' GetRowsByFKCompany failed.
				blnOK = False

			End If ' GetRowsByFKCompany

		End If ' GetTable tblCompanyActivity

ProcessCompanyActivity_Exit:

		' Clean up.
		objSourcedstCompanyActivity = Nothing
		objTargettblCompanyActivityRow = Nothing
		objSourcetblCompanyActivityRow = Nothing

		Return blnOK

ProcessCompanyActivity_Error:

		If UCase(Err.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
			Err.Source = "modProcessing.ProcessCompanyActivity"
		End If

		Call Err.Raise(Err.Number, Err.Source, Err.Description)

	End Function

End Module
