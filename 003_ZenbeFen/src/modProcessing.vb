Partial Module modProcessing

  Private Const mstr_MODULE_NAME As String = "modProcessing"

#Region "ProcessAudit"

  Public Function ProcessAudit() As Boolean

    ' Any run-time error jumps to ErrLabel, which passes it on to the caller rather than handling
    ' it here.
    On Error GoTo ErrLabel

    Dim lobjAudit As DRADANIX.clsAudit


    ' The audit record always uses company key 1 and employee key 1, and its old and new values
    ' are both "1", so only the date, time and description change from run to run.
    lobjAudit = New DRADANIX.clsAudit
    With lobjAudit
      .FKCompany = 1
      .FKEmployee = 1
      .DateChanged = Now
      .TimeChanged = TimeOfDay
      .ChangeDescription = "Tables populated by Year End migration from " & gobjGlobalData.SourceDBFile & " database in " & gobjGlobalData.SourceFolder
      .OldValue = "1"
      .NewValue = "1"
    End With

    ' Returns whatever the target insert reports; no retry or fallback happens here.
    ProcessAudit = modTarget.InsertTargetAuditRecord(lobjAudit)

    Exit Function

ErrLabel:

    With Err

      ' The Source is renamed only when it still holds the application title, so a more specific
      ' source set further down is kept as the error is raised again.
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.ProcessAudit"
      End If

      .Raise(Err.Number, .Source, Err.Description)

    End With

  End Function

#End Region

#Region "UpliftTaxCodes"

  ''' <summary>
  ''' Returns the code with its numeric part raised by the uplift of the first tax code group whose
  ''' text contains the final letter. The leading "S" is removed first and put back at the end.
  ''' Example: for "S810T", where the first group containing "T" has uplift 10, this returns
  ''' "S820T".
  ''' </summary>
  Public Function UpliftTaxCodes(ByVal vstrTaxCode As String) As String

    On Error GoTo ErrLabel

    Dim lblnSuppression As Boolean
    Dim lblnFound As Boolean
    Dim lintUplift As Integer
    Dim lintCode As Integer
    Dim lintIndex As Integer
    Dim lintLength As Integer
    Dim lstrNumber As String
    Dim lstrLetter As String
    Dim lstrTaxCode As String

    'Set [strTaxCode] = [vstrTaxCode] to start with
    lstrTaxCode = Trim(vstrTaxCode)
    If lstrTaxCode <> "" Then

      'First chop off any 'Suppression' code...
      If Left(lstrTaxCode, Len("S")) = "S" Then
        ' Stripping "S" first means the number and letter split below sees only the core code, for
        ' example "810T" rather than "S810T".
        lstrTaxCode = Mid(lstrTaxCode, Len("S") + 1)
        lblnSuppression = True
      Else
        lblnSuppression = False
      End If

      'Check for the exclusion code...
      If InStr("L", lstrTaxCode) = 0 Then

        'Get the Length of [strTaxCode] - we need this to select the 'Letter' part of our code...
        lintLength = Len(lstrTaxCode)
        ' Everything but the last character is the number and the last character is the letter, so
        ' "810T" gives "810" and "T".
        lstrNumber = Left(lstrTaxCode, lintLength - 1)
        lstrLetter = Mid(lstrTaxCode, lintLength, 1)

        'Check if the 'Letter' is in the [gcolTaxCodeGroups]...
        lblnFound = False
        ' Groups are checked in collection order and the loop leaves at the first match. This
        ' keeps lintIndex on the matching group, which the uplift lookup depends on.
        For lintIndex = 1 To gobjGlobalData.TaxCodeGroups.Count
          If InStr(gobjGlobalData.TaxCodeGroups.Item(lintIndex), lstrLetter) > 0 Then
            lblnFound = True
            Exit For
          End If
        Next lintIndex

        'If so then, uplift the 'Number' appropriately, rebuild our NEW Tax Code, and return it...
        If lblnFound = True Then
          ' TaxCodeUplifts is read at the same index as TaxCodeGroups, so the two collections must
          ' stay in step, one uplift per group.
          lintUplift = gobjGlobalData.TaxCodeUplifts.Item(lintIndex)
          If IsNumeric(lstrNumber) Then
            lintCode = CInt(lstrNumber)
            lintCode = lintCode + lintUplift
            lstrNumber = CStr(lintCode)
            WriteToFile("Uplift Tax Code", True, "[" & lstrTaxCode & " by " & CStr(lintUplift) & "]")
          Else
            ' When the number part is not numeric, the failure is logged and the code is rebuilt
            ' from its unchanged parts.
            WriteToFile("Uplift Tax Code", False, "[" & lstrTaxCode & " by " & CStr(lintUplift) & "]")
          End If
          UpliftTaxCodes = lstrNumber & lstrLetter
        Else
          UpliftTaxCodes = lstrTaxCode
        End If

      Else
        UpliftTaxCodes = lstrTaxCode
      End If

      'Finally, DONT forget the 'Suppression' code!!!
      If lblnSuppression Then UpliftTaxCodes = "S" & UpliftTaxCodes

    Else
      ' An empty or all-blank code is logged and returned as an empty string, with no "S" put
      ' back.
      WriteToFile("Zero-length Tax Code", False, "")
      UpliftTaxCodes = ""
    End If
Exit_Here:
    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.UpliftTaxCodes"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

#End Region

#Region "EnumerateEmployees"

  Public Function EnumerateEmployees(ByVal vcolSourceCompanys As RALNOVEL.clsCompanys, ByRef rlngEmployeeQty As Integer) As Boolean

    Dim lblnResult As Boolean
    Dim lblnNewAEs As Boolean
    ' One collection is reused for every selected company. It is cleared after each count so the
    ' next company's employees are not added to it.
    Dim lobjEmployees As New RALNOVEL.clsEmployeesForCompanys
    Dim llngTotalEmployees As Integer
    Dim lintListIndex As Integer
    Dim lintArrayIndex As Integer
    Dim lobjSourceCompany As RALNOVEL.clsCompany

    On Error GoTo ErrLabel

    ' New auto-enrolment employees are always included in the count.
    lblnNewAEs = True

    llngTotalEmployees = 0
    For lintListIndex = 1 To gfrmMainObject.lstCompanies.Items.Count

      'Convert from LIST BOX ZERO-BASED index to COLLECTION ONE-BASED index...
      lintArrayIndex = lintListIndex - 1

      ' Only companies selected in the list box are counted, and each list position is matched to
      ' the collection item at the same position.
      If gfrmMainObject.lstCompanies.GetSelected(lintArrayIndex) Then

        lobjSourceCompany = vcolSourceCompanys.Item(lintListIndex)

        With lobjSourceCompany
          lblnResult = SelectSourceEmployeesForCompany(.PKCompany, lblnNewAEs, lobjEmployees)
          llngTotalEmployees = llngTotalEmployees + lobjEmployees.Count
          lobjEmployees.Clear()
        End With

      End If

    Next

    ' The result comes from the last selected company only. When nothing is selected it stays
    ' False.
    EnumerateEmployees = lblnResult

Exit_Here:

    lobjEmployees = Nothing
    ' The total is handed back only when the code falls through Exit_Here. An error is raised
    ' again before this line, so the caller's variable is left unchanged.
    rlngEmployeeQty = llngTotalEmployees

    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.EnumerateEmployees"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

#End Region

#Region "ProcessCompanies"

  Public Function ProcessCompanies(ByVal vcolSourceCompanys As RALNOVEL.clsCompanys, ByRef rblnCancelled As Boolean, ByVal vstrPayFreqMigrate As String, ByVal vblnRTIEnabled As Boolean) As Boolean

    On Error GoTo ErrLabel

    Dim lblnClientCodeExists As Boolean
    Dim lblnProceed As Boolean
    Dim lintListIndex As Integer
    Dim lintArrayIndex As Integer
    Dim lobjSourceCompany As RALNOVEL.clsCompany
    Dim lblnResult As Boolean
    Dim lrstTargetCompanys As ADODB.Recordset
    Dim lrstSelect As ADODB.Recordset
    Dim lstrCompanyName As String
    Dim lstrSelect As String
    Dim lstrClientCode As String
    Dim lstrInstruction As String
    Dim lstrTrim As String = ""
    Dim lstrComma As String = ""
    Dim lstrMessage As String = ""
    Dim lstrFullStop As String = ""
    Dim lstrSQLCompanyName As String = ""

    ' Set False at the start; this function never sets it True.
    rblnCancelled = False

    'Dimension [mcolBankAccounts] and [mcolAEGroups]...
    gobjGlobalData.SourceBankAccounts = New RALNOVEL.clsBankAccounts
    ' The source and target AE group and bank account collections are replaced on every call, so
    ' nothing from an earlier run carries over.
    gobjGlobalData.SourceAEGroups = New RALNOVEL.clsAEGroups
    gobjGlobalData.TargetAEGroups = New DRADANIX.clsAEGroups

    'Loop through our [lstCompanies] ListBox, as we already have the SOURCE details for ALL other 'Companys'...
    For lintListIndex = 1 To gfrmMainObject.lstCompanies.Items.Count

      'Convert from LIST BOX ZERO-BASED index to COLLECTION ONE-BASED index...
      lintArrayIndex = lintListIndex - 1

      If gfrmMainObject.lstCompanies.GetSelected(lintArrayIndex) Then

        'Now we need to retrieve the [lngBlankBankAccount] from our TARGET database...
        'BankAccount
        lobjSourceCompany = vcolSourceCompanys.Item(lintListIndex)

        With lobjSourceCompany

          ' Defaults to key 1 when the query fails or finds no bank account flagged as blank.
          gobjGlobalData.BlankBankAccount = 1

          lstrInstruction = "select * from tblBankAccount where blnblank = 1"
          lrstSelect = New ADODB.Recordset
          If gobjQTACBLTarget.QGoldSelectRecordset(lstrInstruction, lrstSelect, 1) Then
            If Not (lrstSelect.BOF And lrstSelect.EOF) Then
              lrstSelect.MoveFirst()
              gobjGlobalData.BlankBankAccount = CInt(lrstSelect.Fields("lngPKBankAccount").Value)
            End If
          End If

          'Determine whether a [Company] for same [strCompanyName] already exists in our target database...
          'Company
          lstrCompanyName = .CompanyName
          lstrSQLCompanyName = lobjSourceCompany.CompanyName

          'get rid of any apostrophes...

          If lstrSQLCompanyName.Contains("'") Then
            ' Doubling the apostrophes keeps a name such as O'Neil a valid SQL literal, so it
            ' becomes O''Neil.
            lstrSQLCompanyName = lstrSQLCompanyName.Replace("'", "''")
          End If

          lstrClientCode = lobjSourceCompany.ClientNumber
          lblnClientCodeExists = False

          ' When the ClientCode setting is on, an existing target company is matched by client
          ' number; otherwise it is matched by exact company name. Either match sets
          ' lblnClientCodeExists.
          If gobjGlobalData.ClientCode Then

            lstrSelect = "select * from tblCompany where strClientNumber = '" & Replace(lstrClientCode, "'", "''") & "'"
            lrstTargetCompanys = New ADODB.Recordset
            If gobjQTACBLTarget.QGoldSelectRecordset(lstrSelect, lrstTargetCompanys, 1) Then

              If Not (lrstTargetCompanys.BOF And lrstTargetCompanys.EOF) Then
                lblnClientCodeExists = True
              End If

            End If

          Else

            lstrSelect = "select * from tblCompany where strCompanyname = '" & lstrSQLCompanyName & "'"
            lrstTargetCompanys = New ADODB.Recordset
            If gobjQTACBLTarget.QGoldSelectRecordset(lstrSelect, lrstTargetCompanys, 1) Then

              If Not (lrstTargetCompanys.BOF And lrstTargetCompanys.EOF) Then
                lblnClientCodeExists = True
              End If

            End If

          End If

          'Check if we are migrating horizontally across tax years...
          If .MigrationToNextTaxYear = 0 Then

            lblnProceed = True

          Else

            'This company has not been migrated to the given tax year but if it already exists in the target database an additional check is made...
            If lblnClientCodeExists Then

              If gobjGlobalData.ClientCode Then
                lstrMessage = "Client Code """ & lstrClientCode & """ has already been migrated to this database for " & MakeTaxYearString(qgTaxYearEnum.qgTaxYear1617) & "."

              Else
                lstrMessage = "Company """ & lstrCompanyName & """ has already been migrated to this database for " & MakeTaxYearString(qgTaxYearEnum.qgTaxYear1617) & "."

              End If

              WriteToFile("Company not migrated", False, lstrMessage)

              'Skip this company...
              lblnProceed = False

            Else

              'Not been migrated yet so Proceed...
              lblnProceed = True
            End If

          End If

          If lblnProceed Then

            ' A cessation date counts only when it is after 1 January 1800 and is not 30 December
            ' 1899, the zero value of an OLE date. Ceased companies are logged and skipped.
            If .CessationDate > #1/1/1800# And .CessationDate <> #12/30/1899# Then

              lstrTrim = lstrCompanyName & " has ceased trading and therefore has not been migrated."

              WriteToFile("Company not migrated", False, lstrTrim)
              lblnProceed = False

            End If
          End If

          If lblnProceed Then

            With gfrmMainObject
              ' The list item is relabelled and scrolled to the top so the user can see which
              ' company is being migrated.
              Call Microsoft.VisualBasic.Compatibility.VB6.Support.SetItemString(.lstCompanies, lintArrayIndex, lstrCompanyName & "  (Migrating...)")
              'Ensure this list item is visible within ScrollBar viewing area...
              .lstCompanies.TopIndex = lintArrayIndex
            End With

            'Migrate ONE Company...
            lblnResult = ProcessCompany(lobjSourceCompany, vstrPayFreqMigrate, lblnClientCodeExists, vblnRTIEnabled)

            ' An abort request from ProcessCompany marks this company as failed and takes it off
            ' CompanyCount. The flag is cleared so the next selected company is still attempted.
            If gobjGlobalData.AbortMigration Then

              lblnResult = False
              gobjGlobalData.AbortMigration = False
              gobjGlobalData.CompanyCount = gobjGlobalData.CompanyCount - 1

            End If

            If lblnResult Then
              lstrFullStop = "  (Migrated)"
            Else
              lstrFullStop = "  (*** NOTE ***)"
            End If

            ' The final label shows "(Migrated)" or "(*** NOTE ***)" for each company that was
            ' attempted. Skipped companies keep their original text.
            Call Microsoft.VisualBasic.Compatibility.VB6.Support.SetItemString(gfrmMainObject.lstCompanies, lintArrayIndex, lstrCompanyName & lstrFullStop)

          End If

        End With

      End If

    Next

    ' The comments file is created after the loop only if no problems stream is open yet.
    If gobjGlobalData.ProblemsFileTextStream Is Nothing Then
      CreateCommentsFile()
    End If

    ' As in EnumerateEmployees, the result reflects only the last company attempted. It stays
    ' False if every selected company was skipped.
    ProcessCompanies = lblnResult

Exit_Here:

    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.ProcessCompanies"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

#End Region

End Module
