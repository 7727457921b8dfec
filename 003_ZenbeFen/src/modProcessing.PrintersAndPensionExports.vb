' Copies reference data from the source database (through gobjQTACBLSource) into the target
' database (through gobjQTACBLTarget). The data covers AE groups, printers, per-user report
' printer settings, printer report margins, pension exports and pension export details. Each
' routine reads the existing target rows, matches source rows to them by a natural value rather
' than by key (AE group name, printer device name, report number, file definition name, or column
' name plus row order), inserts only the unmatched rows, and then reloads the target collection so
' new keys are visible. ProcessPrinters sets the flag and refills the printer collection that the
' printer-report routines take as parameters. ProcessPensionExport refreshes
' gobjGlobalData.TargetPensionExports, which ProcessPensionExportDetail uses to remap foreign
' keys, so exports must be processed before details. Every routine re-raises errors to its caller
' after tagging them with its procedure name.
Option Strict Off
Option Explicit On

Partial Module modProcessing
	
	''' <summary>
	''' Copies the source AE group identified by vlngFKAEGroup into the target company unless one of
	''' that company's target AE groups already has the same AEGroup value. rcolTargetAEGroups is
	''' always replaced by a freshly selected list of the company's target groups, whether or not
	''' anything was inserted.
	''' </summary>
	Public Function ProcessAEGroup(ByVal vlngFKAEGroup As Long, _
		ByVal vlngTargetPKCompany As Long, _
		ByRef rcolTargetAEGroups As DRADANIX.clsAEGroups) As Boolean
		
		'------------------------------------------------------------------------------
		'Name: ProcessAEGroup
		'Created: 07-Mar-2003
		'
		'Parameters: vlngFKAEGroup identifier of the AEGroup to be processed
		'            rcolTargetAEGroups collection of exisitng target AEGroups
		'------------------------------------------------------------------------------
		Dim blnFound As Boolean
		Dim blnOK As Boolean
		Dim colSourceAEGroups As RALNOVEL.clsAEGroups
		Dim objSourceAEGroup As RALNOVEL.clsAEGroup
		Dim objTargetAEGroup As DRADANIX.clsAEGroup
		
		objTargetAEGroup = New DRADANIX.clsAEGroup
		blnFound = False
		
		On Error GoTo Err_ProcessAEGroup
		
		Dim mconProcedure As String = "AEGroup"
		
		'Target Data
		rcolTargetAEGroups = New DRADANIX.clsAEGroups
		' The target read is filtered by the Company foreign key, so the duplicate check below
		' only looks at groups already belonging to vlngTargetPKCompany.
		blnOK = gobjQTACBLTarget.QGoldSelectEntityByFK((mconProcedure), "Company", vlngTargetPKCompany, rcolTargetAEGroups)
		
		colSourceAEGroups = New RALNOVEL.clsAEGroups
		' The source is selected by its own key, so normally at most one group comes back; only
		' the first item's AEGroup is used in the comparison.
		blnOK = gobjQTACBLSource.QGoldSelectEntity(mconProcedure, vlngFKAEGroup, colSourceAEGroups)
		
		'Does Target AEGroup exist?
		If rcolTargetAEGroups.Count > 0 And colSourceAEGroups.Count > 0 Then
			For Each objTargetAEGroup In rcolTargetAEGroups.CollectionObj
				If objTargetAEGroup.AEGroup = colSourceAEGroups.Item(1).AEGroup Then
					blnFound = True
				End If
			Next objTargetAEGroup
		End If
		
		' Every item in the source collection is inserted here, although only the first was
		' checked against the target.
		If colSourceAEGroups.Count > 0 And Not blnFound Then
			For Each objSourceAEGroup In colSourceAEGroups.CollectionObj
				CopySourceToTargetAEGroup(objSourceAEGroup, objTargetAEGroup)
				' The company key is set after the copy so the new row belongs to the target
				' company, whatever company value the source row carried.
				objTargetAEGroup.FKCompany = vlngTargetPKCompany
				'write to the target database
				blnOK = InsertAEGroupRecord(objTargetAEGroup)
			Next objSourceAEGroup
		End If
		
		' Reloaded after the insert so the caller receives the new group together with the key the
		' target database assigned to it.
		rcolTargetAEGroups = New DRADANIX.clsAEGroups
		blnOK = gobjQTACBLTarget.QGoldSelectEntityByFK((mconProcedure), "Company", vlngTargetPKCompany, rcolTargetAEGroups)
		
		colSourceAEGroups = Nothing
		objSourceAEGroup = Nothing
		objTargetAEGroup = Nothing
		
		' blnOK reflects only the final select, not the outcome of the individual inserts.
		ProcessAEGroup = blnOK
		Exit Function
		
Err_ProcessAEGroup:
		' The Source is replaced only when it matches the application title (case-insensitive), so
		' errors from other components keep their own source. The error is then raised again to
		' the caller.
		With Err()
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessAEGroups"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
	'*'--------------------------------------------------------------------------------------------'
	' Procedure : ProcessPrinter
	' DateTime  : 22/04/2005 08:11
	' Purpose   : Creates the foundation Printer record(s) which are required for the installation script
	'*'--------------------------------------------------------------------------------------------'
	Public Function ProcessPrinters(ByRef rcolTargetPrinters As DRADANIX.clsPrinters, _
		ByRef rblnAddUserPrinterReport As Boolean) As Boolean
		
		Dim blnOK As Boolean
		Dim colSourcePrinters As RALNOVEL.clsPrinters
		Dim objSourcePrinter As RALNOVEL.clsPrinter
		Dim objTargetPrinter As DRADANIX.clsPrinter
		
		objTargetPrinter = New DRADANIX.clsPrinter
		
		On Error GoTo Err_ProcessPrinters
		
		Dim mconProcedure As String = "Printer"
		' - Check for existing records in the target database
		If rcolTargetPrinters Is Nothing Then
			rcolTargetPrinters = New DRADANIX.clsPrinters
		End If
		
		blnOK = gobjQTACBLTarget.QGoldSelectEntities((mconProcedure), DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionList, rcolTargetPrinters)
		
		' Seeding is all-or-nothing. If the target already holds any printer, nothing is copied
		' and rblnAddUserPrinterReport keeps the caller's value. For example, 0 target rows and 3
		' source rows give 3 inserts and a True flag, while 1 target row gives no inserts.
		If rcolTargetPrinters.Count = 0 Then
			'** No rows in the target table so there are no "foundation" records **
			
			rblnAddUserPrinterReport = True
			
			colSourcePrinters = New RALNOVEL.clsPrinters
			blnOK = gobjQTACBLSource.QGoldSelectEntities((mconProcedure), RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionList, colSourcePrinters)
			
			If colSourcePrinters.Count > 0 Then
				
				'Copy required "foundation" records into the target database
				For Each objSourcePrinter In colSourcePrinters.CollectionObj
					' The same target object is reused on every pass; the copy overwrites its
					' fields before each insert.
					CopySourceToTargetPrinter(objSourcePrinter, objTargetPrinter)
					blnOK = InsertPrinterRecord(objTargetPrinter)
				Next objSourcePrinter
				
			End If
			
			' - Reload the target PrinterController for the ProcessPrinterReports subroutine
			rcolTargetPrinters = New DRADANIX.clsPrinters
			' The reloaded list now carries the target keys of the inserted printers, which the
			' report-printer matching by DeviceName depends on.
			blnOK = gobjQTACBLTarget.QGoldSelectEntities((mconProcedure), DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionList, rcolTargetPrinters)
			
		End If
		
		colSourcePrinters = Nothing
		objSourcePrinter = Nothing
		objTargetPrinter = Nothing
		
		' Returns only the result of the last select.
		ProcessPrinters = blnOK
		Exit Function
		
Err_ProcessPrinters:
		With Err()
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessPrinters"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	'*'--------------------------------------------------------------------------------------------'
	' Procedure : ProcessUserReportPrinter
	' DateTime  : 15/05/2006 08:19
	' Purpose   : Extract UserReportPrinter settings
	'*'--------------------------------------------------------------------------------------------'
	Public Function ProcessUserReportPrinter(ByVal vcolSourcePrinters As RALNOVEL.clsPrinters, _
		ByVal vcolTargetPrinters As DRADANIX.clsPrinters, _
		ByVal vcolSourceReports As RALNOVEL.clsReports, _
		ByVal vcolTargetReports As DRADANIX.clsReports, _
		ByVal vblnAddUserPrinterReport As Boolean) As Boolean
		
		Dim blnOK As Boolean
		Dim colTargetPrinters As DRADANIX.clsPrinters
		Dim colSourcePrinterReports As RALNOVEL.clsPrinterReports
		Dim colTargetPrinterReports As DRADANIX.clsPrinterReports
		Dim lngTargetReportPK As Integer
		Dim lngTargetPrinterPK As Integer
		Dim objSourcePrinter As RALNOVEL.clsPrinter
		Dim objSourcePrinterReport As RALNOVEL.clsPrinterReport
		Dim objSourceReport As RALNOVEL.clsReport
		Dim objTargetPrinter As DRADANIX.clsPrinter
		Dim objTargetPrinterReport As DRADANIX.clsPrinterReport
		Dim objTargetReport As DRADANIX.clsReport
		Dim objUser As DRADANIX.clsUser
		Dim objUserReportPrinter As DRADANIX.clsUserReportPrinter
		Dim strSourcePrinterDeviceName As String = ""
		Dim strSourceReportNumber As String = ""
		Dim strTargetReportNumber As String = ""
		
		On Error GoTo Err_ProcessUserReportPrinter
		
		Dim mconCollection As String = "PrinterReport"
		
		' Does nothing unless the flag is True, which ProcessPrinters sets only when it found the
		' target printer table empty.
		If vblnAddUserPrinterReport Then
			
			' - Iterate through the SourceUserReportPrinter records
			' - Find the associated (by ReportNumber)
			
			colSourcePrinterReports = New RALNOVEL.clsPrinterReports
			blnOK = gobjQTACBLSource.QGoldSelectEntities(mconCollection, RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionList, colSourcePrinterReports)
			
			For Each objSourceReport In vcolSourceReports.CollectionObj
				' Only source reports that name a printer produce UserReportPrinter rows.
				If objSourceReport.PrinterName.Length > 0 Then
					
					' - We need to find the matching target record by comparing the ReportNumbers
					' - Iterate through the target printerController, finding the matching printer name
					' - Iterate through the target ReportController finding the matching report
					' - If printer/report combo not in target table, write it
					
					lngTargetPrinterPK = 0
					lngTargetPrinterPK = 0
					' Both keys are reset for each report so a match from the previous report
					' cannot carry over.
					lngTargetReportPK = 0
					
					' The first target report with the same ReportNumber wins. If none matches,
					' FKReport stays 0.
					For Each objTargetReport In vcolTargetReports.CollectionObj
						With objTargetReport
							If .ReportNumber = objSourceReport.ReportNumber Then
								lngTargetReportPK = .PKReport
								Exit For
							End If
						End With
					Next objTargetReport
					
					' The printer is matched by its DeviceName against the report's PrinterName
					' text, not by key.
					For Each objTargetPrinter In vcolTargetPrinters.CollectionObj
						With objTargetPrinter
							If .DeviceName = objSourceReport.PrinterName Then
								lngTargetPrinterPK = .PKPrinter
								Exit For
							End If
						End With
					Next objTargetPrinter
					
					' A printer named by a report but missing from the target is created with only
					' DeviceName set. Its new key is read from the first item returned by
					' QGoldSelectEntityLatest; if the insert or that select fails, the key stays
					' 0.
					If lngTargetPrinterPK = 0 Then
						
						' - Write a new printer record as it doesn't exist
						objTargetPrinter = New DRADANIX.clsPrinter
						objTargetPrinter.DeviceName = objSourceReport.PrinterName
						If InsertPrinterRecord(objTargetPrinter) Then
							colTargetPrinters = New DRADANIX.clsPrinters
							If gobjQTACBLTarget.QGoldSelectEntityLatest("Printer", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionAll, colTargetPrinters) Then
								lngTargetPrinterPK = colTargetPrinters(1).PKPrinter
							End If
							' The refresh lets a later report naming the same printer find it in
							' the loop above instead of inserting it again. Because the parameter
							' is ByVal, this replaces only the local reference, not the caller's
							' collection.
							vcolTargetPrinters = New DRADANIX.clsPrinters
							gobjQTACBLTarget.QGoldSelectEntities("Printer", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionList, vcolTargetPrinters)
						End If
						
					End If
					
					' - Found a source UserReportPrinter record
					' - Now Write target record
					objUserReportPrinter = New DRADANIX.clsUserReportPrinter
					' Unlike ProcessPrinterReports, no check on zero keys is made here, so the row
					' is written even when no target report matched.
					With objUserReportPrinter
						.FKPrinter = lngTargetPrinterPK
						.FKReport = lngTargetReportPK
						.PaperBin = objSourceReport.PaperBin
						.PaperSize = objSourceReport.PaperSize
						.Duplex = objSourceReport.Duplex
					End With
					
					' One row is inserted per target user, reusing the same object with only
					' FKUser changed. For example, 2 reports with printers and 3 users give 6
					' inserts.
					For Each objUser In gobjGlobalData.TargetUsers.CollectionObj
						objUserReportPrinter.FKUser = objUser.PKUser
						blnOK = InsertUserReportPrinterRecord(objUserReportPrinter)
					Next objUser
					
				End If
				
			Next objSourceReport
			
		End If
		
		colSourcePrinterReports = Nothing
		colTargetPrinterReports = Nothing
		objSourcePrinterReport = Nothing
		objTargetPrinterReport = Nothing
		objSourcePrinter = Nothing
		objTargetPrinter = Nothing
		objSourceReport = Nothing
		objTargetReport = Nothing
		
		ProcessUserReportPrinter = blnOK
		Exit Function
		
Err_ProcessUserReportPrinter:
		With Err()
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessUserReportPrinter"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	'*'--------------------------------------------------------------------------------------------'
	' Procedure : ProcessPrinterReports
	' DateTime  : 25/03/2004 13:28
	'*'--------------------------------------------------------------------------------------------'
	Public Function ProcessPrinterReports(ByVal vcolSourcePrinters As RALNOVEL.clsPrinters, _
		ByVal vcolTargetPrinters As DRADANIX.clsPrinters, _
		ByVal vcolSourceReports As RALNOVEL.clsReports, _
		ByVal vcolTargetReports As DRADANIX.clsReports) As Boolean
		
		Dim blnOK As Boolean
		Dim colSourcePrinterReports As RALNOVEL.clsPrinterReports
		Dim colTargetPrinterReports As DRADANIX.clsPrinterReports
		Dim lngFKPrinter As Integer
		Dim lngFKReport As Integer
		Dim lngTargetReportPK As Integer
		Dim lngTargetPrinterPK As Integer
		Dim objSourcePrinter As RALNOVEL.clsPrinter
		Dim objSourcePrinterReport As RALNOVEL.clsPrinterReport
		Dim objSourceReport As RALNOVEL.clsReport
		Dim objTargetPrinter As DRADANIX.clsPrinter
		Dim objTargetPrinterReport As DRADANIX.clsPrinterReport
		Dim objTargetReport As DRADANIX.clsReport
		Dim strSourcePrinterDeviceName As String = ""
		Dim strSourceReportNumber As String = ""
		Dim strTargetReportNumber As String = ""
		
		On Error GoTo Err_ProcessPrinterReports
		
		Dim mconCollection As String = "PrinterReport"
		
		' - Iterate through the SourcePrinterReport records
		' - Find the associated Printer and Report records
		' - Find the associated Target PK's
		' - Check to see if the record already exists in the target table
		' - If it doesn't, write it now
		
		colTargetPrinterReports = New DRADANIX.clsPrinterReports
		' PrinterReport rows are seeded only when the target table is empty; otherwise the
		' function just returns the select result.
		blnOK = gobjQTACBLTarget.QGoldSelectEntities((mconCollection), DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionList, colTargetPrinterReports)
		
		If colTargetPrinterReports.Count = 0 Then
			
			colSourcePrinterReports = New RALNOVEL.clsPrinterReports
			blnOK = gobjQTACBLSource.QGoldSelectEntities((mconCollection), RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionList, colSourcePrinterReports)
			
			If colSourcePrinterReports.Count > 0 Then
				'1st Get the PrinterDeviceName and the ReportNumber from the source database using the PKs
				For Each objSourcePrinterReport In colSourcePrinterReports.CollectionObj
					
					' Per-row reset, so an unmatched printer or report leaves its key at 0 and the
					' row is skipped by the insert condition below.
					strSourcePrinterDeviceName = ""
					strSourceReportNumber = ""
					lngTargetPrinterPK = 0
					lngTargetReportPK = 0
					' Source keys are translated in two hops: source FKPrinter to source
					' DeviceName to target PKPrinter, and source FKReport to ReportNumber to
					' target PKReport.
					lngFKPrinter = objSourcePrinterReport.FKPrinter
					
					For Each objSourcePrinter In vcolSourcePrinters.CollectionObj
						With objSourcePrinter
							If .PKPrinter = lngFKPrinter Then
								strSourcePrinterDeviceName = .DeviceName
								Exit For
							End If
						End With
					Next objSourcePrinter
					
					For Each objTargetPrinter In vcolTargetPrinters.CollectionObj
						With objTargetPrinter
							' The length guard stops an unmatched source printer (empty name) from
							' matching a target printer whose DeviceName is also empty.
							If strSourcePrinterDeviceName.Length > 0 AndAlso .DeviceName = strSourcePrinterDeviceName Then
								lngTargetPrinterPK = .PKPrinter
								Exit For
							End If
						End With
					Next objTargetPrinter
					
					lngFKReport = objSourcePrinterReport.FKReport
					
					For Each objSourceReport In vcolSourceReports.CollectionObj
						With objSourceReport
							If .PKReport = lngFKReport Then
								' The number is held as text so that an empty string can mean not
								' found. It is converted back with CDbl for the comparison below,
								' so a ReportNumber of 12 becomes "12" and is compared as 12.0.
								strSourceReportNumber = CStr(.ReportNumber)
								Exit For
							End If
						End With
					Next objSourceReport
					
					For Each objTargetReport In vcolTargetReports.CollectionObj
						With objTargetReport
							If strSourceReportNumber.Length > 0 AndAlso .ReportNumber = CDbl(strSourceReportNumber) Then
								lngTargetReportPK = .PKReport
								Exit For
							End If
						End With
					Next objTargetReport
					
					objTargetPrinterReport = New DRADANIX.clsPrinterReport
					With objTargetPrinterReport
						.FKPrinter = lngTargetPrinterPK
						.FKReport = lngTargetReportPK
						.MarginOffsetLeft = objSourcePrinterReport.MarginOffsetLeft
						.MarginOffsetTop = objSourcePrinterReport.MarginOffsetTop
						
						' Rows whose left and top offsets are both zero are not written, nor rows whose
						' printer or report has no target match. Left 0, top 0 is skipped, and left 0,
						' top 5 is written.
						If lngTargetPrinterPK <> 0 And lngTargetReportPK <> 0 And (.MarginOffsetLeft <> 0 Or .MarginOffsetTop <> 0) Then
							blnOK = InsertPrinterReportRecord(objTargetPrinterReport)
						End If
					End With
					
				Next objSourcePrinterReport
			End If
			
		End If
		
		' - Clean up
		colSourcePrinterReports = Nothing
		colTargetPrinterReports = Nothing
		objSourcePrinterReport = Nothing
		objTargetPrinterReport = Nothing
		objSourcePrinter = Nothing
		objTargetPrinter = Nothing
		objSourceReport = Nothing
		objTargetReport = Nothing
		
		ProcessPrinterReports = blnOK
		Exit Function
		
Err_ProcessPrinterReports:
		With Err()
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessPrinterReports"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
	Public Function ProcessPensionExportDetail(ByVal vcolSourcePensionExportDetails As RALNOVEL.clsPensionExportDetails) As Boolean
		
		Dim blnOK As Boolean
		Dim objSourcePensionExportDetail As RALNOVEL.clsPensionExportDetail
		Dim objTargetPensionExportDetail As DRADANIX.clsPensionExportDetail
		Dim blnFound As Boolean
		
		Dim lngTargetPensionExportPK As Long
		Dim lngTargetPensionExportFieldPK As Long
		Dim lngTargetPensionExportGroupPK As Long
		
		objTargetPensionExportDetail = New DRADANIX.clsPensionExportDetail
		
		On Error GoTo Err_ProcessPensionExportDetail
		
		Dim mconCollection As String = "PensionExportDetail"
		
		' - Load the global collections
		gobjGlobalData.TargetPensionExportDetails = New DRADANIX.clsPensionExportDetails
		' The shared global is replaced, so any later reader of
		' gobjGlobalData.TargetPensionExportDetails sees this fresh list.
		blnOK = gobjQTACBLTarget.QGoldSelectEntities((mconCollection), DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionList, gobjGlobalData.TargetPensionExportDetails)
		
		If vcolSourcePensionExportDetails.Count > 0 Then
			' - Iterate through the source object, searching for new records
			For Each objSourcePensionExportDetail In vcolSourcePensionExportDetails.CollectionObj
				blnFound = False
				For Each objTargetPensionExportDetail In gobjGlobalData.TargetPensionExportDetails.CollectionObj
					' A detail counts as existing when the column name matches ignoring case and
					' RowOrder is equal. For example, source SALARY row 2 matches target Salary
					' row 2, but SALARY row 3 does not, so it is inserted.
					If UCase(objSourcePensionExportDetail.ColumnName) = UCase(objTargetPensionExportDetail.ColumnName) And objSourcePensionExportDetail.RowOrder = objTargetPensionExportDetail.RowOrder Then
						blnFound = True
						Exit For
					End If
				Next objTargetPensionExportDetail
				
				If Not blnFound Then
					' - Write the source object to the target object
					objTargetPensionExportDetail = New DRADANIX.clsPensionExportDetail
					CopySourceToTargetPensionExportDetail(objSourcePensionExportDetail, objTargetPensionExportDetail)
					
					' The export, field and group foreign keys are translated through the paired
					' source and target global collections. Those globals must already be loaded;
					' the export list comes from ProcessPensionExport.
					IdentifyTargetPensionExportPK(objSourcePensionExportDetail.FKPensionExport, gobjGlobalData.SourcePensionExports, gobjGlobalData.TargetPensionExports, lngTargetPensionExportPK)
					objTargetPensionExportDetail.FKPensionExport = lngTargetPensionExportPK
					
					IdentifyTargetPensionExportFieldPK(objSourcePensionExportDetail.FKPensionExportField, gobjGlobalData.SourcePensionExportFields, gobjGlobalData.TargetPensionExportFields, lngTargetPensionExportFieldPK)
					objTargetPensionExportDetail.FKPensionExportField = lngTargetPensionExportFieldPK
					
					IdentifyTargetPensionExportGroupPK(objSourcePensionExportDetail.FKPensionExportGroup, gobjGlobalData.SourcePensionExportGroups, gobjGlobalData.TargetPensionExportGroups, lngTargetPensionExportGroupPK)
					objTargetPensionExportDetail.FKPensionExportGroup = lngTargetPensionExportGroupPK
					
					'write to the target database
					objTargetPensionExportDetail.PKPensionExportDetail = -1
					blnOK = InsertPensionExportDetailRecord(objTargetPensionExportDetail)
				End If
				
			Next objSourcePensionExportDetail
			
			' The reload runs only when there were source rows. With an empty source, the list
			' loaded at the start stays in the global.
			gobjGlobalData.TargetPensionExportDetails.Clear()
			blnOK = gobjQTACBLTarget.QGoldSelectEntities((mconCollection), DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionList, gobjGlobalData.TargetPensionExportDetails)
			
		End If
		objSourcePensionExportDetail = Nothing
		objTargetPensionExportDetail = Nothing
		
		ProcessPensionExportDetail = blnOK
		Exit Function
		
Err_ProcessPensionExportDetail:
		With Err()
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				' The tag applied here differs from the function name; callers that log Source
				' will see this text.
				.Source = "modProcessing.ProcessPensionExportDetails"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	
	'----------------------------------------------------------------------------
	' Procedure : ProcessPensionExport
	' Created   : 26/07/2006
	' Purpose   : Process the PensionExports table
	'----------------------------------------------------------------------------
	Public Function ProcessPensionExport(ByVal vcolSourcePensionExports As RALNOVEL.clsPensionExports) As Boolean
		
		Dim blnAddForeignKey As Boolean
		Dim lngTargetBeneficiaryPK As Long
		Dim blnOK As Boolean
		Dim blnFound As Boolean
		Dim objSourcePensionExport As RALNOVEL.clsPensionExport
		Dim objTargetPensionExport As DRADANIX.clsPensionExport
		
		objTargetPensionExport = New DRADANIX.clsPensionExport
		
		On Error GoTo Err_ProcessPensionExport
		
		Dim mconCollection As String = "PensionExport"
		
		' - Load the global collections
		gobjGlobalData.TargetPensionExports = New DRADANIX.clsPensionExports
		' Existing target exports are loaded into the shared global and also serve as the
		' duplicate list for the loop below.
		blnOK = gobjQTACBLTarget.QGoldSelectEntities(mconCollection, DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionList, gobjGlobalData.TargetPensionExports)
		
		If vcolSourcePensionExports.Count > 0 Then
			
			' - Iterate through the source object, searching for new records
			For Each objSourcePensionExport In vcolSourcePensionExports.CollectionObj
				
				blnFound = False
				
				For Each objTargetPensionExport In gobjGlobalData.TargetPensionExports.CollectionObj
					' Exports are matched by FileDefinitionName ignoring case, so "Scheme A" and
					' "SCHEME A" count as the same export and only one is kept.
					If UCase(objSourcePensionExport.FileDefinitionName) = UCase(objTargetPensionExport.FileDefinitionName) Then
						blnFound = True
						Exit For
					End If
				Next objTargetPensionExport
				
				If Not blnFound Then
					
					' - Write the source object to the target object
					objTargetPensionExport = New DRADANIX.clsPensionExport
					CopySourceToTargetPensionExport(objSourcePensionExport, objTargetPensionExport)
					
					' The beneficiary foreign key is translated through the global source and
					' target beneficiary collections, which must be loaded before this runs.
					IdentifyTargetBeneficiaryPK(objSourcePensionExport.FKBeneficiary, gobjGlobalData.SourceBeneficiarys, gobjGlobalData.TargetBeneficiarys, lngTargetBeneficiaryPK, blnAddForeignKey)
					objTargetPensionExport.FKBeneficiary = lngTargetBeneficiaryPK
					
					' - write to the target database
					objTargetPensionExport.PKPensionExport = -1
					blnOK = InsertPensionExportRecord(objTargetPensionExport)
					
				End If
				
			Next objSourcePensionExport
			
			' - Reload the target 'global'
			gobjGlobalData.TargetPensionExports.Clear()
			' The reload gives the global the target keys of the new exports, which detail
			' processing needs when it remaps FKPensionExport.
			blnOK = gobjQTACBLTarget.QGoldSelectEntities(mconCollection, DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionList, gobjGlobalData.TargetPensionExports)
			
		End If
		objSourcePensionExport = Nothing
		objTargetPensionExport = Nothing
		
		' As in the other routines, the return value is that of the last select, so an earlier
		' failed insert does not show here.
		ProcessPensionExport = blnOK
		Exit Function
		
Err_ProcessPensionExport:
		With Err()
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing.ProcessPensionExports"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
End Module
