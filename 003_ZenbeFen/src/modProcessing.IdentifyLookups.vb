Option Strict Off
Option Explicit On

Partial Module modProcessing

  ''' <summary>
  ''' Finds the target-year contact whose surname, forename, telephone, fax and email all equal
  ''' the source contact's. If none does, it inserts a new target contact built from the source.
  ''' If the source PK is not in the source list, the five strings stay "", so only a target
  ''' contact with all five fields blank can match.
  ''' </summary>
  Public Function IdentifyTargetContactPK(ByVal vlngSourcePKContact As Integer,
                                        ByVal vcolSourceContacts As RALNOVEL.clsContacts,
                                        ByVal vcolTargetContacts As DRADANIX.clsContacts,
                                        ByRef rlngTargetPKContact As Integer) As Boolean

    'Purpose : Objective of this procedure is to identify the Target PK of the source contact.

    'Returns -----------

    'rlngTargetPKContact
    'IdentifyTargetContactPK:       True    -   PKContact
    '                               False   -   0. 

    'Inputs ------------

    'vlngSourcePKContact :          SourcePKContact passed in.
    'vcolSourceContacts  :          The source collection object.
    'vcolTargetContacts  :          The target collection object.


    'Amendment History -------------------------------------------------------
    'Date       Reason
    '19.03.07   Function created
    '12.05.16   Changed to a Function from Sub
    '-------------------------------------------------------------------------

    Dim objSourceContact As New RALNOVEL.clsContact
    Dim objSContact As RALNOVEL.clsContact

    Dim objTargetContact As New DRADANIX.clsContact

    Dim blnContact As Boolean

    Dim strSourceSurname As String
    Dim strSourceForename As String
    Dim strSourceTelephoneNumber As String
    Dim strSourceFaxNumber As String
    Dim strSourceEmail As String

    Dim lngTargetPKTitle As Integer
    Dim blnFound As Boolean

    strSourceSurname = ""
    strSourceForename = ""
    strSourceTelephoneNumber = ""
    strSourceFaxNumber = ""
    strSourceEmail = ""

    On Error GoTo ErrLabel

    ' -1 means not yet identified, and the final result is tested against it. A real PK is
    ' therefore expected never to be -1.
    rlngTargetPKContact = -1

    'Find source and target PK Contact.
    For Each objSContact In vcolSourceContacts.CollectionObj

      'Set up an easy reference to the source object.
      With objSContact

        ' Only the first source contact with this PK is used. Its details feed the target
        ' search, and the object itself feeds the copy if a new record is needed.
        If .PKContact = vlngSourcePKContact Then

          strSourceSurname = .Surname
          strSourceForename = .Forename
          strSourceTelephoneNumber = .TelephoneNumber
          strSourceFaxNumber = .FaxNumber
          strSourceEmail = .Email

          WriteToFile("Identify Source Contact",
                     True,
                     "[" & strSourceSurname & " " & strSourceForename & "]")

          objSourceContact = objSContact
          Exit For
        End If
      End With 'objSContact

    Next objSContact

    ' Stays True until a target contact matches, and True means a new contact must be inserted
    ' below.
    blnContact = True

    ' The first target contact that equals the source on all five fields wins. Later duplicates
    ' are never examined.
    For Each objTargetContact In vcolTargetContacts.CollectionObj

      With objTargetContact

        'If surname, forename, telephone, fax and email are the same then use the target contact.
        If .Surname = strSourceSurname And
             .Forename = strSourceForename And
             .TelephoneNumber = strSourceTelephoneNumber And
             .FaxNumber = strSourceFaxNumber And
             .Email = strSourceEmail Then

          Debug.Print("Surname: " & strSourceSurname & " : " & .Surname)
          Debug.Print("Forename: " & strSourceForename & " : " & .Forename)
          Debug.Print("telephone number: " & strSourceTelephoneNumber & " : " & .TelephoneNumber)
          Debug.Print("fax number: " & strSourceFaxNumber & " : " & .FaxNumber)
          Debug.Print("email: " & strSourceEmail & " :" & .Email)

          ' Clearing the flag here is what stops a second insert of a contact that already
          ' exists.
          blnContact = False
          rlngTargetPKContact = .PKContact

          WriteToFile("Identify Target Contact",
                       True,
                       "[PKContact " & .PKContact & "]")
          Exit For
        End If
      End With

    Next objTargetContact

    ' The creation path. The title is mapped first, because the source FKLUTitle is a key into
    ' the source-year title table and means nothing in the target year.
    If blnContact = True Then

      objTargetContact = New DRADANIX.clsContact

      'Map the Source to the Target.
      IdentifyTargetLUTitlePK(objSourceContact.FKLUTitle,
                            gobjGlobalData.SourceLUTitles,
                            gobjGlobalData.TargetLUTitles,
                            lngTargetPKTitle)

      CopySourceToTargetContact(objSourceContact, objTargetContact)
      ' Assigned after the copy, so the target-year title key is what gets stored, whatever the
      ' copy left in FKLUTitle. If the title has no target match, this is -1.
      objTargetContact.FKLUTitle = lngTargetPKTitle

      'Target Contact do not exist so create new record.
      InsertContactRecord(objTargetContact)
      ' Whatever PKContact holds after the insert is returned. If that is still -1, the function
      ' reports False.
      rlngTargetPKContact = objTargetContact.PKContact

    End If

    If rlngTargetPKContact <> -1 Then
      IdentifyTargetContactPK = True
    Else
      IdentifyTargetContactPK = False
    End If

    objTargetContact = Nothing
    objSContact = Nothing

    Exit Function

' Errors are re-raised to the caller, not handled. Source is renamed only when it is the
' application title, so errors raised inside called procedures keep their own source.
ErrLabel:

    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.IdentifyTargetContactPK"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Maps a source title key to the target title key by matching the Title text exactly. The
  ''' search reads gobjGlobalData.SourceLUTitles and TargetLUTitles after the two Select calls run
  ''' on every call.
  ''' </summary>
  Public Function IdentifyTargetLUTitlePK(ByVal vlngSourcePKLUTitle As Integer,
                                          ByVal vcolSourceLUTitles As RALNOVEL.clsLUTitles,
                                          ByVal vcolTargetLUTitles As DRADANIX.clsLUTitles,
                                          ByRef rlngTargetPKLUTitle As Integer) As Boolean

    'Purpose : Objective of this procedure is to identify the TargetPKLUTitle for the passed source PkLUTitle .

    'Returns -----------

    'rlngTargetPKLUTitle
    'IdentifyTargetLUTitlePK:   True    - Identified the PKLUTitle.
    '                           False   - PKLUTitle has not been set up.

    'Inputs ------------
    'vlngSourcePKLUTitle :      The PKLUTitle.
    'vcolSourceLUTitles  :      Collection Object.
    'vcolTargetLUTitles  :      Target Collection Object.


    'Amendment History -------------------------------------------------------
    'Date       Reason
    '14.03.07   Function created
    '12.05.16   Changed to a Function from Sub
    '-------------------------------------------------------------------------

    Dim objSourceLUTitle As RALNOVEL.clsLUTitle
    Dim objSLUTitle As RALNOVEL.clsLUTitle
    Dim objTargetLUTitle As DRADANIX.clsLUTitle
    Dim objLUTitle As DRADANIX.clsLUTitle
    Dim strDescription As String

    strDescription = ""

    On Error GoTo ErrLabel

    'Get the complete list of 15/16 Titles and their associated PKTitle.
    SelectSourceLUTitleRecords()

    'Get the complete list of 16/17 Titles and their associated PKTitle.
    SelectTargetLUTitleRecords()

    ' -1 is returned when no target title has the same text.
    rlngTargetPKLUTitle = -1

    'Find source and target PK LUTitle.
    For Each objSLUTitle In gobjGlobalData.SourceLUTitles.CollectionObj

      'Set up an easy reference to the source object.
      With objSLUTitle

        ' If the source key is absent, strDescription stays "". The match then succeeds only
        ' against a target title whose text is blank.
        If .PKLUTitle = vlngSourcePKLUTitle Then

          strDescription = .Title

          WriteToFile("Identify Source Title",
                     True,
                     "[" & strDescription & "]")

          Exit For
        End If
      End With

    Next objSLUTitle

    For Each objLUTitle In gobjGlobalData.TargetLUTitles.CollectionObj

      With objLUTitle

        If .Title = strDescription Then

          rlngTargetPKLUTitle = .PKLUTitle
          WriteToFile("Identify Target LUTitle",
                     True,
                     "[PKLUTitle " & .PKLUTitle & "]")

          Exit For
        End If
      End With

    Next objLUTitle

    If rlngTargetPKLUTitle <> -1 Then
      IdentifyTargetLUTitlePK = True
    Else
      IdentifyTargetLUTitlePK = False
    End If

    objLUTitle = Nothing
    objSLUTitle = Nothing

    Exit Function

ErrLabel:

    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.IdentifyTargetLUTitlePK"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Maps an earnings-order key by exact Description text, with one renamed type handled as an
  ''' alias.
  ''' </summary>
  Public Function IdentifyTargetLUAEOPK(ByVal vlngSourcePKLUAEO As Integer,
                                        ByVal vcolSourceLUAEOs As RALNOVEL.clsLUAEOs,
                                        ByVal vcolTargetLUAEOs As DRADANIX.clsLUAEOs,
                                        ByRef rlngTargetPKLUAEO As Integer) As Boolean

    'Purpose : Objective of this procedure is to identify the TargetPKLUAEO for the passed source PkLUAEO .

    'Returns -----------

    'rlngTargetPKLUAEO
    'IdentifyTargetLUAEOPK:   True    - Identified the PKLUAEO.
    '                         False   - PKLUAEO has not been set up.

    'Inputs ------------
    'vlngSourcePKLUAEO :      The PKLUAEO.
    'vcolSourceLUAEOs  :      Collection Object.
    'vcolTargetLUAEOs  :      Target Collection Object.


    'Amendment History -------------------------------------------------------
    'Date       Reason
    '20.04.07   Function created
    '12.05.16   Changed to a Function from Sub
    '-------------------------------------------------------------------------

    Dim objSourceLUAEO As RALNOVEL.clsLUAEO
    Dim objSLUAEO As RALNOVEL.clsLUAEO
    Dim objTargetLUAEO As DRADANIX.clsLUAEO
    Dim objLUAEO As DRADANIX.clsLUAEO
    Dim strDescription As String

    strDescription = ""

    On Error GoTo ErrLabel

    rlngTargetPKLUAEO = -1

    'Find source and target PK LUAEO.
    For Each objSLUAEO In vcolSourceLUAEOs.CollectionObj

      With objSLUAEO

        ' The first source entry with the key supplies the description. If none matches, "" is
        ' searched for in the target.
        If .PKLUAEO = vlngSourcePKLUAEO Then

          'If Source is not in the Target table then these should be removed before processing starts.
          strDescription = .Description

          WriteToFile("Identify Source AEO",
                       True,
                       "[" & strDescription & "]")
          Exit For
        End If
      End With

    Next objSLUAEO

    For Each objLUAEO In vcolTargetLUAEOs.CollectionObj

      With objLUAEO

        ' And binds tighter than Or, so this reads as an exact match, or (source is "DEO - Child
        ' Support Deduction from Earnings order" and target is "DEO 1993 or 2003 - Deduction
        ' from Earnings Order").
        If .Description = strDescription Or
               strDescription = "DEO - Child Support Deduction from Earnings order" And .Description = "DEO 1993 or 2003 - Deduction from Earnings Order" Then

          rlngTargetPKLUAEO = .PKLUAEO
          WriteToFile("Identify Target LUAEO",
                       True,
                       "[PKLUAEO " & .PKLUAEO & "]")
          Exit For
        End If
      End With

    Next objLUAEO

    If rlngTargetPKLUAEO <> -1 Then
      IdentifyTargetLUAEOPK = True
    Else
      IdentifyTargetLUAEOPK = False
    End If

    objLUAEO = Nothing
    objSLUAEO = Nothing

    Exit Function

ErrLabel:

    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.IdentifyTargetLUAEOPK "
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Company-level NI code mapping by exact NICode text. When nothing matches, it still hands
  ''' back the key of "A - NOT C/out Standard Rate" but returns False, so the caller can tell a
  ''' default from a match.
  ''' </summary>
  Public Function IdentifyTargetLUNICodePKForCompany(ByVal vlngSourcePKLUNICode As Integer,
                                             ByVal vcolSourceLUNICodes As RALNOVEL.clsLUNICodes,
                                             ByVal vcolTargetLUNICodes As DRADANIX.clsLUNICodes,
                                             ByRef rlngTargetPKLUNICode As Integer,
                                             ByVal vobjCompany As RALNOVEL.clsCompany) As Boolean

    'Purpose : Objective of this procedure is to identify the TargetPKLUNICode for the passed source PkLUNICode .

    'Returns -----------

    'rlngTargetPKLUNICode
    'IdentifyTargetLUNICodePK:  True    - Identified the PKLUNICode.
    '                           False   - PKLUNICode has not been set up.

    'Inputs ------------
    'vlngSourcePKLUNICode :     The PKLUNICode.
    'vcolSourceLUNICodes  :     Collection Object.
    'vcolTargetLUNICodes  :     Target Collection Object.
    'vobjCompany          :     Company Object.

    'Amendment History -------------------------------------------------------
    'Date       Reason
    '20.04.07   Function created
    '-------------------------------------------------------------------------

    Dim objSourceLUNICode As RALNOVEL.clsLUNICode
    Dim objSLUNICode As RALNOVEL.clsLUNICode
    Dim objTargetLUNICode As DRADANIX.clsLUNICode
    Dim objLUNICode As DRADANIX.clsLUNICode
    Dim strDescription As String
    Dim lngTargetPKLUNICode As Long

    strDescription = ""

    On Error GoTo ErrLabel

    rlngTargetPKLUNICode = -1

    'Find source and target PK LUNICode.
    For Each objSLUNICode In vcolSourceLUNICodes.CollectionObj

      With objSLUNICode

        ' There is no Exit For, so if several source entries share the key, the last one's
        ' NICode is used.
        If .PKLUNICode = vlngSourcePKLUNICode Then

          strDescription = .NICode

        End If
      End With

    Next objSLUNICode

    For Each objLUNICode In vcolTargetLUNICodes.CollectionObj

      With objLUNICode

        ' Remembered on every pass. The loop only runs to the end when there is no exact match,
        ' so the default is found wherever it sits in the list.
        If .NICode = "A - NOT C/out Standard Rate" Then
          lngTargetPKLUNICode = .PKLUNICode
        End If
        If .NICode = strDescription Then

          rlngTargetPKLUNICode = .PKLUNICode
          WriteToFile("Identify Target LUNICode",
                       True,
                       "[PKLUNICode " & .PKLUNICode & "]")
          Exit For
        End If
      End With

    Next objLUNICode

    If rlngTargetPKLUNICode <> -1 Then
      IdentifyTargetLUNICodePKForCompany = True
    Else
      ' If "A - NOT C/out Standard Rate" is absent too, lngTargetPKLUNICode is still 0, and 0 is
      ' returned with False.
      rlngTargetPKLUNICode = lngTargetPKLUNICode
      IdentifyTargetLUNICodePKForCompany = False
    End If

    objLUNICode = Nothing
    objSLUNICode = Nothing

    Exit Function

ErrLabel:

    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.IdentifyTargetLUNICodePK"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  Public Function IdentifyTargetLUNICodePK(ByVal vlngSourcePKLUNICode As Integer,
                                           ByVal vcolSourceLUNICodes As RALNOVEL.clsLUNICodes,
                                           ByVal vcolTargetLUNICodes As DRADANIX.clsLUNICodes,
                                           ByRef rlngTargetPKLUNICode As Integer,
                                           ByVal vobjEmployee As RALNOVEL.clsEmployee) As Boolean

    'Purpose : Objective of this procedure is to identify the TargetPKLUNICode for the passed source PkLUNICode .

    'Returns -----------

    'rlngTargetPKLUNICode
    'IdentifyTargetLUNICodePK:  True    - Identified the PKLUNICode.
    '                           False   - PKLUNICode has not been set up.

    'Inputs ------------
    'vlngSourcePKLUNICode :     The PKLUNICode.
    'vcolSourceLUNICodes  :     Collection Object.
    'vcolTargetLUNICodes  :     Target Collection Object.
    'vobjEmployee         :     Employee Object - required to identify the employee in the log

    'Amendment History -------------------------------------------------------
    'Date       Reason
    '20.04.07   Function created
    '-------------------------------------------------------------------------

    Dim objSourceLUNICode As RALNOVEL.clsLUNICode
    Dim objSLUNICode As RALNOVEL.clsLUNICode
    Dim objTargetLUNICode As DRADANIX.clsLUNICode
    Dim objLUNICode As DRADANIX.clsLUNICode
    Dim strDescription As String

    strDescription = ""

    On Error GoTo ErrLabel

    rlngTargetPKLUNICode = -1

    'Find source and target PK LUNICode.
    For Each objSLUNICode In vcolSourceLUNICodes.CollectionObj

      With objSLUNICode

        ' NICode must be at least one character long for the Substring tests below. An empty
        ' code raises an error, which goes to ErrLabel and is re-raised.
        If .PKLUNICode = vlngSourcePKLUNICode Then

          'It is necessary to allow for the change in NI code
          If .NICode = "F - (COMP) C/out Standard Rate" Then

            strDescription = "A - NOT C/out Standard Rate"
            WriteToFile("", True, "")
            WriteToFile(vobjEmployee.StaffNo & " " & vobjEmployee.Forenames & " " & vobjEmployee.Surname, False, "[NI letter changed from F - (COMP) C/out Standard Rate to A - NOT C/out Standard Rate]")

          ElseIf .NICode = "G - (COMP) C/out Reduced Rate" Then

            strDescription = "B - NOT C/out Reduced Rate"

            WriteToFile("", True, "")
            WriteToFile(vobjEmployee.StaffNo & " " & vobjEmployee.Forenames & " " & vobjEmployee.Surname, False, "[NI letter changed from G - (COMP) C/out Reduced Rate  to B - NOT C/out Reduced Rate]")

          ElseIf .NICode = "S - (COMP) C/out Deferred Rate" Then

            strDescription = "J - NOT C/out Deferred Rate"

            WriteToFile("", True, "")
            WriteToFile(vobjEmployee.StaffNo & " " & vobjEmployee.Forenames & " " & vobjEmployee.Surname, False, "[NI letter changed from S - (COMP) C/out Deferred Rate to J - NOT C/out Deferred Rate]")

          ' This tests only the first letter, so every code starting with "I" becomes "M - NOT
          ' C/out U21 Standard Rate", whatever its full text. The log message shows one fixed
          ' wording regardless.
          ElseIf .NICode.Substring(0, 1) = "I" Then

            strDescription = "M - NOT C/out U21 Standard Rate"

            WriteToFile("", True, "")
            WriteToFile(vobjEmployee.StaffNo & " " & vobjEmployee.Forenames & " " & vobjEmployee.Surname, False, "[NI letter changed from  I - (COSR) U21 Standard Rate to M - NOT C/out U21 Standard Rate]")

          ' As with "I", any code starting with "K" is rewritten. This branch is reached only
          ' after the exact F, G and S tests have failed.
          ElseIf .NICode.Substring(0, 1) = "K" Then

            strDescription = "Z - NOT C/out U21 Deferred Rate"

            WriteToFile("", True, "")
            WriteToFile(vobjEmployee.StaffNo & " " & vobjEmployee.Forenames & " " & vobjEmployee.Surname, False, "[NI letter changed from K - (COSR) U21 Deferred Rate to Z - NOT C/out U21 Deferred Rate]")

          Else
            strDescription = .NICode
          End If

          WriteToFile("Identify Source NICode",
                     True,
                     "[" & strDescription & "]")

          ' Tested on the rewritten description. For example, a source "S - (COMP) C/out
          ' Deferred Rate" has already become "J - NOT C/out Deferred Rate" here, so it is still
          ' reported as deferred.
          If strDescription = "J - NOT C/out Deferred Rate" Or
             strDescription = "L - (COSR) C/out Deferred Rate" Or
             strDescription = "S - (COMP) C/out Deferred Rate" Then

            WriteToFile("", True, "")
            WriteToFile("Employee has a deferred NI code",
                       False,
                       "[" & MakeSourceEmployeeIdentification(vobjEmployee) & "]")

          End If

          ' Only the first source entry with the key is used.
          Exit For

        End If
      End With

    Next objSLUNICode

    For Each objLUNICode In vcolTargetLUNICodes.CollectionObj

      With objLUNICode

        ' An empty description means the source key was not found. No target is then matched,
        ' and the result is False with -1. The guard also keeps Substring off an empty string.
        If strDescription <> "" Then

          ' The first target code with the same first letter wins. For example, "A - NOT C/out
          ' Standard Rate" matches whichever target code starting with "A" comes first in the
          ' collection.
          If .NICode.Substring(0, 1) = strDescription.Substring(0, 1) Then

            rlngTargetPKLUNICode = .PKLUNICode
            WriteToFile("Identify Target LUNICode",
                         True,
                         "[PKLUNICode " & .PKLUNICode & "]")
            Exit For

          ElseIf .NICode = "C - Employer Only Rate" And
                  strDescription = "C - NOT C/out Employer Only Rate" Then

            rlngTargetPKLUNICode = .PKLUNICode
            WriteToFile("Identify Target LUNICode",
                         True,
                         "[PKLUNICode " & .PKLUNICode & "]")
            Exit For
          End If
        End If
      End With

    Next objLUNICode

    If rlngTargetPKLUNICode <> -1 Then
      IdentifyTargetLUNICodePK = True
    Else
      IdentifyTargetLUNICodePK = False
    End If

    objLUNICode = Nothing
    objSLUNICode = Nothing

    Exit Function

ErrLabel:

    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.IdentifyTargetLUNICodePK"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Maps a payroll status key by exact PayrollStatus text. -1 is returned when the text is not
  ''' in the target list.
  ''' </summary>
  Public Function IdentifyTargetLUPayrollStatusPK(ByVal vlngSourcePKLUPayrollStatus As Integer,
                                                ByVal vcolSourceLUPayrollStatuss As RALNOVEL.clsLUPayrollStatuss,
                                                ByVal vcolTargetLUPayrollStatuss As DRADANIX.clsLUPayrollStatuss,
                                                ByRef rlngTargetPKLUPayrollStatus As Integer) As Boolean

    'Purpose : Objective of this procedure is to identify the TargetPKLUPayrollStatus for the passed source PkLUPayrollStatus .

    'Returns -----------

    'rlngTargetPKLUPayrollStatus
    'IdentifyTargetLUPayrollStatusPK:   True    - Identified the PKLUPayrollStatus.
    '                                   False   - PKLUPayrollStatus has not been set up.

    'Inputs ------------
    'vlngSourcePKLUPayrollStatus :      The PKLUPayrollStatus.
    'vcolSourceLUPayrollStatuss  :      Collection Object.
    'vcolTargetLUPayrollStatuss  :      Target Collection Object.


    'Amendment History -------------------------------------------------------
    'Date       Reason
    '18.03.07   Function created
    '12.05.16   Changed to a Function from Sub
    '-------------------------------------------------------------------------

    Dim objSourceLUPayrollStatus As RALNOVEL.clsLUPayrollStatus
    Dim objSLUPayrollStatus As RALNOVEL.clsLUPayrollStatus
    Dim objTargetLUPayrollStatus As DRADANIX.clsLUPayrollStatus
    Dim objLUPayrollStatus As DRADANIX.clsLUPayrollStatus
    Dim strDescription As String

    strDescription = ""

    On Error GoTo ErrLabel

    rlngTargetPKLUPayrollStatus = -1

    'Find source and target PK LUPayrollStatus.
    For Each objSLUPayrollStatus In vcolSourceLUPayrollStatuss.CollectionObj

      With objSLUPayrollStatus

        ' The first source entry with the key is used. If none matches, "" is searched for,
        ' which matches only a blank target status.
        If .PKLUPayrollStatus = vlngSourcePKLUPayrollStatus Then

          'If Source is not in the Target table then these should be removed before processing starts.
          strDescription = .PayrollStatus

          WriteToFile("Identify Source PayrollStatus",
                       True,
                       "[" & strDescription & "]")
          Exit For
        End If
      End With

    Next objSLUPayrollStatus

    For Each objLUPayrollStatus In vcolTargetLUPayrollStatuss.CollectionObj

      With objLUPayrollStatus

        If .PayrollStatus = strDescription Then

          rlngTargetPKLUPayrollStatus = .PKLUPayrollStatus
          WriteToFile("Identify Target LUPayrollStatus",
                       True,
                       "[PKLUPayrollStatus " & .PKLUPayrollStatus & "]")
          Exit For
        End If
      End With

    Next objLUPayrollStatus

    If rlngTargetPKLUPayrollStatus <> -1 Then
      IdentifyTargetLUPayrollStatusPK = True
    Else
      IdentifyTargetLUPayrollStatusPK = False
    End If

    objLUPayrollStatus = Nothing
    objSLUPayrollStatus = Nothing

    Exit Function

ErrLabel:

    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.IdentifyTargetLUPayrollStatusPK"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Maps a payment method key by exact text. When nothing matches, it returns False but hands
  ''' back the key of the target "Cash" method, or 0 if there is no "Cash".
  ''' </summary>
  Public Function IdentifyTargetLUPaymentMethodPK(ByVal vlngSourcePKLUPaymentMethod As Integer,
                                                ByVal vcolSourceLUPaymentMethods As RALNOVEL.clsLUPaymentMethods,
                                                ByVal vcolTargetLUPaymentMethods As DRADANIX.clsLUPaymentMethods,
                                                ByRef rlngTargetPKLUPaymentMethod As Integer,
                                                ByVal vblnEmployeePM As Boolean) As Boolean

    'Purpose : Objective of this procedure is to identify the TargetPKLUPaymentMethod for the passed source PkLUPaymentMethod .

    'Returns -----------

    'rlngTargetPKLUPaymentMethod
    'IdentifyTargetLUPaymentMethodPK:   True    - Identified the PKLUPaymentMethod.
    '                                   False   - PKLUPaymentMethod has not been set up.

    'Inputs ------------
    'vlngSourcePKLUPaymentMethod :      The PKLUPaymentMethod.
    'vcolSourceLUPaymentMethods  :      Collection Object.
    'vcolTargetLUPaymentMethods  :      Target Collection Object.


    'Amendment History -------------------------------------------------------
    'Date       Reason
    '07.05.07   Function created
    '-------------------------------------------------------------------------

    Dim objSourceLUPaymentMethod As RALNOVEL.clsLUPaymentMethod
    Dim objSLUPaymentMethod As RALNOVEL.clsLUPaymentMethod
    Dim objTargetLUPaymentMethod As DRADANIX.clsLUPaymentMethod
    Dim objLUPaymentMethod As DRADANIX.clsLUPaymentMethod
    Dim strDescription As String
    Dim lngTargetPKLUPM As Long

    strDescription = ""

    On Error GoTo ErrLabel

    rlngTargetPKLUPaymentMethod = -1

    'Find source and target PK LUPaymentMethod.
    For Each objSLUPaymentMethod In vcolSourceLUPaymentMethods.CollectionObj

      With objSLUPaymentMethod

        If .PKLUPaymentMethod = vlngSourcePKLUPaymentMethod Then

          'If Source is not in the Target table then these should be removed before processing starts.
          strDescription = .PaymentMethod
          WriteToFile("Identify Source PaymentMethod",
                     True,
                     "[" & strDescription & "]")
          Exit For
        End If
      End With

    Next objSLUPaymentMethod

    ' The "Cash" test comes after the match test. When the source method is itself "Cash", the
    ' exact match exits first and yields the same key.
    For Each objLUPaymentMethod In vcolTargetLUPaymentMethods.CollectionObj

      With objLUPaymentMethod

        If .PaymentMethod = strDescription Then

          rlngTargetPKLUPaymentMethod = .PKLUPaymentMethod
          WriteToFile("Identify Target LUPaymentMethod",
                     True,
                     "[PKLUPaymentMethod " & .PKLUPaymentMethod & "]")
          Exit For
        End If

        ' Only needed when the loop finishes without a match. In that case every entry is
        ' visited, so "Cash" is found wherever it appears.
        If .PaymentMethod = "Cash" Then

          lngTargetPKLUPM = .PKLUPaymentMethod

        End If

      End With

    Next objLUPaymentMethod

    If rlngTargetPKLUPaymentMethod <> -1 Then
      IdentifyTargetLUPaymentMethodPK = True
    Else
      IdentifyTargetLUPaymentMethodPK = False
      ' Set after the False result is decided, so a fallback key never turns the result into
      ' True.
      rlngTargetPKLUPaymentMethod = lngTargetPKLUPM
    End If

    objLUPaymentMethod = Nothing
    objSLUPaymentMethod = Nothing

    Exit Function

ErrLabel:

    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.IdentifyTargetLUPaymentMethodPK"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

  ''' <summary>
  ''' Maps a pension name key by exact VPDBName text. -1 is returned when the name is not in the
  ''' target list.
  ''' </summary>
  Public Function IdentifyTargetLUVPDBNamePK(ByVal vlngSourcePKLUVPDBName As Integer,
                                           ByVal vcolSourceLUVPDBNames As RALNOVEL.clsLUVPDBNames,
                                           ByVal vcolTargetLUVPDBNames As DRADANIX.clsLUVPDBNames,
                                           ByRef rlngTargetPKLUVPDBName As Integer) As Boolean

    'Purpose : Objective of this procedure is to identify the TargetPKLUVPDBName for the passed source PkLUVPDBName .

    'Returns -----------

    'rlngTargetPKLUVPDBName
    'IdentifyTargetLUVPDBNamePK:    True    - Identified the PKLUVPDBName.
    '                               False   - PKLUVPDBName has not been set up.

    'Inputs ------------
    'vlngSourcePKLUVPDBName :       The PKLUVPDBName.
    'vcolSourceLUVPDBNames  :       Collection Object.
    'vcolTargetLUVPDBNames  :       Target Collection Object.


    'Amendment History -------------------------------------------------------
    'Date       Reason
    '07.03.08   Function created
    '12.05.16   Changed to a Function from Sub
    '-------------------------------------------------------------------------

    Dim objSourceLUVPDBName As RALNOVEL.clsLUVPDBName
    Dim objSLUVPDBName As RALNOVEL.clsLUVPDBName
    Dim objTargetLUVPDBName As DRADANIX.clsLUVPDBName
    Dim objLUVPDBName As DRADANIX.clsLUVPDBName
    Dim strDescription As String

    strDescription = ""

    On Error GoTo ErrLabel

    rlngTargetPKLUVPDBName = -1

    'Find source and target PK LUVPDBName.
    For Each objSLUVPDBName In vcolSourceLUVPDBNames.CollectionObj

      With objSLUVPDBName

        ' The first source entry with the key is used. If none matches, "" is searched for in
        ' the target.
        If .PKLUVPDBName = vlngSourcePKLUVPDBName Then

          'If Source is not in the Target table then these should be removed before processing starts.
          strDescription = .VPDBName
          WriteToFile("Identify Source VPDBName",
                     True,
                     "[" & strDescription & "]")
          Exit For
        End If
      End With

    Next objSLUVPDBName

    For Each objLUVPDBName In vcolTargetLUVPDBNames.CollectionObj

      With objLUVPDBName

        ' The first target with identical text wins, so duplicated names resolve to the earlier
        ' entry in the collection.
        If .VPDBName = strDescription Then

          rlngTargetPKLUVPDBName = .PKLUVPDBName
          WriteToFile("Identify Target LUVPDBName",
                     True,
                     "[PKLUVPDBName " & .PKLUVPDBName & "]")
          Exit For
        End If
      End With

    Next objLUVPDBName

    If rlngTargetPKLUVPDBName <> -1 Then
      IdentifyTargetLUVPDBNamePK = True
    Else
      IdentifyTargetLUVPDBNamePK = False
    End If

    objLUVPDBName = Nothing
    objSLUVPDBName = Nothing

    Exit Function

ErrLabel:

    With Err
      If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
        .Source = "modProcessing.IdentifyTargetLUVPDBNamePK"
      End If
      .Raise(Err.Number, .Source, Err.Description)
    End With

  End Function

End Module
