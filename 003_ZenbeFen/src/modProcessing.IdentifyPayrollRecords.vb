Option Strict Off
Option Explicit On

Partial Module modProcessing


  ''' <summary>
  ''' Maps a source tax district key to the target key with the same TaxDistrict text. If the
  ''' target has no such entry, one is inserted with the source name and description, and its new
  ''' key is returned.
  ''' </summary>
  Public Function IdentifyTargetTaxDistrictPK(ByVal vlngPKSourceTaxDistrict As Integer, ByRef rlngTargetPKTaxDistrict As Integer) As Boolean

    'Locate target  record with same info as source record
    'Return Target PK value in TargetPK

    Dim lblnOK As Boolean
    Dim lobjSourceTaxDistrict As RALNOVEL.clsTaxDistrict
    Dim lobjTargetTaxDistrict As DRADANIX.clsTaxDistrict
    Dim llngReturn As Integer
    Dim lstrTaxDistrict As String = ""
    Dim lstrDescription As String = ""
    Dim lclsSourceTaxDistricts As New RALNOVEL.clsTaxDistricts
    Dim lclsTargetTaxDistricts As New DRADANIX.clsTaxDistricts

    On Error GoTo PROC_ERR
    ' -1 is the not-found marker; every success test below compares against it.
    llngReturn = -1

    ' Both full tax district lists are read again on every call, so each lookup costs two
    ' complete selects. The Boolean from the source select is overwritten straight away.
    lblnOK = gobjQTACBLSource.QGoldSelectEntities("TaxDistrict", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.AllFields, lclsSourceTaxDistricts)
    lblnOK = gobjQTACBLTarget.QGoldSelectEntities("TaxDistrict", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.AllFields, lclsTargetTaxDistricts)

    'Locate source Reason record
    For Each lobjSourceTaxDistrict In lclsSourceTaxDistricts.CollectionObj
      With lobjSourceTaxDistrict
        If .PKTaxDistrict = vlngPKSourceTaxDistrict Then
          lstrTaxDistrict = .TaxDistrict
          lstrDescription = .Description
          WriteToFile("Identify Tax District", True, "[" & lstrTaxDistrict & "]")
          Exit For
        End If
      End With
    Next lobjSourceTaxDistrict


    'Locate target Reason record
    For Each lobjTargetTaxDistrict In lclsTargetTaxDistricts.CollectionObj
      With lobjTargetTaxDistrict
        ' Only the TaxDistrict text is compared. Description is copied on insert but plays no
        ' part in matching.
        If .TaxDistrict = lstrTaxDistrict Then
          llngReturn = .PKTaxDistrict
          WriteToFile("Identify Target Report", True, "[PKReport " & .PKTaxDistrict & "]")
          Exit For
        End If
      End With
    Next lobjTargetTaxDistrict

    'create entry if required
    If llngReturn <> -1 Then
      lblnOK = True
    Else
      ' If the source key was not found the name is still empty, so nothing is inserted and -1
      ' comes back. The Boolean is then whatever the target select returned.
      If lstrTaxDistrict.Length > 0 Then
        lobjTargetTaxDistrict = New DRADANIX.clsTaxDistrict
        lobjTargetTaxDistrict.TaxDistrict = lstrTaxDistrict
        lobjTargetTaxDistrict.Description = lstrDescription
        ' The insert writes the new target key into llngReturn, and that key is what the caller
        ' receives.
        lblnOK = gobjQTACBLTarget.QGoldInsertEntity("TaxDistrict", lobjTargetTaxDistrict, llngReturn)
      End If
    End If

    'tidy up and exit
PROC_EXIT:
    lobjTargetTaxDistrict = Nothing
    lobjSourceTaxDistrict = Nothing
    ' The out key is set only here. When an error jumps to PROC_ERR and is raised again, the
    ' caller's variable is left as it was.
    rlngTargetPKTaxDistrict = llngReturn
    IdentifyTargetTaxDistrictPK = lblnOK
    Exit Function

    'the code for this function did not complete normally
    'for debug purposes goto the PROC_ERR for full reporting
    'otherwise just report PROC_ERR details and carry on
PROC_ERR:
    With Err
      ' The source is renamed only when the error came from the application itself, so errors
      ' raised deeper down keep their own source. The comparison ignores case.
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.IdentifyTargetPayslipReportPK"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Maps a source report key to the target report with the same ReportName. Returns False and -1
  ''' when there is no match; nothing is created.
  ''' </summary>
  Public Function IdentifyTargetPayslipReportPK(ByVal vlngPKSourceReport As Integer, ByVal vcolSourceReports As RALNOVEL.clsReports, ByVal vcolTargetReports As DRADANIX.clsReports, ByRef rlngTargetPKReportt As Integer) As Boolean

    'Locate target  record with same info as source record
    'Return Target PK value in TargetPK

    Dim lblnOK As Boolean
    Dim lobjSourceReport As RALNOVEL.clsReport
    Dim lobjTargetReport As DRADANIX.clsReport
    Dim llngReturn As Integer
    Dim lstrReportName As String = ""

    On Error GoTo PROC_ERR
    llngReturn = -1

    'Locate source Reason record
    For Each lobjSourceReport In vcolSourceReports.CollectionObj
      With lobjSourceReport
        If .PKReport = vlngPKSourceReport Then
          lstrReportName = .ReportName
          WriteToFile("Identify Report Name", True, "[" & lstrReportName & "]")
          Exit For
        End If
      End With
    Next lobjSourceReport

    'Locate target Reason record
    For Each lobjTargetReport In vcolTargetReports.CollectionObj
      With lobjTargetReport
        ' If the source key was not found, lstrReportName is empty here, so only a target report
        ' with an empty name could match.
        If .ReportName = lstrReportName Then
          llngReturn = .PKReport
          WriteToFile("Identify Target Report", True, "[PKReport " & .PKReport & "]")
          Exit For
        End If
      End With
    Next lobjTargetReport

    If llngReturn <> -1 Then
      lblnOK = True
    Else
      lblnOK = False
    End If

    'tidy up and exit
PROC_EXIT:
    lobjTargetReport = Nothing
    lobjSourceReport = Nothing
    rlngTargetPKReportt = llngReturn
    IdentifyTargetPayslipReportPK = lblnOK
    Exit Function

    'the code for this function did not complete normally
    'for debug purposes goto the PROC_ERR for full reporting
    'otherwise just report PROC_ERR details and carry on
PROC_ERR:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.IdentifyTargetPayslipReportPK"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Maps a source BACS file format key to the target entry with the same BACSFileFormat text.
  ''' Returns False and -1 when there is none.
  ''' </summary>
  Public Function IdentifyTargetLUBACSFileFormatsPK(ByVal vlngSourceLUBACSFileFormat As Integer, ByVal vcolSourceLUBACSFileFormats As RALNOVEL.clsLUBACSFileFormats, ByVal vcolTargetLUBACSFileFormats As DRADANIX.clsLUBACSFileFormats, ByRef rlngTargetPKLUBACSFileFormat As Integer) As Boolean

    'Locate target  record with same info as source record
    'Return Target PK value in TargetPK

    Dim lblnOK As Boolean
    Dim lobjSourceLUBACSFileFormat As RALNOVEL.clsLUBACSFileFormat
    Dim lobjTargetLUBACSFileFormat As DRADANIX.clsLUBACSFileFormat
    Dim llngReturn As Integer
    Dim lstrBACSFileFormat As String = ""

    On Error GoTo PROC_ERR
    llngReturn = -1

    'Locate source Reason record
    For Each lobjSourceLUBACSFileFormat In vcolSourceLUBACSFileFormats.CollectionObj
      With lobjSourceLUBACSFileFormat
        If .PKLUBACSFileFormat = vlngSourceLUBACSFileFormat Then
          lstrBACSFileFormat = .BACSFileFormat
          WriteToFile("Identify Source PayFrequency", True, "[" & lstrBACSFileFormat & "]")
          Exit For
        End If
      End With
    Next lobjSourceLUBACSFileFormat

    'Locate target Reason record
    For Each lobjTargetLUBACSFileFormat In vcolTargetLUBACSFileFormats.CollectionObj
      With lobjTargetLUBACSFileFormat
        If .BACSFileFormat = lstrBACSFileFormat Then
          llngReturn = .PKLUBACSFileFormat
          WriteToFile("Identify Target LUBACSFileFormat", True, "[PKLUBACSFileFormat " & .PKLUBACSFileFormat & "]")
          Exit For
        End If
      End With
    Next lobjTargetLUBACSFileFormat

    If llngReturn <> -1 Then
      lblnOK = True
    Else
      lblnOK = False
    End If

    'tidy up and exit
PROC_EXIT:
    lobjTargetLUBACSFileFormat = Nothing
    lobjSourceLUBACSFileFormat = Nothing
    rlngTargetPKLUBACSFileFormat = llngReturn
    IdentifyTargetLUBACSFileFormatsPK = lblnOK
    Exit Function

    'the code for this function did not complete normally
    'for debug purposes goto the PROC_ERR for full reporting
    'otherwise just report PROC_ERR details and carry on
PROC_ERR:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.IdentifyTargetLUBACSFileFormatsPK"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Maps a source pay frequency key to the target entry with the same PayFrequency text. Returns
  ''' False and -1 when there is none.
  ''' </summary>
  Public Function IdentifyTargetLUPayFrequencyPK(ByVal vlngSourcePKLUPayFrequency As Integer, ByVal vcolSourceLUPayFrequencys As RALNOVEL.clsLUPayFrequencys, ByVal vcolTargetLUPayFrequencys As DRADANIX.clsLUPayFrequencys, ByRef rlngTargetPKLUPayFrequency As Integer) As Boolean

    'Locate target  record with same info as source record
    'Return Target PK value in TargetPK

    Dim lblnOK As Boolean
    Dim lobjSourceLUPayFrequency As RALNOVEL.clsLUPayFrequency
    Dim lobjTargetLUPayFrequency As DRADANIX.clsLUPayFrequency
    Dim llngReturn As Integer
    Dim lstrPayFrequency As String = ""

    On Error GoTo PROC_ERR
    llngReturn = -1

    'Locate source Reason record
    For Each lobjSourceLUPayFrequency In vcolSourceLUPayFrequencys.CollectionObj
      With lobjSourceLUPayFrequency
        If .PKLUPayFrequency = vlngSourcePKLUPayFrequency Then
          lstrPayFrequency = .PayFrequency
          WriteToFile("Identify Source PayFrequency", True, "[" & lstrPayFrequency & "]")
          Exit For
        End If
      End With
    Next lobjSourceLUPayFrequency

    'Locate target Reason record
    For Each lobjTargetLUPayFrequency In vcolTargetLUPayFrequencys.CollectionObj
      With lobjTargetLUPayFrequency
        If .PayFrequency = lstrPayFrequency Then
          llngReturn = .PKLUPayFrequency
          WriteToFile("Identify Target LUPayFrequency", True, "[PKLUPayFrequency " & .PKLUPayFrequency & "]")
          Exit For
        End If
      End With
    Next lobjTargetLUPayFrequency

    If llngReturn <> -1 Then
      lblnOK = True
    Else
      lblnOK = False
    End If

    'tidy up and exit
PROC_EXIT:
    lobjTargetLUPayFrequency = Nothing
    lobjSourceLUPayFrequency = Nothing
    rlngTargetPKLUPayFrequency = llngReturn
    IdentifyTargetLUPayFrequencyPK = lblnOK
    Exit Function

    'the code for this function did not complete normally
    'for debug purposes goto the PROC_ERR for full reporting
    'otherwise just report PROC_ERR details and carry on
PROC_ERR:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.IdentifyTargetLUPayFrequencyPK"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Maps a source pension fund key to the target fund with the same PensionFundName. Returns
  ''' False and -1 when there is none.
  ''' </summary>
  Public Function IdentifyTargetPensionFundPK(ByVal vlngSourcePKPensionFund As Integer, ByVal vcolSourcePensionFunds As RALNOVEL.clsPensionFunds, ByRef vcolTargetPensionFunds As DRADANIX.clsPensionFunds, ByRef rlngTargetPKPensionFund As Integer) As Boolean

    'Locate target  record with same info as source record
    'Return Target PK value in TargetPK

    Dim lblnOK As Boolean
    Dim lobjSourcePensionFund As RALNOVEL.clsPensionFund
    Dim lobjTargetPensionFund As DRADANIX.clsPensionFund
    Dim llngReturn As Integer
    Dim lstrPensionFundName As String = ""

    On Error GoTo PROC_ERR
    llngReturn = -1

    'Locate source Reason record
    For Each lobjSourcePensionFund In vcolSourcePensionFunds.CollectionObj
      With lobjSourcePensionFund
        If .PKPensionFund = vlngSourcePKPensionFund Then
          lstrPensionFundName = .PensionFundName
          WriteToFile("Identify Source PensionFund", True, "[" & lstrPensionFundName & "]")
          Exit For
        End If
      End With
    Next lobjSourcePensionFund

    'Locate target Reason record
    For Each lobjTargetPensionFund In vcolTargetPensionFunds.CollectionObj
      With lobjTargetPensionFund
        If .PensionFundName = lstrPensionFundName Then
          llngReturn = .PKPensionFund
          WriteToFile("Identify Target PensionFund", True, "[PKPensionFund " & .PKPensionFund & "]")
          Exit For
        End If
      End With
    Next lobjTargetPensionFund

    If llngReturn <> -1 Then
      lblnOK = True
    Else
      lblnOK = False
    End If

PROC_EXIT:
    lobjTargetPensionFund = Nothing
    lobjSourcePensionFund = Nothing
    rlngTargetPKPensionFund = llngReturn
    IdentifyTargetPensionFundPK = lblnOK
    Exit Function

PROC_ERR:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.IdentifyTargetPensionFundPK"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function


  ''' <summary>
  ''' Maps a source AE contact key to a target contact with the same surname and forename. Returns
  ''' False and -1 when there is none.
  ''' </summary>
  Public Function IdentifyTargetAEContactPK(ByVal vlngSourcePKAEContact As Integer, ByVal vcolSourceAEContacts As RALNOVEL.clsAEContacts, ByRef vcolTargetAEContacts As DRADANIX.clsAEContacts, ByRef rlngTargetPKAEContact As Integer) As Boolean

    'Locate target  record with same info as source record
    'Return Target PK value in TargetPK

    Dim lblnOK As Boolean
    Dim lobjSourceAEContact As RALNOVEL.clsAEContact
    Dim lobjTargetAEContact As DRADANIX.clsAEContact
    Dim llngReturn As Integer
    Dim lstrSurname As String = ""
    Dim lstrForename As String = ""

    On Error GoTo PROC_ERR
    llngReturn = -1

    'Locate source Reason record
    For Each lobjSourceAEContact In vcolSourceAEContacts.CollectionObj
      With lobjSourceAEContact
        If .PKAEContact = vlngSourcePKAEContact Then
          lstrSurname = .Surname
          lstrForename = .Forename
          WriteToFile("Identify Source AEContact", True, "[" & lstrSurname & " " & lstrForename & "]")
          Exit For
        End If
      End With
    Next lobjSourceAEContact

    'Locate target Reason record
    For Each lobjTargetAEContact In vcolTargetAEContacts.CollectionObj
      With lobjTargetAEContact
        ' Both names must match. Two target contacts sharing a full name resolve to whichever
        ' comes first in the collection.
        If (.Surname = lstrSurname) And (.Forename = lstrForename) Then
          llngReturn = .PKAEContact
          WriteToFile("Identify Target AEContact", True, "[PKAEContact " & .PKAEContact & "]")
          Exit For
        End If
      End With
    Next lobjTargetAEContact

    If llngReturn <> -1 Then
      lblnOK = True
    Else
      lblnOK = False
    End If

    'tidy up and exit
PROC_EXIT:
    lobjTargetAEContact = Nothing
    lobjSourceAEContact = Nothing
    rlngTargetPKAEContact = llngReturn
    IdentifyTargetAEContactPK = lblnOK
    Exit Function

    'the code for this function did not complete normally
    'for debug purposes goto the PROC_ERR for full reporting
    'otherwise just report PROC_ERR details and carry on
PROC_ERR:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.IdentifyTargetAEContactPK"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Maps a source AEO lookup key to the target entry whose description matches, ignoring case.
  ''' </summary>
  Public Function IdentifyLUAEORecord(ByVal vlngSourcePKLUAEO As Integer, ByVal vcolSourceLUAEOs As RALNOVEL.clsLUAEOs, ByVal vcolTargetLUAEOs As DRADANIX.clsLUAEOs, ByRef rlngTargetPKLUAEO As Integer) As Boolean

    'Locate target  record with same info as source record
    'Return Target PK value in TargetPK

    Dim lblnOK As Boolean
    Dim lobjSourceLUAEO As RALNOVEL.clsLUAEO
    Dim lobjTargetLUAEO As DRADANIX.clsLUAEO
    Dim llngReturn As Integer
    Dim lstrDescription As String = ""

    On Error GoTo PROC_ERR
    llngReturn = -1

    'Locate source LUAEO record
    For Each lobjSourceLUAEO In vcolSourceLUAEOs.CollectionObj
      With lobjSourceLUAEO
        If .PKLUAEO = vlngSourcePKLUAEO Then
          ' The description is upper-cased here and on the target side, so a change in case
          ' alone does not stop a match.
          lstrDescription = UCase(.Description)
          WriteToFile("Identify Source AEO", True, "[" & lstrDescription & "]")
          Exit For
        End If
      End With
    Next lobjSourceLUAEO

    'Locate target LUAEO record
    For Each lobjTargetLUAEO In vcolTargetLUAEOs.CollectionObj
      With lobjTargetLUAEO
        If UCase(.Description) = lstrDescription Then
          llngReturn = .PKLUAEO
          WriteToFile("Identify Target LUAEO", True, "[PKLUAEO " & .PKLUAEO & "]")
          Exit For
        End If
      End With
    Next lobjTargetLUAEO

    If llngReturn <> -1 Then
      lblnOK = True
    Else
      lblnOK = False
    End If

    'tidy up and exit
PROC_EXIT:
    lobjSourceLUAEO = Nothing
    rlngTargetPKLUAEO = llngReturn
    IdentifyLUAEORecord = lblnOK
    Exit Function

    'the code for this function did not complete normally
    'for debug purposes goto the PROC_ERR for full reporting
    'otherwise just report PROC_ERR details and carry on
PROC_ERR:
    With Err
      ' This check compares against My.Application.Info.Title, where the other functions use
      ' gobjGlobalData.ApplicationTitle.
      If UCase(.Source) = UCase(My.Application.Info.Title) Then
        .Source = "modProcessing.IdentifyLUAEORecord"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Maps a source addition or deduction key to a target one. The items arrive in plain
  ''' Collections and are bound to the typed loop variables as they are enumerated.
  ''' </summary>
  Public Function IdentifyTargetAddDedPK(ByVal vlngSourcePKAddDed As Integer, _
                                         ByVal vcolSourceAddDeds As Collection, _
                                         ByVal vcolTargetAddDeds As Collection, _
                                         ByRef rlngTargetPKAddDed As Integer) As Boolean

    'Locate target  record with same info as source record
    'Return Target PK value in TargetPK

    Dim lblnOK As Boolean
    Dim lobjSourceAddDed As RALNOVEL.clsAdditionDeduction
    Dim lobjTargetAddDed As DRADANIX.clsAdditionDeduction
    Dim llngReturn As Integer
    Dim lstrDescription As String = ""
    Dim lblnAddition As Boolean
    Dim lstrMessageHead As String
    Dim lstrMessageTail As String = ""

    On Error GoTo PROC_ERR
    llngReturn = -1

    'Locate source record
    For Each lobjSourceAddDed In vcolSourceAddDeds
      With lobjSourceAddDed
        If .PKAdditionDeduction = vlngSourcePKAddDed Then
          lstrDescription = .Description
          lblnAddition = .Addition

          ' The log captions are chosen here. If the source key is never found, lstrMessageTail
          ' stays empty and lblnAddition stays False.
          If lblnAddition = True Then
            lstrMessageHead = "Identify Source Addition"
            lstrMessageTail = "Identify Target Addition"
          Else
            lstrMessageHead = "Identify Source Deduction"
            lstrMessageTail = "Identify Target Deduction"
          End If

          WriteToFile(lstrMessageHead, True, "[" & lstrDescription & "]")
          Exit For
        End If
      End With
    Next lobjSourceAddDed

    'Locate target record
    For Each lobjTargetAddDed In vcolTargetAddDeds
      With lobjTargetAddDed
        ' Description and the Addition flag must both match, so an addition and a deduction
        ' sharing a description map to different target records.
        If (.Description = lstrDescription) And (.Addition = lblnAddition) Then
          llngReturn = .PKAdditionDeduction
          WriteToFile(lstrMessageTail, True, "[PKAddDed " & .PKAdditionDeduction & "]")
          Exit For
        End If
      End With
    Next lobjTargetAddDed

    If llngReturn <> -1 Then
      lblnOK = True
    Else
      lblnOK = False
    End If

    'tidy up and exit
PROC_EXIT:
    lobjTargetAddDed = Nothing
    ' Releasing the loop references here is the only cleanup; the collections belong to the
    ' caller and are left untouched.
    lobjSourceAddDed = Nothing
    rlngTargetPKAddDed = llngReturn
    IdentifyTargetAddDedPK = lblnOK
    Exit Function

    'the code for this function did not complete normally
    'for debug purposes goto the PROC_ERR for full reporting
    'otherwise just report PROC_ERR details and carry on
PROC_ERR:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.IdentifyTargetAddDedPK"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Maps a source pension scheme type key to a target key by exact description, first rewriting
  ''' retired COMP and COSR types onto current descriptions.
  ''' </summary>
  Public Function IdentifyTargetLUPensionSchemeTypePK(ByVal vlngSourcePKLUPensionSchemeType As Integer, _
                                                    ByVal vcolSourceLUPensionSchemeTypes As RALNOVEL.clsLUPensionSchemeTypes, _
                                                    ByVal vcolTargetLUPensionSchemeTypes As DRADANIX.clsLUPensionSchemeTypes, _
                                                    ByRef rlngTargetPKLUPensionSchemeType As Integer) As Boolean

    'Locate target  record with same info as source record
    'Return Target PK value in TargetPK

    Dim lblnOK As Boolean
    Dim lobjSourceLUPensionSchemeType As RALNOVEL.clsLUPensionSchemeType
    Dim lobjTargetLUPensionSchemeType As DRADANIX.clsLUPensionSchemeType
    Dim llngReturn As Integer
    Dim lstrDescription As String = ""

    On Error GoTo PROC_ERR
    llngReturn = -1

    Dim llngNoneID As Int64
    Const lstrLookForDescription As String = "B - (CISR) NOT C/out Salary Related"
    Dim llngSpecialID As Long
    For Each lobjSourceLUPensionSchemeType In vcolSourceLUPensionSchemeTypes.CollectionObj
      With lobjSourceLUPensionSchemeType
        If .Description = lstrLookForDescription Then
          llngSpecialID = .PKLUPensionSchemeType
          Exit For
        End If
      End With
    Next lobjSourceLUPensionSchemeType


    'Locate source LUAEO record
    For Each lobjSourceLUPensionSchemeType In vcolSourceLUPensionSchemeTypes.CollectionObj
      With lobjSourceLUPensionSchemeType
        ' There is no Exit For here, but the loop stops at the requested record, so the (None)
        ' key is only picked up if it comes before or at that record; otherwise it stays 0.
        If .Description = "(None)" Then
          llngNoneID = .PKLUPensionSchemeType
        End If
        If .PKLUPensionSchemeType = vlngSourcePKLUPensionSchemeType Then
          ' The COMP types C, D and E all map to the "(None)" description, so any of them
          ' resolves to whatever target entry is described as "(None)".
          If .Description = "C - (COMP) NI Rebate value only" Or _
          .Description = "D - (COMP) NI Rebate + addl contributions" Or _
          .Description = "E - (COMP) NI Rebate OR addl contributions" Then
            ' The target search below goes by lstrDescription alone, so this mapped text, not
            ' any key, decides the target record.
            lstrDescription = "(None)"
            WriteToFile(" changed from COMP scheme to 'None' ", False, "[" & .Description & "]")
          ' Type A (COSR) maps to B (CISR). The search then looks for the B description in the
          ' target list, not the A text.
          ElseIf .Description = "A - (COSR) C/out Salary Related" Then
            lstrDescription = "B - (CISR) NOT C/out Salary Related"
            WriteToFile(" changed from (COSR) to (CISR) ", False, "[" & .Description & "]")
          Else
            lstrDescription = .Description
            WriteToFile("Identify Source Pension Scheme Type", True, "[" & .Description & "]")
          End If
          Exit For
        End If
      End With
    Next lobjSourceLUPensionSchemeType

    'Locate target LUAEO record
    For Each lobjTargetLUPensionSchemeType In vcolTargetLUPensionSchemeTypes.CollectionObj
      With lobjTargetLUPensionSchemeType
        If .Description = lstrDescription Then
          llngReturn = .PKLUPensionSchemeType
          WriteToFile("Identify Target LUPensionSchemeType", True, "[PKLUPensionSchemeType " & .PKLUPensionSchemeType & "]")
          Exit For
        End If
      End With
    Next lobjTargetLUPensionSchemeType

    If llngReturn <> -1 Then
      lblnOK = True
    Else
      ' With no target match the out value is the source-side (None) key, not -1, while the
      ' function still returns False, so callers get a usable key even on failure.
      llngReturn = llngNoneID
      lblnOK = False
    End If

    'tidy up and exit
PROC_EXIT:
    lobjTargetLUPensionSchemeType = Nothing
    lobjSourceLUPensionSchemeType = Nothing
    rlngTargetPKLUPensionSchemeType = llngReturn
    IdentifyTargetLUPensionSchemeTypePK = lblnOK
    Exit Function

    'the code for this function did not complete normally
    'for debug purposes goto the PROC_ERR for full reporting
    'otherwise just report PROC_ERR details and carry on
PROC_ERR:
    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.IdentifyTargetLUPensionSchemeTypePK"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

End Module
