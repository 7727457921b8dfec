Partial Module modProcessing

  ''' <summary>
  ''' Migrates the employees of one source company paid at the frequency being migrated (every
  ''' employee for ALL) into the target company, one ProcessEmployee each. The frequency is matched
  ''' on the name of the employee's source pay frequency (Monthly, 2-weekly, 4-weekly, Weekly).
  ''' When the company already exists in the target, the employees of the pay frequencies already
  ''' migrated for it (the M, T, F and W of the source company's PayFreqMigrated) are skipped.
  ''' Returns False when an employee was not inserted; the others still go.
  ''' </summary>
  Public Function ProcessCompanyEmployees(ByVal vlngSourcePKCompany As Integer, ByVal vlngTargetPKCompany As Integer, ByVal vstrPayFreqMigrate As String, ByVal vstrCompanyName As String, ByVal vblnCompanyAlreadyExists As Boolean) As Boolean

    Dim lcolEmployees As New RALNOVEL.clsEmployeesForCompanys
    Dim lobjEmployee As RALNOVEL.clsEmployee
    Dim lobjLUPayFrequency As RALNOVEL.clsLUPayFrequency
    Dim lstrPayFrequency As String
    Dim lobjCompany As New RALNOVEL.clsCompany
    Dim lstrMigrated As String = ""
    Dim lstrLetter As String

    On Error GoTo ErrLabel

    ProcessCompanyEmployees = True

    If vblnCompanyAlreadyExists AndAlso SelectSourceCompany(vlngSourcePKCompany, lobjCompany) Then lstrMigrated = lobjCompany.PayFreqMigrated

    Call SelectSourceEmployeesForCompany(vlngSourcePKCompany, True, lcolEmployees)

    For Each lobjEmployee In lcolEmployees.CollectionObj

      lstrPayFrequency = ""
      For Each lobjLUPayFrequency In gobjGlobalData.SourceLUPayFrequencys.CollectionObj
        If lobjLUPayFrequency.PKLUPayFrequency = lobjEmployee.FKLUPayFrequency Then
          lstrPayFrequency = lobjLUPayFrequency.PayFrequency
          Exit For
        End If
      Next

      lstrLetter = ""
      Select Case UCase(lstrPayFrequency)
        Case "MONTHLY" : lstrLetter = "M"
        Case "2-WEEKLY" : lstrLetter = "T"
        Case "4-WEEKLY" : lstrLetter = "F"
        Case "WEEKLY" : lstrLetter = "W"
      End Select

      If (UCase(vstrPayFreqMigrate) = "ALL" Or UCase(lstrPayFrequency) = UCase(vstrPayFreqMigrate)) And (lstrLetter = "" OrElse Not lstrMigrated.Contains(lstrLetter)) Then
        If Not ProcessEmployee(vlngSourcePKCompany, vlngTargetPKCompany, lobjEmployee, vstrCompanyName) Then
          ProcessCompanyEmployees = False
        End If
      End If

    Next

    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.ProcessCompanyEmployees"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Maps a source user key to the key of the target user of the same user name (any case).
  ''' False, with rlngTargetPKUser -1, when the source user or a target user of that name is
  ''' missing.
  ''' </summary>
  Public Function IdentifyTargetUserPK(ByVal vlngSourcePKUser As Integer, ByVal vcolSourceUsers As RALNOVEL.clsUsers, ByVal vcolTargetUsers As DRADANIX.clsUsers, ByRef rlngTargetPKUser As Integer) As Boolean

    Dim lobjSourceUser As RALNOVEL.clsUser
    Dim lstrUserName As String = Nothing

    On Error GoTo ErrLabel

    rlngTargetPKUser = -1

    For Each lobjSourceUser In vcolSourceUsers.CollectionObj
      If lobjSourceUser.PKUser = vlngSourcePKUser Then
        lstrUserName = lobjSourceUser.UserName
        Exit For
      End If
    Next

    If lstrUserName IsNot Nothing Then
      IdentifyTargetUserPK = IdentifyUserRecord(lstrUserName, vcolTargetUsers, rlngTargetPKUser)
    End If

    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.IdentifyTargetUserPK"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Copies the source users that the target lacks, matched on user name, with their competencies,
  ''' and reloads gobjGlobalData.TargetUsers. Returns False when a user was not inserted.
  ''' </summary>
  Public Function ProcessUsers() As Boolean

    Dim lobjSourceUser As RALNOVEL.clsUser
    Dim lobjTargetUser As DRADANIX.clsUser
    Dim lintTargetPKUser As Integer

    On Error GoTo ErrLabel

    ProcessUsers = True

    Call SelectSourceUserRecords(gobjGlobalData.SourceUsers)
    Call SelectTargetUserRecords()

    For Each lobjSourceUser In gobjGlobalData.SourceUsers.CollectionObj
      If Not IdentifyUserRecord(lobjSourceUser.UserName, gobjGlobalData.TargetUsers, lintTargetPKUser) Then
        lobjTargetUser = New DRADANIX.clsUser
        Call CopySourceToTargetUser(lobjSourceUser, lobjTargetUser)
        If InsertUserRecord(lobjTargetUser) Then
          Call ProcessUserCompetency(lobjSourceUser.PKUser, lobjTargetUser.PKUser)
        Else
          ProcessUsers = False
        End If
      End If
    Next

    Call SelectTargetUserRecords()

    Exit Function

ErrLabel:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.ProcessUsers"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

End Module
