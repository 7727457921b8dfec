' Copies the child records of one source entity into the target database, pointing each copy at
' the target's keys: planned periods of a planned resource, bureau links of an account, activity
' links of a section, contact types of a contact, and divisions and locations of a company. The
' DataTable procedures read source rows through CALDATIX classes, build QUAVOLIX rows and insert
' them through OBROTOR classes, translating user, bureau and lookup keys with lists held on
' gobjGlobalData. ProcessSectionActivity drives ProcessActivity, which inserts the activity and
' then hands its new key to ProcessActivityDetail. The division and location procedures use
' collection objects instead, can skip items whose name already exists in the target, and leave a
' reloaded target list on gobjGlobalData. Each procedure re-raises runtime errors, tagging them
' with its own name when their source is the application title.
Partial Module modProcessing

  '---------------------------------------------------------------------------------------
  ' Procedure : ProcessPlannedPeriod
  ' Date      : 16/11/2017
  ' Purpose   : Migrates Records from source to target and applies year end amendments
  '---------------------------------------------------------------------------------------
  '
  Public Function ProcessPlannedPeriod(ByVal vlngPKPlannedResourceSource As Integer, _
                                       ByVal vlngPKPlannedResourceTarget As Integer) As Boolean

    Dim lngReturnValue As Integer

    Dim recSource As BELNETIX.dstPlannedPeriod.tblPlannedPeriodRow
    Dim recTarget As QUAVOLIX.Datasets.Standard.dstPlannedPeriod.tblPlannedPeriodRow
    Dim tblSource As BELNETIX.dstPlannedPeriod.tblPlannedPeriodDataTable

    ' This table is only a row factory: NewRow gives rows with the target schema, but the rows are
    ' never added to it, because each row is inserted through objTarget instead.
    Dim tblTarget As QUAVOLIX.Datasets.Standard.dstPlannedPeriod.tblPlannedPeriodDataTable = New QUAVOLIX.Datasets.Standard.dstPlannedPeriod.tblPlannedPeriodDataTable

    Dim tblMetaData As DataTable
    Dim colMessages As List(Of OBROTOR.clsBLLMessage)

    Dim objSource As CALDATIX.clsPlannedPeriod = New CALDATIX.clsPlannedPeriod
    Dim objTarget As OBROTOR.clsPlannedPeriod = New OBROTOR.clsPlannedPeriod

    colMessages = New List(Of OBROTOR.clsBLLMessage)

    ' Starts True and is only ever cleared, so a single failed row is enough to report failure
    ' while the remaining rows are still attempted.
    ProcessPlannedPeriod = True

    Dim objMetaData As New CALDATIX.clsMetaData

    tblMetaData = New DataTable()

    ' From here any runtime error jumps to the handler at the end, so the caller receives the
    ' error rather than a False result.
    On Error GoTo ProcessPlannedPeriod_Error

    ' Nothing is copied unless the metadata table loads; if GetTable returns False the function
    ' does nothing and still returns True.
    If objMetaData.GetTable(tblMetaData, "tblPlannedPeriod") Then

      tblTarget = New QUAVOLIX.Datasets.Standard.dstPlannedPeriod.tblPlannedPeriodDataTable
      tblSource = New BELNETIX.dstPlannedPeriod.tblPlannedPeriodDataTable

      'Get the Planned Periods of the source Planned Resource
      If objSource.GetRowsByFKPlannedResource(vlngPKPlannedResourceSource, tblSource) Then

        ' An empty source table is not a failure, and the result stays True.
        If tblSource.Count > 0 Then

          For Each recSource In tblSource

            'Create a row in the target PlannedPeriod table
            recTarget = tblTarget.NewRow

            'Copy the fields values from the source PlannedPeriod row to the
            'target PlannedPeriod variable
            objMetaData.CopyTableObjectValues("tblPlannedPeriod", recSource, recTarget)

            'Overwrite default values
            recTarget.lngFKPlannedResource = vlngPKPlannedResourceTarget 'PKs are different in new db

            'Insert the PlannedPeriod row into the target table
            objTarget.InsertRow(recTarget, lngReturnValue, colMessages)

            ' colMessages is shared by every row and is emptied after a failure is logged, so
            ' each row is judged by the messages of its own insert.
            If colMessages.Count > 0 Then

              ' Only the first message from the failed insert is written to the log.
              WriteToFile("Planned Period Insert Failed " & colMessages(0).MessageDescription, False, "[ for Source lngFKPlannedPeriod = " & vlngPKPlannedResourceSource & "]")
              ProcessPlannedPeriod = False
              colMessages.Clear()

            End If

          Next

        End If

      Else

        ' A failed read of the source rows returns False without writing anything to the log.
        ProcessPlannedPeriod = False

      End If

    End If

    tblSource = Nothing
    recTarget = Nothing
    recSource = Nothing


    Exit Function

ProcessPlannedPeriod_Error:

    ' The source is replaced by this procedure's name only when it equals the application title,
    ' compared without regard to case, so an error already tagged deeper down keeps its tag. For
    ' example, an error raised by ProcessActivityDetail reaches ProcessActivity's handler with
    ' source "modProcessing.ProcessActivityDetail" and passes through unchanged. The error is then
    ' raised again with its number and description.
    With Err
      If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.ProcessPlannedPeriod"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  '---------------------------------------------------------------------------------------
  ' Procedure : ProcessAccountBureau
  ' Date      : 16/11/2017
  ' Purpose   : Migrates Records from source to target and applies year end amendments
  '---------------------------------------------------------------------------------------
  '
  Public Function ProcessAccountBureau(ByVal vlngSourcePKAccount As Integer, _
                                       ByVal vlngTargetPKAccount As Integer) As Boolean

    Dim lngReturnValue As Integer

    Dim lngTargetFKBureau As Integer

    Dim tblSource As BELNETIX.dstBureau.tblBureauDataTable
    Dim tblTarget As QUAVOLIX.Datasets.Standard.dstBureau.tblBureauDataTable

    Dim recSource As BELNETIX.dstAccountBureau.tblAccountBureauRow
    Dim recTarget As QUAVOLIX.Datasets.Standard.dstAccountBureau.tblAccountBureauRow
    Dim tblAccountBureausSource As BELNETIX.dstAccountBureau.tblAccountBureauDataTable

    Dim tblAccountBureausTarget As QUAVOLIX.Datasets.Standard.dstAccountBureau.tblAccountBureauDataTable = New QUAVOLIX.Datasets.Standard.dstAccountBureau.tblAccountBureauDataTable

    Dim blnAlreadyMigrated As Boolean

    Dim tblMetaData As DataTable
    Dim colMessages As List(Of OBROTOR.clsBLLMessage)

    Dim objSource As New CALDATIX.clsAccountBureau
    Dim objTarget As New OBROTOR.clsAccountBureau

    colMessages = New List(Of OBROTOR.clsBLLMessage)

    ' Starts True and is cleared by a failed read or by any failed insert, while the other rows
    ' still run.
    ProcessAccountBureau = True

    blnAlreadyMigrated = False

    tblMetaData = New DataTable

    Dim objMetaData As New CALDATIX.clsMetaData

    On Error GoTo ProcessAccountBureau_Error

    If objMetaData.GetTable(tblMetaData, "tblAccountBureau") Then

      tblAccountBureausSource = New BELNETIX.dstAccountBureau.tblAccountBureauDataTable

      ' Reads the bureau link rows of the source account.
      If objSource.GetRowsByFKAccount(vlngSourcePKAccount, tblAccountBureausSource) Then

        If tblAccountBureausSource.Count > 0 Then

          ' The two bureau tables are handed to these two calls once, and only when at least one
          ' link row exists; every IdentifyTargetBureauPK call in the loop then receives the same
          ' pair.
          SelectSourceBureauRecords(tblSource)
          SelectTargetBureauRecords(tblTarget)

          ' No field copy is made here: a link row only gets a key, the target account and the
          ' translated bureau key.
          For Each recSource In tblAccountBureausSource.Rows

            recTarget = tblAccountBureausTarget.NewRow

            ' The key is set to -1 before the insert, as in the other row-copying procedures here
            ' except ProcessPlannedPeriod, which does not set it.
            recTarget.lngPKAccountBureau = -1
            recTarget.lngFKAccount = vlngTargetPKAccount

            ' Translates the source row's bureau key into the target bureau key by way of the
            ' source and target bureau tables, and returns it through lngTargetFKBureau.
            IdentifyTargetBureauPK(recSource.lngFKBureau, tblSource, tblTarget, lngTargetFKBureau)

            recTarget.lngFKBureau = lngTargetFKBureau

            objTarget.InsertRow(recTarget, lngReturnValue, colMessages)

            If colMessages.Count > 0 Then

              ' Logs the first message of the failed insert together with the source account key,
              ' then clears the shared list so the next row is judged by its own insert.
              WriteToFile("Insert AccountBureau failed " & colMessages(0).MessageDescription, False, "[ for Source lngPKAccount = " & vlngSourcePKAccount & "]")
              ProcessAccountBureau = False
              colMessages.Clear()

            End If

          Next

        End If

      Else

        ' A failed read of the source link rows returns False without logging.
        ProcessAccountBureau = False

      End If

    End If

    tblAccountBureausSource = Nothing
    recSource = Nothing
    recTarget = Nothing

    Exit Function

ProcessAccountBureau_Error:

    ' Same re-raise rule as the other handlers, with this procedure's name as the source.
    With Err
      If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.ProcessAccountBureau"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  '---------------------------------------------------------------------------------------
  ' Procedure : ProcessSectionActivity
  ' Date      : 16/11/2017
  ' Purpose   : Migrates Records from source to target and applies year end amendments
  '---------------------------------------------------------------------------------------
  '
  Public Function ProcessSectionActivity(ByVal vlngSourcePKSection As Integer, _
                                         ByVal vlngTargetPKSection As Integer) As Boolean

    Dim lngReturnValue As Integer

    Dim lngTargetPKActivity As Integer

    Dim recSource As BELNETIX.dstSectionActivity.tblSectionActivityRow
    Dim recTarget As QUAVOLIX.Datasets.Standard.dstSectionActivity.tblSectionActivityRow
    Dim tblSource As BELNETIX.dstSectionActivity.tblSectionActivityDataTable

    Dim tblTarget As QUAVOLIX.Datasets.Standard.dstSectionActivity.tblSectionActivityDataTable = New QUAVOLIX.Datasets.Standard.dstSectionActivity.tblSectionActivityDataTable

    Dim blnAlreadyMigrated As Boolean

    Dim tblMetaData As DataTable
    Dim colMessages As List(Of OBROTOR.clsBLLMessage)

    Dim objSource As CALDATIX.clsSectionActivity = New CALDATIX.clsSectionActivity
    Dim objTarget As OBROTOR.clsSectionActivity = New OBROTOR.clsSectionActivity

    colMessages = New List(Of OBROTOR.clsBLLMessage)

    ' Starts True; it is cleared by a failed read, by an activity that fails to migrate, or by a
    ' failed link insert.
    ProcessSectionActivity = True

    blnAlreadyMigrated = False

    tblMetaData = New DataTable

    Dim objMetaData As New CALDATIX.clsMetaData

    On Error GoTo ProcessSectionActivity_Error

    If objMetaData.GetTable(tblMetaData, "tblSectionActivity") Then

      tblSource = New BELNETIX.dstSectionActivity.tblSectionActivityDataTable

      If objSource.GetRowsByFKSection(vlngSourcePKSection, tblSource) Then

        If tblSource.Count > 0 Then

          ' gobjGlobalData.SourceUsers is passed to SelectSourceUserRecords once, before any row,
          ' because each ProcessActivity call below reads that list for its user-key lookups.
          SelectSourceUserRecords(gobjGlobalData.SourceUsers)

          For Each recSource In tblSource.Rows

            recTarget = tblTarget.NewRow

            recTarget.lngPKSectionActivity = -1
            ' The new link points at the target section; its activity key is filled in only after
            ' the activity itself has been migrated.
            recTarget.lngFKSection = vlngTargetPKSection

            ' Each link row migrates its activity first, since the link needs the new activity
            ' key. Example: a linked activity whose state is not 1 makes ProcessActivity return
            ' False, so no link is inserted for that row, this function returns False, and later
            ' rows still run.
            If ProcessActivity(recSource.lngFKActivity, lngTargetPKActivity) Then

              recTarget.lngFKActivity = lngTargetPKActivity

              objTarget.InsertRow(recTarget, lngReturnValue, colMessages)

              If colMessages.Count > 0 Then

                ' Logs the first message with the source section key and clears the shared list so
                ' the next row starts empty.
                WriteToFile("SectionActivity failed " & colMessages(0).MessageDescription, False, "[ for Source lngPKSection = " & vlngSourcePKSection & "]")
                ProcessSectionActivity = False
                colMessages.Clear()

              End If

            Else

              ' The link row is skipped without logging when its activity could not be migrated.
              ProcessSectionActivity = False

            End If

          Next

        End If

      Else

        ProcessSectionActivity = False

      End If

    End If

    tblSource = Nothing
    recTarget = Nothing
    recSource = Nothing

    Exit Function

ProcessSectionActivity_Error:

    ' Same re-raise rule as the other handlers, with this procedure's name as the source.
    With Err
      If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.ProcessSectionActivity"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  '---------------------------------------------------------------------------------------
  ' Procedure : ProcessActivity
  ' Date      : 16/11/2017
  ' Purpose   : Migrates Records from source to target and applies year end amendments
  '---------------------------------------------------------------------------------------
  '
  Public Function ProcessActivity(ByVal vlngFKActivity As Integer, ByRef rlngPKTargetActivity As Integer) As Boolean

    Dim lngReturnValue As Integer
    Dim lngTargetPKAssignedTo As Integer
    Dim lngTargetPKCreatedBy As Integer
    Dim lngTargetPKOwner As Integer
    Dim lngTargetPKPayFrequency As Integer
    Dim lngTargetPKActivityGroup As Integer
    Dim lngTargetPKActivityType As Integer

    Dim recSource As BELNETIX.dstActivity.tblActivityRow
    Dim recTarget As QUAVOLIX.Datasets.Standard.dstActivity.tblActivityRow
    Dim tblSource As BELNETIX.dstActivity.tblActivityDataTable

    Dim tblTarget As QUAVOLIX.Datasets.Standard.dstActivity.tblActivityDataTable = New QUAVOLIX.Datasets.Standard.dstActivity.tblActivityDataTable

    Dim blnAlreadyMigrated As Boolean

    Dim tblMetaData As DataTable
    Dim colMessages As List(Of OBROTOR.clsBLLMessage)

    Dim objSource As New CALDATIX.clsActivity
    Dim objTarget As New OBROTOR.clsActivity

    colMessages = New List(Of OBROTOR.clsBLLMessage)

    ' Starts False and becomes True only through a successful insert, so a missing activity or one
    ' whose state is not 1 returns False.
    ProcessActivity = False

    blnAlreadyMigrated = False

    Dim objMetaData As New CALDATIX.clsMetaData

    tblMetaData = New DataTable

    On Error GoTo ProcessActivity_Error

    If objMetaData.GetTable(tblMetaData, "tblActivity") Then

      ' The output key is cleared only once the metadata loads; ProcessSectionActivity reads it
      ' only when the result is True.
      rlngPKTargetActivity = 0

      tblSource = New BELNETIX.dstActivity.tblActivityDataTable
      ' Reads the source activity rows for the given activity key into tblSource.
      If objSource.GetActivityRow(vlngFKActivity, tblSource) Then
        If tblSource.Count > 0 Then
          For Each recSource In tblSource.Rows

            ' Only activities whose lngenmState is 1 are copied; any other state skips the row and
            ' leaves the result unchanged.
            If recSource.lngenmState = 1 Then

              recTarget = tblTarget.NewRow

              objMetaData.CopyTableObjectValues("tblActivity", recSource, recTarget)

              'set up target pk's
              recTarget.lngPKActivity = -1

              'set up target pk's
              IdentifyTargetLUActivityGroupPK(recSource.lngFKLUActivityGroup, gobjGlobalData.SourceLUActivityGroups, gobjGlobalData.TargetLUActivityGroups, lngTargetPKActivityGroup)
              ' Each foreign key is rewritten by looking the source key up in a source list on
              ' gobjGlobalData and taking the key from the matching target list. These lists are
              ' read here, not loaded, and all three user keys are translated through the same
              ' pair of user lists.
              recTarget.lngFKLUActivityGroup = lngTargetPKActivityGroup
              'set up target pk's
              IdentifyTargetLUActivityTypePK(recSource.lngFKLUActivityType, gobjGlobalData.SourceLUActivityTypes, gobjGlobalData.TargetLUActivityTypes, lngTargetPKActivityType)
              recTarget.lngFKLUActivityType = lngTargetPKActivityType
              'set up target pk's
              IdentifyTargetLUPayFrequencyPK(recSource.lngFKLUPayFrequency, gobjGlobalData.SourceLUPayFrequencys, gobjGlobalData.TargetLUPayFrequencys, lngTargetPKPayFrequency)
              recTarget.lngFKLUPayFrequency = lngTargetPKPayFrequency
              'set up target pk's
              IdentifyTargetUserPK(recSource.lngFKCreatedBy, gobjGlobalData.SourceUsers, gobjGlobalData.TargetUsers, lngTargetPKCreatedBy)
              recTarget.lngFKCreatedBy = lngTargetPKCreatedBy
              'set up target pk's
              IdentifyTargetUserPK(recSource.lngFKAssignedTo, gobjGlobalData.SourceUsers, gobjGlobalData.TargetUsers, lngTargetPKAssignedTo)
              recTarget.lngFKAssignedTo = lngTargetPKAssignedTo
              'set up target pk's
              IdentifyTargetUserPK(recSource.lngFKOwner, gobjGlobalData.SourceUsers, gobjGlobalData.TargetUsers, lngTargetPKOwner)
              recTarget.lngFKOwner = lngTargetPKOwner

              ' The insert's Boolean result becomes the function result, and lngReturnValue is
              ' treated as the new target activity key.
              ProcessActivity = objTarget.InsertRow(recTarget, lngReturnValue, colMessages)

              If ProcessActivity Then

                rlngPKTargetActivity = lngReturnValue

                ' Details are copied only after the activity insert succeeds, because each detail
                ' row needs the new key. The source key is passed so the detail rows can be found,
                ' the target key so they can be linked, and the result of this call is not checked
                ' here.
                ProcessActivityDetail(vlngFKActivity, rlngPKTargetActivity)

              End If

            End If

          Next

        End If
      End If
    End If

    tblSource = Nothing
    recTarget = Nothing
    recSource = Nothing

    Exit Function

ProcessActivity_Error:
    ' Same re-raise rule as the other handlers, with this procedure's name as the source.
    With Err
      If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.ProcessActivity"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  '---------------------------------------------------------------------------------------
  ' Procedure : ProcessActivityDetail
  ' Date      : 16/11/2017
  ' Purpose   : Migrates Records from source to target and applies year end amendments
  '---------------------------------------------------------------------------------------
  '
  Public Function ProcessActivityDetail(ByVal vlngFKActivity As Integer, ByVal vlngPKTargetActivity As Integer) As Boolean

    Dim lngReturnValue As Integer

    Dim lngTargetPKUser As Integer

    Dim recSource As BELNETIX.dstActivityDetail.tblActivityDetailRow
    Dim recTarget As QUAVOLIX.Datasets.Standard.dstActivityDetail.tblActivityDetailRow
    Dim tblSource As BELNETIX.dstActivityDetail.tblActivityDetailDataTable

    Dim tblTarget As QUAVOLIX.Datasets.Standard.dstActivityDetail.tblActivityDetailDataTable = New QUAVOLIX.Datasets.Standard.dstActivityDetail.tblActivityDetailDataTable

    Dim blnAlreadyMigrated As Boolean

    Dim tblMetaData As DataTable
    Dim colMessages As List(Of OBROTOR.clsBLLMessage)

    Dim objSource As New CALDATIX.clsActivityDetail
    Dim objTarget As New OBROTOR.clsActivityDetail
    ' Set as soon as any insert fails and never reset, so a single failure decides the final
    ' result.
    Dim blnInsertFailed As Boolean = False

    colMessages = New List(Of OBROTOR.clsBLLMessage)

    ' An empty detail set, a failed read or a failed metadata lookup all return False.
    ProcessActivityDetail = False

    blnAlreadyMigrated = False

    Dim objMetaData As New CALDATIX.clsMetaData

    tblMetaData = New DataTable

    On Error GoTo ProcessActivityDetail_Error

    If objMetaData.GetTable(tblMetaData, "tblActivityDetail") Then
      tblSource = New BELNETIX.dstActivityDetail.tblActivityDetailDataTable
      If objSource.GetRowsByFKActivity(vlngFKActivity, tblSource) Then
        If tblSource.Count > 0 Then
          For Each recSource In tblSource.Rows

            recTarget = tblTarget.NewRow

            objMetaData.CopyTableObjectValues("tblActivityDetail", recSource, recTarget)

            'set up target pk's
            recTarget.lngPKActivityDetail = -1
            ' Details are linked to the newly inserted target activity, not to the source
            ' activity.
            recTarget.lngFKActivity = vlngPKTargetActivity

            ' The assigned user is translated through the same gobjGlobalData user lists that
            ' ProcessActivity uses.
            IdentifyTargetUserPK(recSource.lngFKAssignedTo, gobjGlobalData.SourceUsers, gobjGlobalData.TargetUsers, lngTargetPKUser)
            recTarget.lngFKAssignedTo = lngTargetPKUser

            ProcessActivityDetail = objTarget.InsertRow(recTarget, lngReturnValue, colMessages)

            ' Unlike the procedures above, failures here are not logged and the message list is
            ' never cleared.
            If Not ProcessActivityDetail Then blnInsertFailed = True

          Next

          ' With three rows where the second insert fails, the per-row result ends True from the
          ' third insert, but the flag makes the final result False.
          ProcessActivityDetail = Not blnInsertFailed

        End If
      End If
    End If

    tblSource = Nothing
    recTarget = Nothing
    recSource = Nothing

    Exit Function

ProcessActivityDetail_Error:

    With Err
      ' Same re-raise rule as the other handlers, with this procedure's name as the source.
      If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.ProcessActivityDetail"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  '---------------------------------------------------------------------------------------
  ' Procedure : ProcessContactType
  ' Date      : 16/11/2017
  ' Purpose   : Migrates Records from source to target and applies year end amendments
  '---------------------------------------------------------------------------------------
  '
  Public Function ProcessContactType(ByVal vlngSourceFKContact As Integer, _
                                     ByVal vlngTargetFKContact As Integer) As Boolean

    Dim lngReturnValue As Integer

    Dim recSource As BELNETIX.dstContactType.tblContactTypeRow
    Dim recTarget As QUAVOLIX.Datasets.Standard.dstContactType.tblContactTypeRow
    Dim tblSource As BELNETIX.dstContactType.tblContactTypeDataTable

    Dim tblTarget As QUAVOLIX.Datasets.Standard.dstContactType.tblContactTypeDataTable = New QUAVOLIX.Datasets.Standard.dstContactType.tblContactTypeDataTable

    Dim tblMetaData As DataTable
    Dim colMessages As List(Of OBROTOR.clsBLLMessage)

    Dim objSource As New CALDATIX.clsContactType
    Dim objTarget As New OBROTOR.clsContactType

    colMessages = New List(Of OBROTOR.clsBLLMessage)

    tblMetaData = New DataTable

    Dim objMetaData As New CALDATIX.clsMetaData

    On Error GoTo ProcessContactType_Error

    If objMetaData.GetTable(tblMetaData, "tblContactType") Then

      tblSource = New BELNETIX.dstContactType.tblContactTypeDataTable
      If objSource.GetRowsByFKContact(vlngSourceFKContact, tblSource) Then
        If tblSource.Count > 0 Then
          For Each recSource In tblSource.Rows

            recTarget = tblTarget.NewRow

            objMetaData.CopyTableObjectValues("tblContactType", recSource, recTarget)

            ' The copied key is replaced by -1, and the row is pointed at the target contact.
            recTarget.lngPKContactType = -1
            recTarget.lngFKContact = vlngTargetFKContact

            ' Each insert overwrites the result, so it reports only the last row. Nothing is
            ' logged, and no rows, a failed read or a failed metadata lookup leave the default
            ' False.
            ProcessContactType = objTarget.InsertRow(recTarget, lngReturnValue, colMessages)

          Next

        End If
      End If
    End If

    tblSource = Nothing
    recTarget = Nothing
    recSource = Nothing

    Exit Function

ProcessContactType_Error:

    With Err
      ' Same re-raise rule as the other handlers, with this procedure's name as the source.
      If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.ProcessContactType"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  '---------------------------------------------------------------------------------------
  ' Procedure : ProcessCompanyDivisions
  ' Date      : 16/11/2017
  ' Purpose   : Migrates Records from source to target and applies year end amendments
  '---------------------------------------------------------------------------------------
  '
  Public Function ProcessCompanyDivisions(ByVal vlngSourcePKCompany As Integer, _
                                          ByVal vlngTargetPKCompany As Integer, _
                                          ByVal vblnAlreadyMigrated As Boolean) As Boolean

    Dim clsSource As RALNOVEL.clsDivisions
    Dim recSource As RALNOVEL.clsDivision
    Dim recTarget As New DRADANIX.clsDivision
    Dim blnInsertFailed As Boolean = False

    ' Per-division match flag; it stays False whenever vblnAlreadyMigrated is False, so in that
    ' case every source division is inserted.
    Dim blnAlreadyMigrated As Boolean

    blnAlreadyMigrated = False

    On Error GoTo ProcessCompanyDivisions_Error

    Dim cstrTable As String = "Division"

    ' The shared target division list is replaced at the start of every call, so code that reads
    ' it afterwards sees only what this call loaded.
    gobjGlobalData.TargetDivisions = New DRADANIX.clsDivisions

    clsSource = New RALNOVEL.clsDivisions


    ' Each later select or insert overwrites this result, so the value returned reflects only the
    ' last of them, except that any failed division insert makes it False.
    ProcessCompanyDivisions = gobjQTACBLSource.QGoldSelectDivisionsForCompany(vlngSourcePKCompany, clsSource)

    ' For a company that was migrated before, the target's existing divisions are loaded so that
    ' source divisions can be matched against them.
    If vblnAlreadyMigrated Then

      gobjGlobalData.TargetDivisions.Clear()

      ProcessCompanyDivisions = gobjQTACBLTarget.QGoldSelectDivisionsForCompany(vlngTargetPKCompany, gobjGlobalData.TargetDivisions)

    End If

    If clsSource.Count > 0 Then

      For Each recSource In clsSource.CollectionObj
        'Check to see if this record has already been migrated
        If vblnAlreadyMigrated Then

          ' Reset for each source division before the target list is searched.
          blnAlreadyMigrated = False

          For Each recTarget In gobjGlobalData.TargetDivisions.CollectionObj

            ' Divisions are matched on DivisionName alone. Example: source A and B against a
            ' target that already holds A means A is skipped and only B is inserted.
            If recTarget.DivisionName = recSource.DivisionName Then
              blnAlreadyMigrated = True
              Exit For
            End If

          Next

        End If
        If blnAlreadyMigrated = False Then
          ' recTarget was the inner loop's variable, so a new object is made and each insert
          ' starts from a fresh division rather than the last one the loop visited.
          recTarget = New DRADANIX.clsDivision
          'Copy the fields values from the source Division to the target
          CopySourceToTargetDivision(recSource, recTarget)
          ' The company key is set after the copy so that it points at the target company.
          recTarget.FKCompany = vlngTargetPKCompany

          ProcessCompanyDivisions = InsertDivisionRecord(recTarget)

          ' The flag keeps a failure even though later inserts overwrite the function result.
          If Not ProcessCompanyDivisions Then blnInsertFailed = True

        End If

      Next

      ' The list is reloaded after the inserts so that gobjGlobalData.TargetDivisions also holds
      ' the newly added divisions.
      gobjGlobalData.TargetDivisions.Clear()

      ProcessCompanyDivisions = gobjQTACBLTarget.QGoldSelectDivisionsForCompany(vlngTargetPKCompany, gobjGlobalData.TargetDivisions)

      ' A successful reload still reports False when any division insert failed.
      If blnInsertFailed Then ProcessCompanyDivisions = False

    End If

    clsSource = Nothing
    recSource = Nothing
    recTarget = Nothing

    Exit Function

ProcessCompanyDivisions_Error:

    With Err
      ' Same re-raise rule as the other handlers, with this procedure's name as the source.
      If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.ProcessCompanyDivisions"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  '---------------------------------------------------------------------------------------
  ' Procedure : ProcessCompanyLocations
  ' Date      : 16/11/2017
  ' Purpose   : Migrates Records from source to target and applies year end amendments
  '---------------------------------------------------------------------------------------
  '
  Public Function ProcessCompanyLocations(ByVal vlngSourcePKCompany As Integer, _
                                          ByVal vlngTargetPKCompany As Integer, _
                                          ByVal vblnAlreadyMigrated As Boolean) As Boolean

    Dim clsSource As RALNOVEL.clsLocations
    Dim recSource As RALNOVEL.clsLocation
    Dim recTarget As New DRADANIX.clsLocation
    Dim blnInsertFailed As Boolean = False

    Dim blnAlreadyMigrated As Boolean

    blnAlreadyMigrated = False

    On Error GoTo ProcessCompanyLocations_Error

    Dim cstrTable As String = "Location"

    ' The shared target location list is replaced on every call, so code that reads it afterwards
    ' sees only what this call loaded.
    gobjGlobalData.TargetLocations = New DRADANIX.clsLocations

    clsSource = New RALNOVEL.clsLocations

    ProcessCompanyLocations = gobjQTACBLSource.QGoldSelectLocationsForCompany(vlngSourcePKCompany, clsSource)

    ' For a company that was migrated before, the target's existing locations are loaded so that
    ' source locations can be matched against them.
    If vblnAlreadyMigrated Then

      gobjGlobalData.TargetLocations.Clear()

      ProcessCompanyLocations = gobjQTACBLTarget.QGoldSelectLocationsForCompany(vlngTargetPKCompany, gobjGlobalData.TargetLocations)

    End If

    If clsSource.Count > 0 Then

      For Each recSource In clsSource.CollectionObj
        'Check to see if this record has already been migrated
        If vblnAlreadyMigrated Then

          ' Reset for each source location before the target list is searched.
          blnAlreadyMigrated = False

          For Each recTarget In gobjGlobalData.TargetLocations.CollectionObj

            ' Locations are matched on LocationName alone; a source location whose name is already
            ' in the target is skipped.
            If recTarget.LocationName = recSource.LocationName Then
              blnAlreadyMigrated = True
              Exit For
            End If

          Next

        End If
        If blnAlreadyMigrated = False Then
          ' A fresh object keeps this insert independent of the last location visited by the inner
          ' loop.
          recTarget = New DRADANIX.clsLocation
          'Copy the fields values from the source Location to the target
          CopySourceToTargetLocation(recSource, recTarget)
          recTarget.FKCompany = vlngTargetPKCompany

          ProcessCompanyLocations = InsertLocationRecord(recTarget)

          ' The flag keeps a failure even though later inserts and the reload overwrite the
          ' function result.
          If Not ProcessCompanyLocations Then blnInsertFailed = True

        End If

      Next

      ' The list is reloaded so that gobjGlobalData.TargetLocations also holds the locations
      ' inserted above.
      gobjGlobalData.TargetLocations.Clear()

      ProcessCompanyLocations = gobjQTACBLTarget.QGoldSelectLocationsForCompany(vlngTargetPKCompany, gobjGlobalData.TargetLocations)

      ' A successful reload still reports False when any location insert failed.
      If blnInsertFailed Then ProcessCompanyLocations = False

    End If

    clsSource = Nothing
    recSource = Nothing
    recTarget = Nothing

    Exit Function

ProcessCompanyLocations_Error:

    With Err
      ' Same re-raise rule as the other handlers, with this procedure's name as the source.
      If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.ProcessCompanyLocations"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function


End Module
