' Maps a record's primary key in a source data set (RALNOVEL collections or BELNETIX tables) to
' the key of the matching record in a target set (DRADANIX collections or QUAVOLIX tables),
' matching on a natural value such as a name, code or identifier. Each Identify function works in
' two passes: it finds the source record by key and reads its natural value, then scans the target
' for the first record with an equal value. It returns the target key through a ByRef argument,
' with -1 meaning not found. UpdateEndOfYearPayAEO fills gobjGlobalData.TargetEmployeeAEOs and
' copies carried-forward AEO pay figures into new target records. Every function shares one error
' handler that tags the error with its own name and raises it again.
Partial Module modProcessing

    ''' <summary>
    ''' Matches pension exports by FileDefinitionName. For example, source key 12 with name
    ''' "Monthly" and a target export named "Monthly" with key 5 sets the reference to 5 and returns
    ''' True.
    ''' </summary>
    Public Function IdentifyTargetPensionExportPK(vlngSourcePKPensionExport As Integer, _
                                                  vcolSourcePensionExports As RALNOVEL.clsPensionExports, _
                                                  vcolTargetPensionExports As DRADANIX.clsPensionExports, _
                                                  ByRef rlngTargetPKPensionExport As Integer) As Boolean

        Dim lstrFileDefinitionName As String = ""

        On Error GoTo ErrLabel

        ' -1 is the not-found marker that the result test below checks, so the reference must be
        ' reset before any search.
        rlngTargetPKPensionExport = -1

        'identify Source [Runtime Unique Key] from Source [AT Unique Key]
        For Each lobjSourcePensionExport As RALNOVEL.clsPensionExport In vcolSourcePensionExports.CollectionObj
            With lobjSourcePensionExport
                ' Only the first source record with this key is used, because Exit For stops the
                ' scan.
                If .PKPensionExport = vlngSourcePKPensionExport Then
                    ' If no source record has the key, the name keeps its initial value and the
                    ' target loop still compares against it.
                    lstrFileDefinitionName = .FileDefinitionName
                    WriteToFile("Identify Source PensionExport", True, "[" & lstrFileDefinitionName & "]")
                    Exit For
                End If
            End With
        Next

        'identify Target [Runtime Unique Key] from Target [AT Unique Key]
        For Each lobjTargetPensionExport As DRADANIX.clsPensionExport In vcolTargetPensionExports.CollectionObj
            With lobjTargetPensionExport
                ' Only the first target with an equal name is taken. Any later duplicates are
                ' ignored.
                If .FileDefinitionName = lstrFileDefinitionName Then
                    rlngTargetPKPensionExport = lobjTargetPensionExport.PKPensionExport
                    WriteToFile("Identify Target PensionExport", True, "[PKPensionExport " & .PKPensionExport & "]")
                    Exit For
                End If
            End With
        Next

        ' The result is True exactly when the target loop assigned a key.
        If rlngTargetPKPensionExport <> -1 Then
            IdentifyTargetPensionExportPK = True
        Else
            IdentifyTargetPensionExportPK = False
        End If

TidyUpAndExit:
        ' Exit Function stops a normal return from running on into the error handler below.
        Exit Function

ErrLabel:
        With Err
            ' Only errors whose Source is the application title, compared in upper case, are
            ' renamed to this function. Errors from other components keep their own Source before
            ' being raised again to the caller.
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyTargetPensionExportPK "
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Matches beneficiaries by name and also reports through rblnNest whether the target
    ''' beneficiary's type name contains "NEST". For example, a target type named "Nest Pension"
    ''' gives True.
    ''' </summary>
    Public Function IdentifyTargetBeneficiaryPK(vlngSourcePKBeneficiary As Integer, _
                                                vcolSourceBeneficiarys As RALNOVEL.clsBeneficiarys, _
                                                vcolTargetBeneficiarys As DRADANIX.clsBeneficiarys, _
                                                ByRef rlngTargetPKBeneficiary As Integer, _
                                                ByRef rblnNest As Boolean) As Boolean

        Dim lstrBeneficiary As String = ""

        Dim lcolTargetBeneficiaryTypes As DRADANIX.clsBeneficiaryTypes

        On Error GoTo ErrLabel

        rlngTargetPKBeneficiary = -1
        ' rblnNest starts False, so it stays False when no target matches or the type lookup
        ' fails.
        rblnNest = False

        'identify Source [Runtime Unique Key] from Source [AT Unique Key]
        For Each lobjBeneficiary As RALNOVEL.clsBeneficiary In vcolSourceBeneficiarys.CollectionObj
            With lobjBeneficiary
                If .PKBeneficiary = vlngSourcePKBeneficiary Then
                    lstrBeneficiary = .Beneficiary
                    WriteToFile("Identify Source Beneficiary", True, "[" & lstrBeneficiary & "]")
                    Exit For
                End If
            End With
        Next

        'identify Target [Runtime Unique Key] from Target [AT Unique Key]
        For Each lobjTargetBeneficiary As DRADANIX.clsBeneficiary In vcolTargetBeneficiarys.CollectionObj
            With lobjTargetBeneficiary
                If .Beneficiary = lstrBeneficiary Then
                    rlngTargetPKBeneficiary = lobjTargetBeneficiary.PKBeneficiary
                    ' A fresh collection is created for each lookup so that item 1 below comes
                    ' from this query alone.
                    lcolTargetBeneficiaryTypes = New DRADANIX.clsBeneficiaryTypes
                    ' The target beneficiary's FKBeneficiaryType is used to load the
                    ' BeneficiaryType entity from the target.
                    If gobjQTACBLTarget.QGoldSelectEntity( _
                                        "BeneficiaryType", _
                                        lobjTargetBeneficiary.FKBeneficiaryType, _
                                        lcolTargetBeneficiaryTypes) Then
                        ' ToUpper makes the test ignore case. The first item in the one-based
                        ' collection is taken as the type.
                        If lcolTargetBeneficiaryTypes(1).BeneficiaryType.ToUpper.Contains("NEST") Then
                            rblnNest = True
                        End If
                    End If
                    ' The key and log entry are written even if the type lookup returned False.
                    ' Only rblnNest depends on that lookup.
                    WriteToFile("Identify Target Beneficiary", True, "[PKBeneficiary " & .PKBeneficiary & "]")
                    Exit For
                End If
            End With
        Next

        If rlngTargetPKBeneficiary <> -1 Then
            IdentifyTargetBeneficiaryPK = True
        Else
            IdentifyTargetBeneficiaryPK = False
        End If

TidyUpAndExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyTargetBeneficiaryPK "
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Matches general ledger records by GLCode. A source key whose code is "4000" resolves to the
    ''' key of the first target ledger with code "4000".
    ''' </summary>
    Public Function IdentifyTargetGLRecordPK(vlngSourcePKGLRecord As Integer, _
                                             vcolSourceGLRecords As RALNOVEL.clsGeneralLedgers, _
                                             vcolTargetGLRecords As DRADANIX.clsGeneralLedgers, _
                                             ByRef rlngTargetPKGLRecord As Integer) As Boolean

        Dim lstrGLCode As String = ""

        On Error GoTo ErrLabel

        rlngTargetPKGLRecord = -1

        'identify Source [Runtime Unique Key] from Source [AT Unique Key]
        For Each lobjGLRecord As RALNOVEL.clsGeneralLedger In vcolSourceGLRecords.CollectionObj
            With lobjGLRecord
                If .PKGeneralLedger = vlngSourcePKGLRecord Then
                    lstrGLCode = .GLCode
                    WriteToFile("Identify Source GLCode", True, "[" & lstrGLCode & "]")
                    Exit For
                End If
            End With
        Next

        'identify Target [Runtime Unique Key] from Target [AT Unique Key]
        For Each lobjTargetGLRecord As DRADANIX.clsGeneralLedger In vcolTargetGLRecords.CollectionObj
            With lobjTargetGLRecord
                ' Matching is on the code alone, so two target ledgers sharing a code resolve to
                ' whichever comes first in the collection.
                If .GLCode = lstrGLCode Then
                    rlngTargetPKGLRecord = lobjTargetGLRecord.PKGeneralLedger
                    WriteToFile("Identify Target GLRecord", True, "[PKGeneralLedger " & .PKGeneralLedger & "]")
                    Exit For
                End If
            End With
        Next

        If rlngTargetPKGLRecord <> -1 Then
            IdentifyTargetGLRecordPK = True
        Else
            IdentifyTargetGLRecordPK = False
        End If

TidyUpAndExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyTargetGLRecordPK "
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same two-pass match as above, but it walks DataTable rows instead of collections and matches
    ''' on strActivityTypeName.
    ''' </summary>
    Public Function IdentifyTargetLUActivityTypePK(vlngSourcePKLUActivityType As Integer, _
                                                   vdstSourceLUActivityTypes As BELNETIX.dstLUActivityType.tblLUActivityTypeDataTable, _
                                                   vdstTargetLUActivityTypes As QUAVOLIX.Datasets.Standard.dstLUActivityType.tblLUActivityTypeDataTable, _
                                                   ByRef rlngTargetPKLUActivityType As Integer) As Boolean

        Dim lstrActivityTypeName As String = ""

        On Error GoTo ErrLabel

        rlngTargetPKLUActivityType = -1

        'identify Source [Runtime Unique Key] from Source [AT Unique Key]
        For Each lobjLUActivityType As BELNETIX.dstLUActivityType.tblLUActivityTypeRow In vdstSourceLUActivityTypes.Rows
            With lobjLUActivityType
                If .lngPKLUActivityType = vlngSourcePKLUActivityType Then
                    lstrActivityTypeName = .strActivityTypeName
                    WriteToFile("Identify Source LUActivityTypes", True, "[" & lstrActivityTypeName & "]")
                    Exit For
                End If
            End With
        Next

        'identify Target [Runtime Unique Key] from Target [AT Unique Key]
        For Each lobjTargetLUActivityType As QUAVOLIX.Datasets.Standard.dstLUActivityType.tblLUActivityTypeRow In vdstTargetLUActivityTypes.Rows
            With lobjTargetLUActivityType
                If .strActivityTypeName = lstrActivityTypeName Then
                    ' The key is read from the typed row's lngPKLUActivityType column.
                    rlngTargetPKLUActivityType = .lngPKLUActivityType
                    ' This entry logs the matched name rather than the target key, unlike the
                    ' collection-based functions above.
                    WriteToFile("Identify Target LUActivityTypes", True, "[" & lstrActivityTypeName & "]")
                    Exit For
                End If
            End With
        Next

        If rlngTargetPKLUActivityType <> -1 Then
            IdentifyTargetLUActivityTypePK = True
        Else
            IdentifyTargetLUActivityTypePK = False
        End If

TidyUpAndExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyTargetLUActivityTypePK "
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Resolves a bureau key by matching strBureauName between the source and target bureau tables.
    ''' </summary>
    Public Function IdentifyTargetBureauPK(vlngSourcePKBureau As Integer, _
                                           vdstSourceBureaus As BELNETIX.dstBureau.tblBureauDataTable, _
                                           vdstTargetBureaus As QUAVOLIX.Datasets.Standard.dstBureau.tblBureauDataTable, _
                                           ByRef rlngTargetPKBureau As Integer) As Boolean

        Dim lstrBureauName As String = ""

        On Error GoTo ErrLabel

        rlngTargetPKBureau = -1

        'identify Source [Runtime Unique Key] from Source [AT Unique Key]
        For Each lobjBureau As BELNETIX.dstBureau.tblBureauRow In vdstSourceBureaus.Rows
            With lobjBureau
                If .lngPKBureau = vlngSourcePKBureau Then
                    lstrBureauName = .strBureauName
                    WriteToFile("Identify Source Bureaus", True, "[" & lstrBureauName & "]")
                    Exit For
                End If
            End With
        Next

        'identify Target [Runtime Unique Key] from Target [AT Unique Key]
        For Each lobjTargetBureau As QUAVOLIX.Datasets.Standard.dstBureau.tblBureauRow In vdstTargetBureaus.Rows
            With lobjTargetBureau
                ' Only the first target row whose bureau name equals the source name is used.
                If .strBureauName = lstrBureauName Then
                    rlngTargetPKBureau = .lngPKBureau
                    WriteToFile("Identify Target Bureaus", True, "[" & lstrBureauName & "]")
                    Exit For
                End If
            End With
        Next

        If rlngTargetPKBureau <> -1 Then
            IdentifyTargetBureauPK = True
        Else
            IdentifyTargetBureauPK = False
        End If

TidyUpAndExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyTargetBureauPK "
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Resolves an account key by matching strIdentifier between the source and target account
    ''' tables.
    ''' </summary>
    Public Function IdentifyTargetAccountPK(vlngSourcePKAccount As Integer, _
                                            vdstSourceAccounts As BELNETIX.dstAccount.tblAccountDataTable, _
                                            vdstTargetAccounts As QUAVOLIX.Datasets.Standard.dstAccount.tblAccountDataTable, _
                                            ByRef rlngTargetPKAccount As Integer) As Boolean

        Dim lstrIdentifier As String = ""

        On Error GoTo ErrLabel

        rlngTargetPKAccount = -1

        'identify Source [Runtime Unique Key] from Source [AT Unique Key]
        For Each lobjAccount As BELNETIX.dstAccount.tblAccountRow In vdstSourceAccounts.Rows
            With lobjAccount
                If .lngPKAccount = vlngSourcePKAccount Then
                    lstrIdentifier = .strIdentifier
                    WriteToFile("Identify Source Accounts", True, "[" & lstrIdentifier & "]")
                    Exit For
                End If
            End With
        Next

        'identify Target [Runtime Unique Key] from Target [AT Unique Key]
        For Each lobjTargetAccount As QUAVOLIX.Datasets.Standard.dstAccount.tblAccountRow In vdstTargetAccounts.Rows
            With lobjTargetAccount
                ' A source key that matches no row leaves the identifier at its initial value, and
                ' the loop still compares each target row against it.
                If .strIdentifier = lstrIdentifier Then
                    rlngTargetPKAccount = .lngPKAccount
                    WriteToFile("Identify Target Accounts", True, "[" & lstrIdentifier & "]")
                    Exit For
                End If
            End With
        Next

        If rlngTargetPKAccount <> -1 Then
            IdentifyTargetAccountPK = True
        Else
            IdentifyTargetAccountPK = False
        End If

TidyUpAndExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyTargetAccountPK "
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Resolves a credential key only when both strUsername and strPassword are equal. A target
    ''' with the same username but a different password is not a match.
    ''' </summary>
    Public Function IdentifyTargetCredentialPK(vlngSourcePKCredential As Integer, _
                                               vdstSourceCredentials As BELNETIX.dstCredential.tblCredentialDataTable, _
                                               vdstTargetCredentials As QUAVOLIX.Datasets.Standard.dstCredential.tblCredentialDataTable, _
                                               ByRef rlngTargetPKCredential As Integer) As Boolean

        Dim lstrUsername As String = ""
        Dim lstrPassword As String = ""

        On Error GoTo ErrLabel

        rlngTargetPKCredential = -1

        'identify Source [Runtime Unique Key] from Source [AT Unique Key]
        For Each lobjCredential As BELNETIX.dstCredential.tblCredentialRow In vdstSourceCredentials.Rows
            With lobjCredential
                If .lngPKCredential = vlngSourcePKCredential Then
                    lstrUsername = .strUsername
                    ' The password is kept alongside the username because the target match needs
                    ' both values.
                    lstrPassword = .strPassword
                    ' Only the username goes into the log.
                    WriteToFile("Identify Source Credentials", True, "[" & lstrUsername & "]")
                    Exit For
                End If
            End With
        Next

        'identify Target [Runtime Unique Key] from Target [AT Unique Key]
        For Each lobjTargetCredential As QUAVOLIX.Datasets.Standard.dstCredential.tblCredentialRow In vdstTargetCredentials.Rows
            With lobjTargetCredential
                ' VB's And evaluates both comparisons for every row. The row is accepted only when
                ' both are true.
                If .strUsername = lstrUsername And _
                   .strPassword = lstrPassword Then
                    rlngTargetPKCredential = .lngPKCredential
                    WriteToFile("Identify Target Credentials", True, "[" & lstrUsername & "]")
                    Exit For
                End If
            End With
        Next

        If rlngTargetPKCredential <> -1 Then
            IdentifyTargetCredentialPK = True
        Else
            IdentifyTargetCredentialPK = False
        End If

TidyUpAndExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyTargetCredentialPK "
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Resolves an activity group key by matching strActivityGroupName between the source and
    ''' target lookup tables.
    ''' </summary>
    Public Function IdentifyTargetLUActivityGroupPK(vlngSourcePKLUActivityGroup As Integer, _
                                                    vdstSourceLUActivityGroups As BELNETIX.dstLUActivityGroup.tblLUActivityGroupDataTable, _
                                                    vdstTargetLUActivityGroups As QUAVOLIX.Datasets.Standard.dstLUActivityGroup.tblLUActivityGroupDataTable, _
                                                    ByRef rlngTargetPKLUActivityGroup As Integer) As Boolean

        Dim lstrActivityGroupName As String = ""

        On Error GoTo ErrLabel

        rlngTargetPKLUActivityGroup = -1

        'identify Source [Runtime Unique Key] from Source [AT Unique Key]
        For Each lobjLUActivityGroup As BELNETIX.dstLUActivityGroup.tblLUActivityGroupRow In vdstSourceLUActivityGroups.Rows
            With lobjLUActivityGroup
                If .lngPKLUActivityGroup = vlngSourcePKLUActivityGroup Then
                    lstrActivityGroupName = .strActivityGroupName
                    WriteToFile("Identify Source LUActivityGroups", True, "[" & lstrActivityGroupName & "]")
                    Exit For
                End If
            End With
        Next

        'identify Target [Runtime Unique Key] from Target [AT Unique Key]
        For Each lobjTargetLUActivityGroup As QUAVOLIX.Datasets.Standard.dstLUActivityGroup.tblLUActivityGroupRow In vdstTargetLUActivityGroups.Rows
            With lobjTargetLUActivityGroup
                ' The first target row whose group name equals the source name gives the key.
                If .strActivityGroupName = lstrActivityGroupName Then
                    rlngTargetPKLUActivityGroup = .lngPKLUActivityGroup
                    WriteToFile("Identify Target LUActivityGroups", True, "[" & lstrActivityGroupName & "]")
                    Exit For
                End If
            End With
        Next

        If rlngTargetPKLUActivityGroup <> -1 Then
            IdentifyTargetLUActivityGroupPK = True
        Else
            IdentifyTargetLUActivityGroupPK = False
        End If

TidyUpAndExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyTargetLUActivityGroupPK "
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Looks up a single user by name in the target user collection and returns that user's PKUser
    ''' through rlngPKUser. The name comparison ignores case, so "ADMIN" matches "admin".
    ''' </summary>
    Public Function IdentifyUserRecord(vstrUserName As String, _
                                       vcolUsers As DRADANIX.clsUsers, _
                                       ByRef rlngPKUser As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim lintLoop As Integer

        Dim lblnFound As Boolean
        Dim lobjUser As DRADANIX.clsUser

        rlngPKUser = -1

        'check if User exists in vcolUsers
        For lintLoop = 1 To vcolUsers.Count
            lobjUser = vcolUsers.Item(lintLoop)
            ' Both sides are upper-cased so that differences in case do not stop a match.
            If UCase(lobjUser.UserName) = UCase(vstrUserName) Then
                rlngPKUser = lobjUser.PKUser
                lblnFound = True
                ' A log entry is written only when a user is found.
                WriteToFile("Identify User [" & vstrUserName & "]", lblnFound, "[UserPK " & rlngPKUser & "]")
                Exit For
            End If
        Next

        ' lblnFound starts False, so the result is False unless the loop matched.
        IdentifyUserRecord = lblnFound

TidyUpAndExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyUserRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' For one employee, copies the latest source PayAEO carry-forward figures of each unfinished
    ''' EmployeeAEO into new target EndOfYearPayAEO records. A record is only created when there is
    ''' a positive carried-forward deficit or PER amount.
    ''' </summary>
    Public Function UpdateEndOfYearPayAEO(vlngSourcePKEmployee As Integer, vlngTargetPKEmployee As Integer) As Boolean

        Dim lblnOK As Boolean

        Dim lintLoop As Integer

        Dim lcolPayAEOs As RALNOVEL.clsPayAEOs
        Dim lcolEmployeeAEOs As RALNOVEL.clsEmployeeAEOs
        Dim lintPKEmployeeAEO As Integer
        Dim lobjEndOfYearPayAEO As DRADANIX.clsEndOfYearPayAEO
        Dim lobjPayAEO As RALNOVEL.clsPayAEO
        Dim lobjEmployeeAEO As RALNOVEL.clsEmployeeAEO
        Dim lintFKEmployeeAEO As Integer

        On Error GoTo ErrLabel

        ' The target employee's AEOs are loaded into shared global state first, because the target
        ' EmployeeAEO lookup inside the loop reads this collection.
        gobjGlobalData.TargetEmployeeAEOs = New DRADANIX.clsEmployeeAEOs
        ' lblnOK records only whether this target select succeeded, and it becomes the function's
        ' result.
        lblnOK = gobjQTACBLTarget.QGoldSelectEntityByFK("EmployeeAEO", "Employee", vlngTargetPKEmployee, gobjGlobalData.TargetEmployeeAEOs)

        lcolEmployeeAEOs = New RALNOVEL.clsEmployeeAEOs
        ' If the source has no AEOs for the employee, nothing is inserted and the result still
        ' comes from the target select.
        If gobjQTACBLSource.QGoldSelectEntityByFK("EmployeeAEO", "Employee", vlngSourcePKEmployee, lcolEmployeeAEOs) Then
            For Each lobjEmployeeAEO In lcolEmployeeAEOs.CollectionObj
                ' lintLoop tracks the current item's one-based position in lcolEmployeeAEOs, which
                ' the Remove call below relies on.
                lintLoop = lintLoop + 1
                ' Only AEOs with payments still running are carried over.
                If Not lobjEmployeeAEO.PaymentsFinished Then
                    lintPKEmployeeAEO = lobjEmployeeAEO.PKEmployeeAEO
                    lcolPayAEOs = New RALNOVEL.clsPayAEOs
                    If gobjQTACBLSource.QGoldSelectEntityByFK("PayAEO", "EmployeeAEO", lintPKEmployeeAEO, lcolPayAEOs) Then
                        ' The last PayAEO in the collection supplies the carried-forward figures.
                        lobjPayAEO = lcolPayAEOs.Item(lcolPayAEOs.Count)
                        ' For example, a deficit of 0 and a PER of 12.50 still creates a record,
                        ' while both at 0 skips this AEO.
                        If lobjPayAEO.CFDeficitAmount > 0 _
                            Or lobjPayAEO.CFPERAmount > 0 Then
                            ' The source EmployeeAEO key is mapped against the target AEOs loaded
                            ' above. The value left in lintFKEmployeeAEO after this call becomes
                            ' the new record's foreign key.
                            IdentifyTargetEmployeeAEOPK(lintPKEmployeeAEO, lcolEmployeeAEOs, lintFKEmployeeAEO, gobjGlobalData.TargetEmployeeAEOs)
                            lobjEndOfYearPayAEO = New DRADANIX.clsEndOfYearPayAEO
                            With lobjEndOfYearPayAEO
                                .FKEmployeeAEO = lintFKEmployeeAEO
                                ' The brought-forward loan figures are copied along with the
                                ' carried-forward amounts.
                                .BFLoanAmount = lobjPayAEO.BFLoanAmount
                                .BFLoanDeduction = lobjPayAEO.BFLoanDeduction
                                .CFDeficitAmount = lobjPayAEO.CFDeficitAmount
                                .CFPERAmount = lobjPayAEO.CFPERAmount
                            End With
                            InsertEndOfYearPayAEORecord(lobjEndOfYearPayAEO)
                        End If
                    End If
                Else
                    ' A finished AEO is removed at its current position, and the counter steps
                    ' back so it matches the next item's new position. For example, removing item
                    ' 2 of 3 sets lintLoop to 1, and the next pass raises it to 2.
                    lcolEmployeeAEOs.Remove(lintLoop)
                    lintLoop = lintLoop - 1
                End If
            Next
        End If

        ' The result reflects the target AEO select only, not whether any records were inserted.
        UpdateEndOfYearPayAEO = lblnOK

TidyUpAndExit:
        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.UpdateEndOfYearPayAEO"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
