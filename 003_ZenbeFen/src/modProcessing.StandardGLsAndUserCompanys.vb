' Copies a company's standard GL mapping and its user access rows from a source database into a
' target company, translating each foreign key into its target equivalent along the way. Both
' functions walk the source rows, rewrite keys through lookup helpers, insert each rewritten row
' into the target, then reload the target's rows into a collection and return the result of that
' reload. The GL rewrites read gobjGlobalData.SourceCompanyGLs and TargetCompanyGLs, and the user
' rewrite reads gobjGlobalData.TargetUsers, so those collections must already be filled before
' either function is called. Any runtime error is re-raised to the caller with this procedure's
' name stamped into the error source where the application title was.
Option Strict Off
Option Explicit On

Partial Module modProcessing

  ''' <summary>
  ''' Builds target standard GL rows for vlngTargetPKCompany from the source rows that belong to
  ''' vlngSourcePKCompany, then refreshes gobjGlobalData.TargetStandardGLs from the target. The
  ''' Boolean result reflects only that final refresh, because each insert's result is overwritten
  ''' by it.
  ''' </summary>
  Public Function ProcessCompanyStandardGLs(ByVal vlngSourcePKCompany As Integer, _
                                            ByVal vlngTargetPKCompany As Integer) As Boolean

    Dim llngTargetGLPK As Long

    Dim lblnOK As Boolean

    Dim lobjGeneralLedgers As DRADANIX.clsGeneralLedgers

    Dim llngZeroGLCode As Integer

    Dim lobjCompanyStandardGL As RALNOVEL.clsCompanyStandardGL

    Dim lobjGeneralLedger As DRADANIX.clsGeneralLedger

    ' One target object is created here and reused for every matching source row. Each GL field
    ' assigned in the loop, plus FKCompany, is overwritten before each insert, so every row
    ' inserted carries the current source row's mapped keys.
    Dim lobjTargetCompanyStandardGL As New DRADANIX.clsCompanyStandardGL
    Dim lobjTargetGeneralLedger As New DRADANIX.clsGeneralLedger

    lobjGeneralLedger = New DRADANIX.clsGeneralLedger

    On Error GoTo ErrLabel

    Dim lstrEntityName As String = "CompanyStandardGL"

    'Initialise global collections
    gobjGlobalData.TargetStandardGLs = New DRADANIX.clsCompanyStandardGLs

    'Retrieve the zero GLCodeID for the Company
    lobjGeneralLedgers = New DRADANIX.clsGeneralLedgers

    With gobjQTACBLTarget
      lblnOK = .QGoldSelectEntityByFK("GeneralLedger", "Company", _
                                        vlngTargetPKCompany, _
                                       lobjGeneralLedgers, "")
    End With

    For Each lobjTargetGeneralLedger In lobjGeneralLedgers.CollectionObj
      If lobjTargetGeneralLedger.GLCode = "" And _
         lobjTargetGeneralLedger.GLDescription = "" Then

        llngZeroGLCode = lobjTargetGeneralLedger.PKGeneralLedger
        Exit For

      End If
    Next lobjTargetGeneralLedger


    'Check to see if this company has any source rows
    If gobjGlobalData.SourceStandardGLs.Count > 0 Then

      ' SourceStandardGLs can hold rows for several companies, so only rows whose FKCompany equals
      ' the source company key are copied. If none match, nothing is inserted, but the target
      ' collection is still reloaded below.
      For Each lobjCompanyStandardGL In gobjGlobalData.SourceStandardGLs.CollectionObj
        If lobjCompanyStandardGL.FKCompany = vlngSourcePKCompany Then

          'Retrospective Adjustments
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_TaxPaid, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          ' Each pair of lines follows the same pattern. The source GL key, together with the
          ' source and target company GL collections, is passed to IdentifyTargetGLRecordPK, which
          ' leaves the matching target key in llngTargetGLPK. That key is then stored in the
          ' same-named field of the target row. Because llngTargetGLPK is shared by every call,
          ' the field must be assigned immediately after its own lookup and before the next call
          ' reuses the variable.
          lobjTargetCompanyStandardGL.FKBS_TaxPaid = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_NetEmployeeNI, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKBS_NetEmployeeNI = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_NetEmployerNI, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKBS_NetEmployerNI = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_EmployeePension, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKBS_EmployeePension = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_EmployerPension, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKBS_EmployerPension = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_StudentLoan, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKBS_StudentLoan = llngTargetGLPK

          'Check whether match
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_NetPay, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKBS_NetPay = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_SSPRecovery, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKBS_SSPRecovery = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_SMPRecovery, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKBS_SMPRecovery = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_SMPCompensation, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKBS_SMPCompensation = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_SAPRecovery, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKBS_SAPRecovery = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_SAPCompensation, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKBS_SAPCompensation = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_SPPRecovery, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKBS_SPPRecovery = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_SPPCompensation, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKBS_SPPCompensation = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_ASPRecovery, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKBS_ASPRecovery = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_ASPCompensation, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKBS_ASPCompensation = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_AEODeductions, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKBS_AEODeductions = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_LoanDeductions, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKBS_LoanDeductions = llngTargetGLPK

          'Payroll summary screen
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_BasicPay, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          ' Profit-and-loss fields, prefixed FKPL, are translated exactly like the balance-sheet
          ' FKBS fields above, through the same source and target GL collections.
          lobjTargetCompanyStandardGL.FKPL_BasicPay = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_TotalGrossPay, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_TotalGrossPay = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_EmployerPension, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_EmployerPension = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_NetEmployerNI, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_NetEmployerNI = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_AEOAdminCharges, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_AEOAdminCharges = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_SSPPaid, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_SSPPaid = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_SMPPaid, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_SMPPaid = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_SAPPaid, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_SAPPaid = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_SPPPaid, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_SPPPaid = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_ASPPaid, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_ASPPaid = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_SSPRecovery, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_SSPRecovery = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_SMPRecovery, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_SMPRecovery = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_SMPCompensation, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_SMPCompensation = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_SAPRecovery, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_SAPRecovery = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_SAPCompensation, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_SAPCompensation = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_SPPRecovery, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_SPPRecovery = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_SPPCompensation, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_SPPCompensation = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_ASPRecovery, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_ASPRecovery = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_ASPCompensation, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_ASPCompensation = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPLSalarayExchange, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPLSalarayExchange = llngTargetGLPK

          ' These balance-sheet and profit-and-loss ShPP fields follow the same lookup-then-assign
          ' pattern. They are grouped here, after the other fields, but the order of the fields
          ' does not change the row that is inserted.
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_ShPPCompensation, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKBS_ShPPCompensation = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKBS_ShPPRecovery, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKBS_ShPPRecovery = llngTargetGLPK

          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_ShPPCompensation, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_ShPPCompensation = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_ShPPPaid, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_ShPPPaid = llngTargetGLPK
          IdentifyTargetGLRecordPK(lobjCompanyStandardGL.FKPL_ShPPRecovery, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngTargetGLPK)
          lobjTargetCompanyStandardGL.FKPL_ShPPRecovery = llngTargetGLPK

          ' The company key is set last and comes straight from the parameter, not from a lookup.
          ' The source row's FKCompany is the source company, so copying it across would tie the
          ' new row to the wrong company.
          lobjTargetCompanyStandardGL.FKCompany = vlngTargetPKCompany

          'All new StandardGLs go in the target company
          lblnOK = InsertCompanyStandardGLRecord(lobjTargetCompanyStandardGL)

        End If

      Next lobjCompanyStandardGL

    End If

    'Copy all standard gl codes to an authorised collection
    gobjGlobalData.TargetStandardGLs.Clear()
    ' Clearing the collection first and then selecting by company leaves TargetStandardGLs holding
    ' exactly what the target now stores for this company, including the rows just inserted. This
    ' call's result becomes the function's return value.
    lblnOK = gobjQTACBLTarget.QGoldSelectCompanyStandardGLCodes(vlngTargetPKCompany, gobjGlobalData.TargetStandardGLs)

TidyUpAndExit:
    lobjCompanyStandardGL = Nothing
    lobjTargetCompanyStandardGL = Nothing
    ' Reached only on the normal path. An error jumps to ErrLabel, which re-raises it, so this
    ' function never reports an error through a False return.
    Return lblnOK

ErrLabel:

    With Err
      ' The comparison is case-insensitive. Only errors whose source is the bare application title
      ' are renamed to this procedure. Errors that already carry a more specific source keep it,
      ' so the innermost location survives as the error moves up the call chain.
      If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
        ' handle errors in this procedure
        .Source = "modProcessing.ProcessCompanyStandardGLs"
      End If
      ' Re-raising passes the original number and description up to the caller unchanged. Control
      ' never returns to TidyUpAndExit, so the Nothing assignments there are skipped on the error
      ' path.
      Call .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

	''' <summary>
	''' Inserts one target user-company row for each source row, rewriting the company key to
	''' vlngTargetPKCompany and the user key by matching usernames. The caller's collection is then
	''' filled with the target's rows for that company, and the result of that fill is returned.
	''' </summary>
	Function ProcessUserCompanys(ByVal vlngSourcePKCompany As Integer, _
                               ByVal vlngTargetPKCompany As Integer, _
                               ByVal vcolSourceUserCompanys As RALNOVEL.clsUserCompanys, _
                               ByRef rcolTargetUserCompanys As DRADANIX.clsUserCompanys, _
                               ByVal vblnRTIEnabled As Boolean) As Boolean

    Dim llngTargetPK As Integer

    Dim lblnOK As Boolean
    ' This flag is local to each call and starts False. It therefore limits SVR inserts to one per
    ' call, not one per target database.
    Dim lblnSVRAdded As Boolean
    Dim lobjTargetUsers As DRADANIX.clsUsers
    Dim lobjSourceUsers As RALNOVEL.clsUsers

    Dim lobjSourceUserCompany As RALNOVEL.clsUserCompany
    Dim lobjTargetUser As DRADANIX.clsUser
    ' As in the standard GL routine, a single target object is reused for every source row.
    ' CopySourceToTargetUserCompany refills it from each source row before the company key, user
    ' key and any permission overrides are applied.
    Dim lobjTargetUserCompany As New DRADANIX.clsUserCompany

    lblnSVRAdded = False

    On Error GoTo ErrLabel

    Dim lstrEntityName As String = "UserCompany"

    'Initialise collection if needed
    If rcolTargetUserCompanys Is Nothing Then
      ' The collection is passed ByRef, so a caller that passes Nothing still receives a usable
      ' collection back.
      rcolTargetUserCompanys = New DRADANIX.clsUserCompanys
    End If

    'Check to see if this company has any rows
    If vcolSourceUserCompanys.Count > 0 Then

      For Each lobjSourceUserCompany In vcolSourceUserCompanys.CollectionObj

        With lobjSourceUserCompany 'xlngFKUser / xlngFKCompany has been loaded on the VB object

          Call CopySourceToTargetUserCompany(lobjSourceUserCompany, lobjTargetUserCompany)

          'Set fk company to equal the target pk company
          lobjTargetUserCompany.FKCompany = vlngTargetPKCompany

          'USER (retrieving corrsponding user from the Source and match with the same in the target)
          lobjSourceUsers = New RALNOVEL.clsUsers

          With gobjQTACBLSource
            'We are gettign only one user details fromt he source company
            lblnOK = .QGoldSelectEntity("User", lobjSourceUserCompany.FKUser, lobjSourceUsers)
          End With

          ' When the select succeeds, the first item of the one-based Users collection is taken as
          ' the user for this row.
          If lblnOK Then 'User check added as the first time in the loop we are getting now user_Id and its using the previous record's FKUserId resulted in the same FKUser was being inserted - for each company - Fault 3079
            ' The user is matched by UserName against gobjGlobalData.TargetUsers, not by key,
            ' because source and target user keys need not agree. The matched target key is
            ' returned in llngTargetPK.
            Call IdentifyUserRecord(lobjSourceUsers.Item(1).UserName, gobjGlobalData.TargetUsers, llngTargetPK)
            lobjTargetUserCompany.FKUser = llngTargetPK

            ' The SVR user is always given the six company and employee permissions below,
            ' whatever the source row held.
            If lobjSourceUsers.Item(1).UserName = "SVR" Then
              With lobjTargetUserCompany
                .CompanyEdit = True
                .CompanyView = True
                .EmployeeBackProcess = True
                .EmployeeDelete = True
                .EmployeeEdit = True
                .EmployeeView = True
              End With
            End If

            ' A row is inserted unless it belongs to SVR and an SVR row has already been inserted
            ' in this call. For example, source rows for users A, SVR and SVR insert A and the
            ' first SVR, and skip the second SVR.
            If Not lblnSVRAdded Or lobjSourceUsers.Item(1).UserName <> "SVR" Then
              ' When RTI is disabled for the target, both RTI actions are forced to Nothing on the
              ' row before it is inserted. When RTI is enabled, the copied values are kept.
              If Not vblnRTIEnabled Then
                lobjTargetUserCompany.RTIActionAfterP32 = RTIActionAfterP32.Nothing
                lobjTargetUserCompany.RTIActionAfterPayslip = RTIActionAfterPayslip.Nothing
              End If
              'Always insert new records. (Control done by the calling routine i.e. match user on username).
              lblnOK = InsertUserCompanyRecord(lobjTargetUserCompany)
            End If

            ' The flag is set after the insert decision. This means the first SVR row is still
            ' inserted, and only later SVR rows in the same call are skipped.
            If lobjSourceUsers.Item(1).UserName = "SVR" Then
              lblnSVRAdded = True
            End If

          Else 'User check added as when no records found in the source table (i.e. insufficient permissions) - Fault 3342
            ' When the user select fails, no row is inserted for this source record and lblnOK
            ' stays False. The final reload still overwrites it.
            lblnOK = lblnOK
          End If

          'Clear lobjSourceUsers (Objects Re-used in loop)
          lobjSourceUsers.Clear()

        End With

      Next lobjSourceUserCompany

    End If

    'Copy target usercompanys to authorised collection
    rcolTargetUserCompanys.Clear()

    ' The clear-and-reload leaves the caller's collection matching the target's stored rows for
    ' this company, including the rows inserted above. The reload's result is what the function
    ' returns.
    lblnOK = gobjQTACBLTarget.QGoldSelectUserCompanysForCompany(vlngTargetPKCompany, rcolTargetUserCompanys)

TidyUpAndExit:
    lobjSourceUsers = Nothing
    lobjTargetUsers = Nothing
    lobjTargetUser = Nothing
    lobjTargetUserCompany = Nothing
    lobjSourceUserCompany = Nothing
    ' Reached only on success, because errors go to ErrLabel and are re-raised from there.
    Return lblnOK

ErrLabel:

    With Err
      ' Errors use the same source-stamping rule as ProcessCompanyStandardGLs. Only an error whose
      ' source is the bare application title, compared case-insensitively, is renamed to this
      ' procedure before being raised again.
      If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
        ' handle errors in this procedure
        .Source = "modProcessing.ProcessUserCompanys"
      End If
      Call .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

End Module
