' Copies account, bureau, credential, resource-schedule and planned-resource rows from the
' CALDATIX/BELNETIX source layer into the OBROTOR/QUAVOLIX target layer. Each Process function
' confirms the table through clsMetaData.GetTable, loads target rows, loads source rows, copies
' column values with CopyTableObjectValues, rewrites foreign keys to target keys and calls
' InsertRow, logging the first message through WriteToFile and returning False when messages come
' back. Account copying maps lngFKCredential onto target credentials, so credentials need to be
' copied before accounts. Schedules and planned resources are copied per source user only into an
' empty target table, and each inserted parent passes its new key to the routine that copies its
' child periods.
Partial Module modProcessing

#Region "Account"
  Public Function ProcessAccount() As Boolean

    Dim booFoundTarget As Boolean
    Dim booProcessAccount As Boolean
    Dim lngNewPK As Integer
    Dim lngTargetCredentialPK As Integer
    Dim rowSource As BELNETIX.dstAccount.tblAccountRow
    Dim rowTarget As QUAVOLIX.Datasets.Standard.dstAccount.tblAccountRow
    Dim tblSourceRows As BELNETIX.dstAccount.tblAccountDataTable
    Dim tblTargetRows As New QUAVOLIX.Datasets.Standard.dstAccount.tblAccountDataTable
    Dim tblSourceCredentialRows As New BELNETIX.dstCredential.tblCredentialDataTable
    Dim tblTargetCredentialRows As New QUAVOLIX.Datasets.Standard.dstCredential.tblCredentialDataTable
    Dim tblTable As DataTable
    Dim tblMessages As List(Of OBROTOR.clsBLLMessage) = New List(Of OBROTOR.clsBLLMessage)
    Dim objSource As New CALDATIX.clsAccount
    Dim objTarget As New OBROTOR.clsAccount

    Dim objMetaData As CALDATIX.clsMetaData

    ' The result starts True and only an insert that reports messages clears it; runtime errors
    ' are re-raised by ErrHandler instead of producing False.
    ProcessAccount = True

    objMetaData = New CALDATIX.clsMetaData
    tblTable = New DataTable

    On Error GoTo ErrHandler

    ' When the metadata has no tblAccount entry, nothing is copied and the function still returns
    ' True.
    If objMetaData.GetTable(tblTable, "tblAccount") Then
      tblTargetRows = New QUAVOLIX.Datasets.Standard.dstAccount.tblAccountDataTable
      Call objTarget.GetAccountRows(tblTargetRows)
      ' An empty target table turns off the lookup below, so every source account is inserted
      ' without comparing identifiers.
      If tblTargetRows.Count = 0 Then
        booProcessAccount = False
      Else
        booProcessAccount = True
      End If
      'Select source rows
      tblSourceRows = New BELNETIX.dstAccount.tblAccountDataTable
      If objSource.GetAccountRows(tblSourceRows) Then
        ' Both credential tables are loaded once, before the loop, so each account's credential
        ' key can be mapped without reading them again.
        SelectTargetCredentialRecords(tblTargetCredentialRows)
        SelectSourceCredentialRecords(tblSourceCredentialRows)
        For Each rowSource In tblSourceRows
          booFoundTarget = False
          If booProcessAccount Then
            'Lookup target row if it exists
            For Each rowTarget In tblTargetRows
              ' Accounts are matched on strIdentifier alone with a linear scan of the target rows;
              ' a source row whose identifier is already in the target is skipped entirely,
              ' including its bureau links.
              If rowSource.strIdentifier = rowTarget.strIdentifier Then
                booFoundTarget = True
                Exit For
              End If
            Next
          End If
          ' NewRow gives a detached row shaped like the target table; it goes to InsertRow and is
          ' never added to tblTargetRows, so source rows are compared only with the target rows
          ' loaded at the start.
          rowTarget = tblTargetRows.NewRow
          If Not booFoundTarget Then
            Call objMetaData.CopyTableObjectValues("tblAccount", rowSource, rowTarget)
            ' The copied lngFKCredential still holds a source key; IdentifyTargetCredentialPK
            ' works from both credential tables to produce the target key that replaces it.
            Call IdentifyTargetCredentialPK(rowSource.lngFKCredential, tblSourceCredentialRows, tblTargetCredentialRows, lngTargetCredentialPK)
            rowTarget.lngFKCredential = lngTargetCredentialPK
            objTarget.InsertRow(rowTarget, lngNewPK, tblMessages)
            ' A non-empty message list is treated as a failed insert: the identifier and the first
            ' message are logged, the result becomes False, and the loop goes on with the
            ' remaining source rows.
            If tblMessages.Count > 0 Then
              Call WriteToFile(rowSource.strIdentifier & " Account Insert failed " & tblMessages(0).MessageDescription)
              ProcessAccount = False
            Else
              ' Bureau links are copied only after a successful insert, keyed by the source
              ' account's key and the new target key; the result of ProcessAccountBureau does not
              ' change this function's return value.
              Call ProcessAccountBureau(rowSource.lngPKAccount, lngNewPK)
            End If
          End If
        Next
      End If
    End If

    tblSourceRows = Nothing
    rowTarget = Nothing
    rowSource = Nothing
    Exit Function

ErrHandler:
    With Err
      ' When the error carries the application title as its source, it is relabelled with this
      ' function's name so the log shows where it happened; Raise then passes the error to the
      ' caller, so the function never returns normally from here.
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.ProcessAccount"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function
#End Region
#Region "Bureau"
  Public Function ProcessBureau() As Boolean

    Dim booFoundTarget As Boolean
    Dim booProcessBureau As Boolean
    Dim lngNewPK As Integer
    Dim rowSource As BELNETIX.dstBureau.tblBureauRow
    Dim rowTarget As QUAVOLIX.Datasets.Standard.dstBureau.tblBureauRow
    Dim tblSourceRows As BELNETIX.dstBureau.tblBureauDataTable
    Dim tblTargetRows As New QUAVOLIX.Datasets.Standard.dstBureau.tblBureauDataTable
    Dim tblTable As DataTable
    Dim tblMessages As List(Of OBROTOR.clsBLLMessage) = New List(Of OBROTOR.clsBLLMessage)
    Dim objSource As New CALDATIX.clsBureau
    Dim objTarget As New OBROTOR.clsBureau

    Dim objMetaData As CALDATIX.clsMetaData

    ProcessBureau = True

    tblTable = New DataTable
    objMetaData = New CALDATIX.clsMetaData

    On Error GoTo ErrHandler

    ' A missing tblBureau metadata entry skips all work and leaves the result True.
    If objMetaData.GetTable(tblTable, "tblBureau") Then
      tblTargetRows = New QUAVOLIX.Datasets.Standard.dstBureau.tblBureauDataTable
      Call objTarget.GetBureauRows(tblTargetRows)
      ' With no target bureaus, the name lookup is skipped and every source bureau is inserted.
      If tblTargetRows.Count = 0 Then
        booProcessBureau = False
      Else
        booProcessBureau = True
      End If
      'Select source rows
      tblSourceRows = New BELNETIX.dstBureau.tblBureauDataTable
      If objSource.GetBureauRows(tblSourceRows) Then
        For Each rowSource In tblSourceRows
          booFoundTarget = False
          If booProcessBureau Then
            'Lookup target row if it exists
            For Each rowTarget In tblTargetRows
              ' Bureaus are matched on strBureauName only; two source rows with the same name are
              ' both inserted when the target lacked that name at load time, because inserted rows
              ' are not added to tblTargetRows.
              If rowSource.strBureauName = rowTarget.strBureauName Then
                booFoundTarget = True
                Exit For
              End If
            Next
          End If
          rowTarget = tblTargetRows.NewRow
          If Not booFoundTarget Then
            ' Bureau rows carry no foreign key in this copy, so the copied values are inserted
            ' unchanged, and no child rows are processed afterwards.
            Call objMetaData.CopyTableObjectValues("tblBureau", rowSource, rowTarget)
            objTarget.InsertRow(rowTarget, lngNewPK, tblMessages)
            If tblMessages.Count > 0 Then
              ' Failures are logged with the bureau name and the first message; the loop
              ' continues, so one failure does not stop later bureaus.
              Call WriteToFile(rowSource.strBureauName & " Bureau Insert failed " & tblMessages(0).MessageDescription)
              ProcessBureau = False
            End If
          End If
        Next
      End If
    End If

    tblSourceRows = Nothing
    rowTarget = Nothing
    rowSource = Nothing
    Exit Function

ErrHandler:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.ProcessBureau"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function
#End Region
#Region "Credential"
  Public Function ProcessCredential() As Boolean

    Dim booFoundTarget As Boolean
    Dim booProcessCredential As Boolean

    Dim lngNewPK As Integer
    Dim rowSource As BELNETIX.dstCredential.tblCredentialRow
    Dim rowTarget As QUAVOLIX.Datasets.Standard.dstCredential.tblCredentialRow
    Dim tblSourceRows As BELNETIX.dstCredential.tblCredentialDataTable
    Dim tblTargetRows As New QUAVOLIX.Datasets.Standard.dstCredential.tblCredentialDataTable
    Dim tblTable As DataTable
    Dim tblMessages As List(Of OBROTOR.clsBLLMessage) = New List(Of OBROTOR.clsBLLMessage)
    Dim objSource As New CALDATIX.clsCredential
    Dim objTarget As New OBROTOR.clsCredential

    Dim objMetaData As CALDATIX.clsMetaData

    ProcessCredential = True

    objMetaData = New CALDATIX.clsMetaData
    tblTable = New DataTable

    On Error GoTo ErrHandler

    ' Credentials are copied before accounts refer to them, and this is the only gate: a missing
    ' tblCredential metadata entry leaves the result True without inserting anything.
    If objMetaData.GetTable(tblTable, "tblCredential") Then
      tblTargetRows = New QUAVOLIX.Datasets.Standard.dstCredential.tblCredentialDataTable
      Call objTarget.GetCredentialRows(tblTargetRows)
      If tblTargetRows.Count = 0 Then
        booProcessCredential = False
      Else
        booProcessCredential = True
      End If
      'Select source rows
      tblSourceRows = New BELNETIX.dstCredential.tblCredentialDataTable
      If objSource.GetCredentialRows(tblSourceRows) Then
        For Each rowSource In tblSourceRows
          booFoundTarget = False
          If booProcessCredential Then
            'Lookup target row if it exists
            For Each rowTarget In tblTargetRows
              ' A credential counts as present only when both username and password match; for
              ' example, a source row with a username already in the target but a different
              ' password is inserted as a new credential.
              If rowSource.strUsername = rowTarget.strUsername And rowSource.strPassword = rowTarget.strPassword Then
                booFoundTarget = True
                Exit For
              End If
            Next
          End If
          rowTarget = tblTargetRows.NewRow
          If Not booFoundTarget Then
            ' Values are copied as they stand with no key remapping, since credentials have no
            ' foreign key handled here.
            Call objMetaData.CopyTableObjectValues("tblCredential", rowSource, rowTarget)
            objTarget.InsertRow(rowTarget, lngNewPK, tblMessages)
            If tblMessages.Count > 0 Then
              Call WriteToFile(rowSource.strUsername & " Credential Insert failed " & tblMessages(0).MessageDescription)
              ProcessCredential = False
            End If
          End If
        Next
      End If
    End If

    tblSourceRows = Nothing
    rowTarget = Nothing
    rowSource = Nothing
    Exit Function

ErrHandler:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.ProcessCredential"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function
#End Region
#Region "Resource Schedule"
  Public Function ProcessResourceSchedule() As Boolean

    Dim objSource As CALDATIX.clsResourceSchedule = New CALDATIX.clsResourceSchedule
    Dim objTarget As OBROTOR.clsResourceSchedule = New OBROTOR.clsResourceSchedule
    Dim lngNewPK As Integer
    Dim lngTargetUserPK As Integer
    Dim objSourceUser As Object
    Dim rowSource As BELNETIX.dstResourceSchedule.tblResourceScheduleRow
    Dim rowTarget As QUAVOLIX.Datasets.Standard.dstResourceSchedule.tblResourceScheduleRow
    Dim tblSourceRows As BELNETIX.dstResourceSchedule.tblResourceScheduleDataTable
    Dim tblTargetRows As New QUAVOLIX.Datasets.Standard.dstResourceSchedule.tblResourceScheduleDataTable
    Dim tblTable As DataTable
    Dim tblMessages As List(Of OBROTOR.clsBLLMessage) = New List(Of OBROTOR.clsBLLMessage)
    Dim objMetaData As CALDATIX.clsMetaData

    ProcessResourceSchedule = True

    objMetaData = New CALDATIX.clsMetaData
    tblTable = New DataTable

    On Error GoTo ErrHandler

    If objMetaData.GetTable(tblTable, "tblResourceSchedule") Then
      tblTargetRows = New QUAVOLIX.Datasets.Standard.dstResourceSchedule.tblResourceScheduleDataTable
      Call objTarget.GetResourceScheduleRows(tblTargetRows)
      ' Resource schedules are copied only into an empty target table; when any target row exists
      ' nothing is inserted and the function returns True.
      If tblTargetRows.Count = 0 Then

        ' The source users collection is enumerated as Object, so PKUser is resolved late-bound on
        ' each item.
        For Each objSourceUser In gobjGlobalData.SourceUsers.CollectionObj
          ' The target user key is resolved once per source user and reused for every schedule row
          ' of that user.
          Call IdentifyTargetUserPK(objSourceUser.PKUser, gobjGlobalData.SourceUsers, gobjGlobalData.TargetUsers, lngTargetUserPK)
          'Select source rows for this user
          tblSourceRows = New BELNETIX.dstResourceSchedule.tblResourceScheduleDataTable
          ' When GetRowsByFKUser returns False for a user, that user's schedules are skipped
          ' without changing the result.
          If objSource.GetRowsByFKUser(objSourceUser.PKUser, tblSourceRows) Then
            For Each rowSource In tblSourceRows
              rowTarget = tblTargetRows.NewRow
              Call objMetaData.CopyTableObjectValues("tblResourceSchedule", rowSource, rowTarget)
              ' The copied lngFKUser holds the source user key and is replaced by the mapped
              ' target key before the insert.
              rowTarget.lngFKUser = lngTargetUserPK
              objTarget.InsertRow(rowTarget, lngNewPK, tblMessages)
              If tblMessages.Count > 0 Then
                ' The log entry carries the source user key as extra context so the failing user
                ' can be traced.
                Call WriteToFile("Resource schedule Insert failed " & tblMessages(0).MessageDescription, , "[ for Source lngFKUser = " & objSourceUser.PKUser & "]")
                ProcessResourceSchedule = False
              Else
                ' Child periods are copied with the source schedule key for selection and the new
                ' target key for linking; their result does not change this function's return
                ' value.
                Call ProcessScheduledPeriod(rowSource.lngPKResourceSchedule, lngNewPK)
              End If
            Next
          End If
        Next
      End If
    End If

    tblSourceRows = Nothing
    rowTarget = Nothing
    rowSource = Nothing
    Exit Function

ErrHandler:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.ProcessResourceSchedule"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function
#End Region
#Region "Planned Resource"
  Public Function ProcessPlannedResource() As Boolean

    Dim objSource As CALDATIX.clsPlannedResource = New CALDATIX.clsPlannedResource
    Dim objTarget As OBROTOR.clsPlannedResource = New OBROTOR.clsPlannedResource
    Dim lngNewPK As Integer
    Dim lngTargetUserPK As Integer
    Dim objSourceUser As Object
    Dim rowSource As BELNETIX.dstPlannedResource.tblPlannedResourceRow
    Dim rowTarget As QUAVOLIX.Datasets.Standard.dstPlannedResource.tblPlannedResourceRow
    Dim tblSourceRows As BELNETIX.dstPlannedResource.tblPlannedResourceDataTable
    Dim tblTargetRows As New QUAVOLIX.Datasets.Standard.dstPlannedResource.tblPlannedResourceDataTable
    Dim tblTable As DataTable
    Dim tblMessages As List(Of OBROTOR.clsBLLMessage) = New List(Of OBROTOR.clsBLLMessage)
    Dim objMetaData As CALDATIX.clsMetaData

    ProcessPlannedResource = True

    objMetaData = New CALDATIX.clsMetaData
    tblTable = New DataTable

    On Error GoTo ErrHandler

    If objMetaData.GetTable(tblTable, "tblPlannedResource") Then
      tblTargetRows = New QUAVOLIX.Datasets.Standard.dstPlannedResource.tblPlannedResourceDataTable
      Call objTarget.GetPlannedResourceRows(tblTargetRows)
      ' As with schedules, planned resources are copied only when the target table is empty;
      ' otherwise the function returns True without inserting.
      If tblTargetRows.Count = 0 Then

        For Each objSourceUser In gobjGlobalData.SourceUsers.CollectionObj
          ' The user key mapping is done once per source user before any of that user's planned
          ' resources are read.
          Call IdentifyTargetUserPK(objSourceUser.PKUser, gobjGlobalData.SourceUsers, gobjGlobalData.TargetUsers, lngTargetUserPK)
          tblSourceRows = New BELNETIX.dstPlannedResource.tblPlannedResourceDataTable
          If objSource.GetRowsByFKUser(objSourceUser.PKUser, tblSourceRows) Then
            For Each rowSource In tblSourceRows
              rowTarget = tblTargetRows.NewRow
              Call objMetaData.CopyTableObjectValues("tblPlannedResource", rowSource, rowTarget)
              ' The source user key copied from the row is replaced by the target user key so the
              ' new row points at a target user.
              rowTarget.lngFKUser = lngTargetUserPK
              objTarget.InsertRow(rowTarget, lngNewPK, tblMessages)
              If tblMessages.Count > 0 Then
                ' The failure is logged with the source user key, and the loop continues with the
                ' remaining rows.
                Call WriteToFile("Planned Resource Insert failed " & tblMessages(0).MessageDescription, , "[ for Source lngFKUser = " & objSourceUser.PKUser & "]")
                ProcessPlannedResource = False
              Else
                ' A failed planned-period copy clears the flag, so the return value reflects
                ' every row's child copy as well as earlier insert failures.
                If Not ProcessPlannedPeriod(rowSource.lngPKPlannedResource, lngNewPK) Then ProcessPlannedResource = False
              End If
            Next
          End If
        Next
      End If
    End If

    tblSourceRows = Nothing
    rowTarget = Nothing
    rowSource = Nothing
    Exit Function

ErrHandler:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.ProcessPlannedResource"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function
#End Region
#Region "Scheduled Period"
  ''' <summary>
  ''' Copies the periods of one schedule: the source key selects source rows and the target key is
  ''' written into each copied row as its parent link.
  ''' </summary>
  Public Function ProcessScheduledPeriod(ByVal vlngPKResourceScheduleSource As Integer,
      ByVal vlngPKResourceScheduleTarget As Integer) As Boolean

    Dim objSource As CALDATIX.clsScheduledPeriod = New CALDATIX.clsScheduledPeriod
    Dim objTarget As OBROTOR.clsScheduledPeriod = New OBROTOR.clsScheduledPeriod
    Dim lngNewPK As Integer
    Dim rowSource As BELNETIX.dstScheduledPeriod.tblScheduledPeriodRow
    Dim rowTarget As QUAVOLIX.Datasets.Standard.dstScheduledPeriod.tblScheduledPeriodRow
    Dim tblSourceRows As BELNETIX.dstScheduledPeriod.tblScheduledPeriodDataTable
    Dim tblTargetRows As New QUAVOLIX.Datasets.Standard.dstScheduledPeriod.tblScheduledPeriodDataTable
    Dim tblTable As DataTable
    Dim tblMessages As List(Of OBROTOR.clsBLLMessage) = New List(Of OBROTOR.clsBLLMessage)
    Dim objMetaData As CALDATIX.clsMetaData

    ' Unlike the parent routines, a failed source read below also returns False here, not only a
    ' failed insert.
    ProcessScheduledPeriod = True

    objMetaData = New CALDATIX.clsMetaData
    tblTable = New DataTable

    On Error GoTo ErrHandler

    ' A missing tblScheduledPeriod metadata entry skips everything and leaves the result True.
    If objMetaData.GetTable(tblTable, "tblScheduledPeriod") Then
      ' This table is only a factory for NewRow; target periods are never loaded, so there is no
      ' lookup and every source period is inserted.
      tblTargetRows = New QUAVOLIX.Datasets.Standard.dstScheduledPeriod.tblScheduledPeriodDataTable
      'Select source rows
      tblSourceRows = New BELNETIX.dstScheduledPeriod.tblScheduledPeriodDataTable
      If objSource.GetRowsByFKResourceSchedule(vlngPKResourceScheduleSource,
                                              tblSourceRows) Then
        ' A schedule with no periods returns True with nothing inserted.
        If tblSourceRows.Count > 0 Then
          For Each rowSource In tblSourceRows
            rowTarget = tblTargetRows.NewRow
            Call objMetaData.CopyTableObjectValues("tblScheduledPeriod",
                           rowSource, rowTarget)
            ' The copied lngFKResourceSchedule refers to the source schedule and is overwritten
            ' with the new target schedule key passed in by ProcessResourceSchedule.
            rowTarget.lngFKResourceSchedule = vlngPKResourceScheduleTarget
            objTarget.InsertRow(rowTarget, lngNewPK, tblMessages)
            If tblMessages.Count > 0 Then
              ' The extra log text holds the source schedule key, letting a failed period be
              ' traced back to its parent.
              Call WriteToFile("Planned Period Insert Failed " & tblMessages(0).MessageDescription, ,
                             "[ for Source lngFKScheduledPeriod = " & CStr(vlngPKResourceScheduleSource) & "]")
              ProcessScheduledPeriod = False
            End If
          Next
        End If
      Else
        ' GetRowsByFKResourceSchedule returning False is reported to the caller as a failure.
        ProcessScheduledPeriod = False
      End If
    End If

    tblSourceRows = Nothing
    rowTarget = Nothing
    rowSource = Nothing
    Exit Function

ErrHandler:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.ProcessScheduledPeriod"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With
  End Function
#End Region
End Module
