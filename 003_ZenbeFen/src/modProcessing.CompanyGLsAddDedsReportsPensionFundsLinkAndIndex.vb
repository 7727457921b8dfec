Option Strict Off
Option Explicit On

Partial Module modProcessing

  Public Function ProcessCompanyGLs(ByVal vlngSourcePKCompany As Integer, ByVal vlngTargetPKCompany As Integer, _
                                  ByVal vblnAlreadyMigrated As Boolean) As Boolean
    'Migrate the company level GLs
    'This function assumes that the global collection of SourceCompanyGLs has application scope and has 
    'already been set up before this function is called.

    Const THIS_PROC As String = "ProcessCompanyGLs"

    Dim lblnOK As Boolean
    Dim lclsSourceGL As RALNOVEL.clsGeneralLedger
    Dim lclsTargetGL As New DRADANIX.clsGeneralLedger
    Dim lclsExistingGL As New DRADANIX.clsGeneralLedger
    Dim lblnAddRecord As Boolean

    lblnAddRecord = False

    On Error GoTo ErrHandler

    Dim THIS_TABLE As String = "GeneralLedger"

    'Process the GLs Global collection into the Target Database
    gobjGlobalData.TargetCompanyGLs = New DRADANIX.clsGeneralLedgers

    'Get any Target GLs that have been migrated (vita migration)
    If vblnAlreadyMigrated Then
      gobjGlobalData.TargetCompanyGLs.Clear()
      lblnOK = gobjQTACBLTarget.QGoldSelectGLCodesForCompany(vlngTargetPKCompany, gobjGlobalData.TargetCompanyGLs)
    End If

    ' With an empty source collection nothing is inserted and TargetCompanyGLs is not reloaded, so
    ' it stays empty or holds only the rows read for the already-migrated case.
    If gobjGlobalData.SourceCompanyGLs.Count > 0 Then
      For Each lclsSourceGL In gobjGlobalData.SourceCompanyGLs.CollectionObj
        'This function assumes that the global collection of SourceCompanyGLs has application scope and has 
        'already been set up before this function is called
        CopySourceToTargetGeneralLedger(lclsSourceGL, lclsTargetGL)
        lclsTargetGL.FKCompany = vlngTargetPKCompany

        'System has already moved GLs that have been opened in the target database
        'So need to check if GL exist in target GLs
        'Only moved previously non-migrated records
        If vblnAlreadyMigrated Then
          lblnAddRecord = False

          For Each lclsExistingGL In gobjGlobalData.TargetCompanyGLs.CollectionObj
            If lclsExistingGL.GLCode = lclsSourceGL.GLCode Then
              ' Setting the flag to True here means the GL code already exists in the target, so
              ' the insert below is skipped; the match is an exact, case-sensitive compare on
              ' GLCode.
              lblnAddRecord = True
              Exit For
            End If
          Next lclsExistingGL
        End If

        If lblnAddRecord = False Then
          lblnOK = InsertGLRecord(lclsTargetGL)
        End If

        If lclsTargetGL.Modifiable = False Then
          ' PKGLCodeNone is read by ProcessCompanyPensionFunds when a fund's GL is not found; if
          ' several GLs are non-modifiable, the last one in the loop wins, and if none is, the
          ' value set by an earlier run stays.
          gobjGlobalData.PKGLCodeNone = IIf(lblnAddRecord, lclsExistingGL.PKGeneralLedger, lclsTargetGL.PKGeneralLedger)
        End If

      Next lclsSourceGL

      ' The target GLs are reloaded after the inserts so that IdentifyTargetGLRecordPK in
      ' ProcessCompanyAddDeds and ProcessCompanyPensionFunds can map source GL keys to the new
      ' target keys; this procedure must therefore run before those two.
      gobjGlobalData.TargetCompanyGLs.Clear()
      lblnOK = gobjQTACBLTarget.QGoldSelectGLCodesForCompany(vlngTargetPKCompany, gobjGlobalData.TargetCompanyGLs)
    End If

    lclsTargetGL = Nothing
    lclsSourceGL = Nothing

    ' Only the result of the last call is returned; the results of earlier inserts in the loop are
    ' overwritten.
    ProcessCompanyGLs = lblnOK
    Exit Function

ErrHandler:
    With Err
      ' Errors are never swallowed; they are re-raised to the caller. A Source equal to the
      ' application title is replaced with this procedure's name so the log shows where the
      ' failure happened.
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = "modProcessing.ProcessCompanyGLs"
      .Raise(.Number, .Source, .Description, Nothing, Nothing)
    End With
  End Function

  Public Function ProcessCompanyAddDeds(ByVal vlngSourcePKCompany As Integer, ByVal vlngTargetPKCompany As Integer, _
                                        ByVal vblnAlreadyMigrated As _
                                        Boolean) As Boolean

    'Migrate the Company Additions and Deductions

    Const THIS_PROC As String = "ProcessCompanyAddDeds"

    Dim lblnOK As Boolean
    Dim lcolSourceAddsDeds As Collection
    Dim lclsSourceAdds As RALNOVEL.clsAdditionDeductions
    Dim lclsSourceDeds As RALNOVEL.clsAdditionDeductions
    Dim lclsSourceAddDed As RALNOVEL.clsAdditionDeduction
    Dim lclsSourceGLs As RALNOVEL.clsGeneralLedgers
    Dim lclsGLs As DRADANIX.clsGeneralLedgers
    Dim llngGLId As Integer
    Dim lclsSourceDepts As RALNOVEL.clsDepartments
    Dim lclsDepartments As DRADANIX.clsDepartments
    Dim llngDeptId As Integer
    Dim lclsTargetAddDed As New DRADANIX.clsAdditionDeduction
    Dim lblnAddRecord As Boolean
    Dim llngTargetGLDefaultPK As Long
    Dim llngTargetDeptDefaultPK As Long


    'Initialise the AE flag to false
    lblnAddRecord = False

    Dim lclsGL As New DRADANIX.clsGeneralLedger
    Dim lclsCoreDept As New DRADANIX.clsDepartment

    On Error GoTo ErrHandler

    Dim THIS_TABLE As String = "AdditionDeduction"

    gobjGlobalData.TargetAdds = New DRADANIX.clsAdditionDeductions
    gobjGlobalData.TargetDeds = New DRADANIX.clsAdditionDeductions

    'Get the Source Add / Deds for the company
    SelectSourceCompanyAdds(vlngSourcePKCompany)
    SelectSourceCompanyDeds(vlngSourcePKCompany)

    'Set up a collection Copy
    lcolSourceAddsDeds = New Collection

    'Copy all Adds
    For Each lclsSourceAddDed In gobjGlobalData.SourceAdds.CollectionObj
      ' Adds go in before Deds, so all additions are inserted before any deduction.
      lcolSourceAddsDeds.Add(lclsSourceAddDed, Nothing, Nothing, Nothing)
    Next lclsSourceAddDed


    'Copy all Deds
    For Each lclsSourceAddDed In gobjGlobalData.SourceDeds.CollectionObj
      lcolSourceAddsDeds.Add(lclsSourceAddDed, Nothing, Nothing, Nothing)
    Next lclsSourceAddDed


    'Get any Target Adds / Deds that have been migrated (vita migration)
    If vblnAlreadyMigrated Then
      gobjGlobalData.TargetAdds.Clear()
      lblnOK = gobjQTACBLTarget.QGoldSelectAdditionsForCompany(vlngTargetPKCompany, gobjGlobalData.TargetAdds)

      gobjGlobalData.TargetDeds.Clear()
      lblnOK = gobjQTACBLTarget.QGoldSelectDeductionsForCompany(vlngTargetPKCompany, gobjGlobalData.TargetDeds)
    End If

    If lcolSourceAddsDeds.Count > 0 Then
      'For each row in the Source Company avd Ded Collection
      For Each lclsSourceAddDed In lcolSourceAddsDeds
        With lclsSourceAddDed
        .FKCompany = vlngTargetPKCompany

        lclsSourceGLs = New RALNOVEL.clsGeneralLedgers
        lblnOK = gobjQTACBLSource.QGoldSelectEntity("GeneralLedger", .FKGeneralLedger, lclsSourceGLs)

        'GL Check
        If lclsSourceGLs.Count > 0 Then
          'Have found  record so get the Target GL Id for this GL
          Call IdentifyTargetGLRecordPK(lclsSourceGLs.Item(1).PKGeneralLedger, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, llngGLId)

          ' The FK rewrites happen on the source object before CopySourceToTargetAdditionDeduction
          ' runs, so the copy carries target GL and department keys; moving the copy above these
          ' lines would write source-database keys into the target.
          .FKGeneralLedger = llngGLId

        Else
          'Company has no GL as a result of the GL not being migrated so find the default GL
          '(GL Code = "", GL Description = "")
          lclsGLs = New DRADANIX.clsGeneralLedgers
          lblnOK = gobjQTACBLTarget.QGoldSelectEntityByFK("GeneralLedger", "Company", vlngTargetPKCompany, lclsGLs, "")

          'lclsGLs is a collection of GLs and the default will be the one with no GL Code and GL Description
          For Each lclsGL In lclsGLs.CollectionObj
            If lclsGL.GLCode = "" And lclsGL.GLDescription = "" Then
              ' The default GL is the one with both an empty code and an empty description. If
              ' none is found, this variable keeps the value from an earlier row, or 0 on the
              ' first, because it is declared outside the loop and never reset.
              llngTargetGLDefaultPK = lclsGL.PKGeneralLedger
              Exit For
            End If
          Next lclsGL

          .FKGeneralLedger = llngTargetGLDefaultPK
        End If

        'Dept Check
        lclsSourceDepts = New RALNOVEL.clsDepartments
        lblnOK = gobjQTACBLSource.QGoldSelectEntity("Department", .FKDepartment, lclsSourceDepts)
        If lclsSourceDepts.Count > 0 Then
          'Have a department record so get the Target Dept Id for this dept
          Call IdentifyTargetDepartmentPK(lclsSourceDepts.Item(1).PKDepartment, gobjGlobalData.SourceDepartments, gobjGlobalData.TargetDepartments, llngDeptId)
          .FKDepartment = llngDeptId
        Else
          'Company has no Dept as a result of the Dept not being migrated so find the default Department
          '(Department Name = "", Short Code = "")
          lclsDepartments = New DRADANIX.clsDepartments
          lblnOK = gobjQTACBLTarget.QGoldSelectEntityByFK("Department", "Company", vlngTargetPKCompany, lclsDepartments, "")

          'lclsDepartments is a collection of Departments and the default will be the one with no Department Name and Short Code
          For Each lclsCoreDept In lclsDepartments.CollectionObj
            If lclsCoreDept.DepartmentName = "" And lclsCoreDept.ShortCode = "" Then
              ' If no department with an empty name and short code exists, the PK from an earlier
              ' row, or 0, is used, because this variable is never reset.
              llngTargetDeptDefaultPK = lclsCoreDept.PKDepartment
              Exit For
            End If
          Next lclsCoreDept

          .FKDepartment = llngTargetDeptDefaultPK
        End If

        'System has already moved Add / Ded's that have been opened in the target database
        'So need to check if Add / Ded already exist in the Target AddDeds if data is already migrated (Vita)
        If vblnAlreadyMigrated Then
          lblnAddRecord = False

          ' Additions and deductions are checked against separate target lists, so an addition and
          ' a deduction with the same description do not block each other. The match is on
          ' Description only.
          If lclsSourceAddDed.Addition = True Then
            For Each lclsTargetAddDed In gobjGlobalData.TargetAdds.CollectionObj
              If lclsTargetAddDed.Description = lclsSourceAddDed.Description Then
                lblnAddRecord = True
                Exit For
              End If
            Next lclsTargetAddDed
          Else
            For Each lclsTargetAddDed In gobjGlobalData.TargetDeds.CollectionObj
              If lclsTargetAddDed.Description = lclsSourceAddDed.Description Then
                lblnAddRecord = True
                Exit For
              End If
            Next lclsTargetAddDed
          End If

        End If

        If lblnAddRecord = False Then
          'Add / Ded was not previously Migrated
          'Do the migration of the AddDed
          lclsTargetAddDed = New DRADANIX.clsAdditionDeduction
          CopySourceToTargetAdditionDeduction(lclsSourceAddDed, lclsTargetAddDed)

          'Migrate the Add/Ded record
          lblnOK = InsertAddDedRecord(lclsTargetAddDed)

        End If

        End With

      Next lclsSourceAddDed

    End If

    'Set up the Target Add/Ded Collections for the company
    gobjGlobalData.TargetAdds.Clear()
    ' Both target lists are reloaded even when there were no source rows, so later steps see the
    ' target state after the inserts.
    lblnOK = gobjQTACBLTarget.QGoldSelectAdditionsForCompany(vlngTargetPKCompany, gobjGlobalData.TargetAdds)

    gobjGlobalData.TargetDeds.Clear()
    lblnOK = gobjQTACBLTarget.QGoldSelectDeductionsForCompany(vlngTargetPKCompany, gobjGlobalData.TargetDeds)

    lclsSourceAdds = Nothing
    lclsSourceDeds = Nothing
    lcolSourceAddsDeds = Nothing
    lclsSourceGLs = Nothing
    lclsSourceAddDed = Nothing
    lclsTargetAddDed = Nothing


    ProcessCompanyAddDeds = lblnOK
    Exit Function

ErrHandler:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = "modProcessing.ProcessCompanyAddDeds"
      .Raise(.Number, .Source, .Description, Nothing, Nothing)
    End With
  End Function


  Public Function ProcessCompanyReportDeptDivLocs(ByVal vlngSourcePKCompany As Integer, _
                                     ByVal vlngTargetPKCompany As Integer) As Boolean
    'Migrate the Source Company report Department, Division and Locations to the Target database
    'based on a report Dept, Div, Loc

    Const THIS_PROC As String = "ProcessCompanyReportDeptDivLocs"

    Dim lblnOK As Boolean
    Dim lclsSourceReportDeptDivLoc As RALNOVEL.clsReportDeptDivLoc
    Dim lclsTargetReportDeptDivLoc As New DRADANIX.clsReportDeptDivLoc

    On Error GoTo ErrHandler

    Dim THIS_TABLE As String = "ReportDeptDivLoc"

    'Process the ReportDeptDivLoc Global collection into the Target Database
    gobjGlobalData.TargetReportDeptDivLocs = New DRADANIX.clsReportDeptDivLocs

    ' There is no already-migrated check here, so every source row is inserted each time this
    ' runs.
    If gobjGlobalData.SourceReportDeptDivLocs.Count > 0 Then
      For Each lclsSourceReportDeptDivLoc In gobjGlobalData.SourceReportDeptDivLocs.CollectionObj
        With lclsSourceReportDeptDivLoc
        'This function assumes that the global collection of SourceCompanyReportDeptDivLocs has application scope and has 
        'already been set up before this function is called
        CopySourceToTargetReportDeptDivLoc(lclsSourceReportDeptDivLoc, lclsTargetReportDeptDivLoc)
        lclsTargetReportDeptDivLoc.FKCompany = vlngTargetPKCompany

        'Insert the record into the Target database
        lblnOK = InsertReportDeptDivLocRecord(lclsTargetReportDeptDivLoc)
        End With
      Next lclsSourceReportDeptDivLoc
    End If

    ' The target rows are reloaded so later steps can find the new keys.
    lblnOK = gobjQTACBLTarget.QGoldSelectEntityByFK("ReportDeptDivLoc", "Company", vlngTargetPKCompany, _
                                                    gobjGlobalData.TargetReportDeptDivLocs, "")

    lclsSourceReportDeptDivLoc = Nothing
    lclsTargetReportDeptDivLoc = Nothing

    ProcessCompanyReportDeptDivLocs = lblnOK
    Exit Function

ErrHandler:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = _
      "modProcessing.ProcessCompanyReportDeptDivLocs"
      .Raise(.Number, .Source, .Description, Nothing, Nothing)
    End With
  End Function

  Public Function ProcessCompanyPensionFunds(ByVal vlngSourcePKCompany As Integer, ByVal vlngTargetPKCompany As Integer, _
                                    ByVal vcolSourceCompanyPensionFunds As RALNOVEL.clsPensionFunds, _
                                    ByVal vblnAlreadyMigrated As Boolean, _
                                    ByVal vstrCompanyName As String) As Boolean
    'Migrate the Base Pensions for a company to the Target database
    'based on a source collection passed as a parameter

    Const THIS_PROC As String = "ProcessCompanyPensionFunds"

    Dim lblnOK As Boolean
    Dim lclsSourcePensionFund As RALNOVEL.clsPensionFund
    Dim lclsTargetPensionFund As New DRADANIX.clsPensionFund
    Dim llngTargetGLId As Integer
    Dim lblnAddRecord As Boolean
    Dim lcolSourceGLs As RALNOVEL.clsGeneralLedgers
    Dim llngNewTargetBeneficiaryPK As Long
    Dim llngTargetAEGroupPK As Long
    Dim lblnRecordFound As Boolean
    Dim lclsTargetAEGroups As New DRADANIX.clsAEGroups
    Dim lclsTargetPaymentSources As New DRADANIX.clsPaymentSources
    Dim llngTargetPaymentSourceId As Long

    lblnAddRecord = False

    Dim lstrMessage As String = ""
    Dim lclsSourceAEGroups As New RALNOVEL.clsAEGroups
    Dim lclsSourcePaymentSources As New RALNOVEL.clsPaymentSources


    On Error GoTo ErrHandler

    Dim THIS_TABLE As String = "PensionFund"

    'For the Source Company under migration get the corresponding AEGroup source records
    'so that the corresponding PK/Non Modifiable values can be matched
    gobjGlobalData.SourceAEGroups.Clear()
    Call SelectSourceAEGroupRecords(vlngSourcePKCompany, gobjGlobalData.SourceAEGroups)

    'For the Source Company under migration get the corresponding PaymentSource source records
    'as a source/target collection so that the corresponding PK/Non Modifiable values can be matched
    If gobjGlobalData.SourcePaymentSources IsNot Nothing Then
      gobjGlobalData.SourcePaymentSources.Clear()
    End If

    Call SelectSourcePaymentSource(vlngSourcePKCompany, gobjGlobalData.SourcePaymentSources)


    'Process the Global collection of Pensions into the Target Database
    gobjGlobalData.TargetCompanyPensionFunds = New DRADANIX.clsPensionFunds

    'Get the Target Pension Funds that an earlier pay frequency run migrated
    If vblnAlreadyMigrated Then
      lblnOK = gobjQTACBLTarget.QGoldSelectCompanyPensionFunds(vlngTargetPKCompany, gobjGlobalData.TargetCompanyPensionFunds)
    End If

    If vcolSourceCompanyPensionFunds.Count > 0 Then
      For Each lclsSourcePensionFund In vcolSourceCompanyPensionFunds.CollectionObj
        With lclsSourcePensionFund

        'System has already moved Pension Funds that have been opened in the target database
        'So need to check if Pension Fund already exist in the Target Credentials if data is already migrated (Vita)
        If vblnAlreadyMigrated Then
          'Need to Migrate any records which have not already been migrated previously
          lblnAddRecord = False

          For Each lclsTargetPensionFund In gobjGlobalData.TargetCompanyPensionFunds.CollectionObj

            ' The match is an exact, case-sensitive compare on PensionFundName.
            If lclsTargetPensionFund.PensionFundName = lclsSourcePensionFund.PensionFundName Then
              lblnAddRecord = True
              Exit For
            End If

          Next lclsTargetPensionFund

        End If

        If lblnAddRecord = False Then
          'Copy the source company pension to a target company pension
          lclsTargetPensionFund = New DRADANIX.clsPensionFund
          CopySourceToTargetPensionFund(lclsSourcePensionFund, lclsTargetPensionFund)

          'Set the fks to the correct migrated values
          lclsTargetPensionFund.FKCompany = vlngTargetPKCompany

          'Replace the General Ledger FK with the appropriate target value
          lcolSourceGLs = New RALNOVEL.clsGeneralLedgers
          lblnOK = gobjQTACBLSource.QGoldSelectEntity("GeneralLedger", .FKGeneralLedger, lcolSourceGLs)

          If lcolSourceGLs.Count = 0 Then
            'Company has no GL as a result of the GL not being migrated so find the default GL
            'which will have the same PK as that held in the original database
            llngTargetGLId = gobjGlobalData.PKGLCodeNone
          Else
            Call IdentifyTargetGLRecordPK(lcolSourceGLs.Item(1).PKGeneralLedger, gobjGlobalData.SourceCompanyGLs, _
                                          gobjGlobalData.TargetCompanyGLs, llngTargetGLId)
          End If

          lclsTargetPensionFund.FKGeneralLedger = llngTargetGLId

          'Obtain the Target Beneficiary Id
          Call IdentifyTargetBeneficiaryPK(lclsSourcePensionFund.FKBeneficiary, gobjGlobalData.SourceBeneficiarys, gobjGlobalData.TargetBeneficiarys, _
                                           llngNewTargetBeneficiaryPK, lblnRecordFound)
          lclsTargetPensionFund.FKBeneficiary = llngNewTargetBeneficiaryPK

          ' A value of 0 or less means the fund has no AE group, so FKAEGroup keeps whatever the
          ' copy set.
          If lclsSourcePensionFund.FKAEGroup > 0 Then
            'An AE Group exists so process it
            'And obtain the target ae group id on the target ae groups record
            Call ProcessAEGroup(lclsSourcePensionFund.FKAEGroup, vlngTargetPKCompany, lclsTargetAEGroups)

            'Get the Target AE Group Id that will be used for the Pension Fund
            Call IdentifyTargetAEGroupPK(lclsSourcePensionFund.FKAEGroup, gobjGlobalData.SourceAEGroups, lclsTargetAEGroups, llngTargetAEGroupPK)

            'Place the AE_Group_Id on the Company Pensions record
            lclsTargetPensionFund.FKAEGroup = llngTargetAEGroupPK
          End If

          ' A value of 0 or less means no payment source, so FKPaymentSource keeps whatever the
          ' copy set.
          If lclsSourcePensionFund.FKPaymentSource > 0 Then
            'Payment Source exists so process it
            'And obtain the target Payment Source Id on the target Company Payment Source record
            Call ProcessPaymentSource(lclsSourcePensionFund.FKPaymentSource, vlngTargetPKCompany, lclsTargetPaymentSources)

            'Get the Target Payment Source Id that will be used for the Pension Fund
            Call IdentifyTargetPaymentSourcePK(lclsSourcePensionFund.FKPaymentSource, gobjGlobalData.SourcePaymentSources, _
                                               lclsTargetPaymentSources, llngTargetPaymentSourceId)

            'Place the Payment_Source_Id on the Company Pensions record
            lclsTargetPensionFund.FKPaymentSource = llngTargetPaymentSourceId
          End If

          ' Every inserted fund leaves with ECONSCONSelection 0, IRAPP False and blank SCON
          ' fields; each changed value is logged against the company and fund name.
          If lclsTargetPensionFund.ECONSCONSelection = 1 Then
            'Changed from COMP scheme to none
            lclsTargetPensionFund.ECONSCONSelection = 0
            WriteToFile("Changed from COMP scheme to 'None'", False, "[" & vstrCompanyName & " Pension Scheme - " & lclsTargetPensionFund.PensionFundName & "]")
          End If

          ' This check runs after the COMP check, so a fund that started at 1 is already 0 here
          ' and gets only one log line.
          If lclsTargetPensionFund.ECONSCONSelection = 2 Then
            'Changed from COSR scheme to none
            lclsTargetPensionFund.ECONSCONSelection = 0
            WriteToFile("Changed from COSR scheme to 'None'", False, "[" & vstrCompanyName & " Pension Scheme - " & lclsTargetPensionFund.PensionFundName & "]")
          End If

          If lclsTargetPensionFund.IRAPP = True Then
            lclsTargetPensionFund.IRAPP = False
            WriteToFile("Pension has had APP status removed", False, "[" & vstrCompanyName & " " & lclsTargetPensionFund.PensionFundName & "]")
          End If

          'Clear the SCON values
          lclsTargetPensionFund.SCONCOSR = ""
          lclsTargetPensionFund.SCONCOSRSuffix = ""
          lclsTargetPensionFund.SCONCOMP = ""
          lclsTargetPensionFund.SCONCOMPSuffix = ""

          'Insert the record into the Target database
          lblnOK = InsertPensionFundRecord(lclsTargetPensionFund)

          ' Credentials are migrated only after a successful insert, using the target fund's PK,
          ' so a failed insert leaves no orphan credentials.
          If lblnOK = True Then
            'Migrate the pension fund credentials
            Call ProcessPensionFundtoCredential(lclsSourcePensionFund.PKPensionFund, lclsTargetPensionFund.PKPensionFund)
          End If

          lcolSourceGLs.Clear()

        End If

        End With

      Next lclsSourcePensionFund
    End If

      gobjGlobalData.TargetCompanyPensionFunds.Clear()

      ' The reload after the inserts gives later steps the target pension funds with their new
      ' keys.
      lblnOK = gobjQTACBLTarget.QGoldSelectCompanyPensionFunds(vlngTargetPKCompany, gobjGlobalData.TargetCompanyPensionFunds)

      lcolSourceGLs = Nothing
      lclsSourcePensionFund = Nothing
      lclsTargetPensionFund = Nothing

      ProcessCompanyPensionFunds = lblnOK
      Exit Function

ErrHandler:
      With Err
        If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = "modProcessing.ProcessCompanyPensionFunds"
        .Raise(.Number, .Source, .Description, Nothing, Nothing)
      End With
  End Function

  Public Function ProcessCompanyLink(ByVal vlngSourcePKCompany As Integer, ByVal vlngTargetPKCompany As Integer) As Boolean
    'Insert a record into the CompanyLink table linking the current Target PK Company ID to itself

    Const THIS_PROC As String = "ProcessCompanyLink"

    On Error GoTo ErrHandler

    Dim lstrTableName As String = "CompanyLink"
    Dim lclsCompanyLink As New DRADANIX.clsCompanyLink
    Dim lblnOK As Boolean

    With lclsCompanyLink

      .FKCompany = vlngTargetPKCompany
      ' The company is linked to itself, with both FKs set to the target company.
      .FKCompanyLinkedTo = vlngTargetPKCompany
    End With

    'Insert the record into the Target database
    lblnOK = gobjQTACBLTarget.QGoldInsertEntity(lstrTableName, lclsCompanyLink, -1)
    WriteToFile("Insert Company Link", lblnOK, "")

    ProcessCompanyLink = lblnOK
    Exit Function

ErrHandler:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = "modProcessing.ProcessCompanyLink"
      .Raise(.Number, .Source, .Description, Nothing, Nothing)
    End With
  End Function

  Public Function ProcessCompanyIndex(ByVal vlngSourcePKCompany As Integer, ByVal vlngTargetPKCompany As Integer) As Boolean
    'Insert a record into the INDEX table with company_index set to 1 and link Id set to current target PK Company ID

    Const THIS_PROC As String = "ProcessCompanyIndex"

    On Error GoTo ErrHandler

    Dim lstrTableName As String = "CompanyIndex"
    Dim lclsCompanyIndex As New DRADANIX.clsCompanyIndex
    Dim lblnOK As Boolean

    With lclsCompanyIndex
      .FKCompany = vlngTargetPKCompany
      ' The index is always 1 for the migrated company.
      .CompanyIndex = 1
    End With

    'Insert the record into the Target database
    lblnOK = gobjQTACBLTarget.QGoldInsertEntity(lstrTableName, lclsCompanyIndex, -1)
    WriteToFile("Insert Company Index", lblnOK, "")

    ProcessCompanyIndex = lblnOK
    Exit Function

ErrHandler:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = "modProcessing.ProcessCompanyIndex"
      .Raise(.Number, .Source, .Description, Nothing, Nothing)
    End With
  End Function

End Module
