' Maps a record from one collection family (RALNOVEL) to the matching record in another (DRADANIX)
' and returns the target primary key through a ByRef argument. Most functions do two passes: find
' the source record by its primary key and read a natural key such as a name, number or
' description, then find the first target record whose same field is equal. Each function sets the
' output key to -1 before searching and returns True only when it has been replaced, so callers
' must check the Boolean and not assume the key is valid. Matches are written to the log through
' WriteToFile, and errors are re-raised to the caller.
Partial Module modProcessing

    ''' <summary>
    ''' Finds a pension fund by converting each record's PensionFundName to a Date and comparing it
    ''' with vdtmPensionFundName, using one collection only. For example, a fund whose name converts
    ''' to the same date as the argument gives back its PKPensionFund and True. If nothing matches,
    ''' it returns False with rlngPKPensionFund left at -1 and writes nothing to the log.
    ''' </summary>
    Public Function IdentifyPensionFundRecord(ByVal vdtmPensionFundName As Date, _
                                              ByVal vcolPensionFunds As RALNOVEL.clsPensionFunds, _
                                              ByRef rlngPKPensionFund As Integer) As Boolean

        ' Any runtime error, including a failed date conversion, jumps to ErrHandler, which
        ' re-raises it. No error is swallowed here.
        On Error GoTo ErrHandler

        Dim blnReturn As Boolean
        Dim intCount As Integer
        Dim objPensionFund As RALNOVEL.clsPensionFund

        ' -1 is the not-found value the caller sees when the loop ends without a match. A real
        ' fund key of -1 could not be told apart from a miss.
        rlngPKPensionFund = -1
        ' The collection is walked by 1-based index from 1 to Count. An empty collection skips the
        ' loop, and the function returns False.
        For intCount = 1 To vcolPensionFunds.Count
            objPensionFund = vcolPensionFunds.Item(intCount)
            With objPensionFund
                ' CDate runs on every name visited until a match is found. A name that is not a
                ' valid date raises an error here and ends the search through ErrHandler, so later
                ' funds are never checked.
                If CDate(.PensionFundName) = vdtmPensionFundName Then
                    rlngPKPensionFund = .PKPensionFund
                    blnReturn = True
                    ' The log gets the key only after it has been stored in the ByRef argument.
                    ' The first matching fund wins, and Exit For skips any later duplicates.
                    WriteToFile("Identify Pension Fund [" & vdtmPensionFundName & "]", blnReturn, "[PensionFundPK " & rlngPKPensionFund & "]")
                    Exit For
                End If
            End With
            objPensionFund = Nothing
        Next intCount

TidyAndExit:
        ' The normal path reaches this line after the loop. The error path never does, because
        ' ErrHandler raises again before the function can return a value.
        IdentifyPensionFundRecord = blnReturn

        Exit Function

' The same handler pattern is used in every function in this module. It keeps the error number and
' description but makes the source more specific.
ErrHandler:
        With Err()
            ' Errors whose Source is the application title, compared without regard to case, are
            ' relabelled with this procedure's name so the log shows where they occurred. Errors
            ' from other sources keep their original Source.
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyPensionFundRecord"
            End If
            ' Raising from inside the handler passes the error to the caller. Cleanup and the
            ' return value are skipped on this path.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Two-pass lookup keyed on department name. Pass one turns vlngSourcePKDepartment into a
    ''' DepartmentName, and pass two finds the first target department with that name. For example,
    ''' source PK 7 named "Finance" and a target "Finance" with PK 12 give rlngTargetPKDepartment =
    ''' 12 and True.
    ''' </summary>
    Public Function IdentifyTargetDepartmentPK(ByVal vlngSourcePKDepartment As Integer, _
                                               ByVal vcolSourceDepartments As RALNOVEL.clsDepartments, _
                                               ByVal vcolTargetDepartments As DRADANIX.clsDepartments, _
                                               ByRef rlngTargetPKDepartment As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim blnReturn As Boolean
        Dim objDepartment As RALNOVEL.clsDepartment
        Dim objTaxDepartment As DRADANIX.clsDepartment
        ' Starts empty so it has a defined value when no source department has the requested key.
        ' In that case, pass two looks for a target department whose name equals an empty string.
        Dim strDepartment As String = ""

        'Set a default value for the target department primary key.
        rlngTargetPKDepartment = -1

        'Get the department name of the 'source' department record.
        For Each objDepartment In vcolSourceDepartments.CollectionObj
            With objDepartment
                ' The first source department with this key supplies the name. Duplicated keys in
                ' the source collection are not detected.
                If .PKDepartment = vlngSourcePKDepartment Then
                    strDepartment = .DepartmentName
                    WriteToFile("Identify Source Department", True, "[" & strDepartment & "]")
                    Exit For
                End If
            End With
        Next

        'Get the department primary key of the 'target' department record with the same name.
        For Each objTaxDepartment In vcolTargetDepartments.CollectionObj
            With objTaxDepartment
                ' Names are compared with the VB = operator, so the project's Option Compare
                ' setting decides whether case matters. The first equal name wins.
                If .DepartmentName = strDepartment Then
                    rlngTargetPKDepartment = .PKDepartment
                    WriteToFile("Identify Target Department", True, "[PKDepartment " & .PKDepartment & "]")
                    Exit For
                End If
            End With
        Next

        ' Success is decided only by the sentinel having changed. This covers both a missing
        ' source key and a name with no target counterpart.
        If Not rlngTargetPKDepartment = -1 Then blnReturn = True

ResumeHere:

        ' Releases the loop references before returning. This runs only on the normal path,
        ' because the error path leaves through Raise.
        objTaxDepartment = Nothing
        objDepartment = Nothing

        'Return the result back to the calling procedure.
        IdentifyTargetDepartmentPK = blnReturn

        Exit Function

' Same relabel-and-reraise handler as the other functions, tagged with this procedure's name.
ErrHandler:
        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyTargetDepartmentPK"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same two-pass pattern as the department lookup, but keyed on BankAccountNo. Unlike the other
    ''' lookups, it logs only the target match and writes nothing when the source account is found.
    ''' </summary>
    Public Function IdentifyTargetBankAccountPK(ByVal vlngSourcePKBankAccount As Integer, _
                                               ByVal vcolSourceBankAccounts As RALNOVEL.clsBankAccounts, _
                                               ByVal vcolTargetBankAccounts As DRADANIX.clsBankAccounts, _
                                               ByRef rlngTargetPKBankAccount As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim blnReturn As Boolean
        Dim objBankAccount As RALNOVEL.clsBankAccount
        Dim objBankAccountTarget As DRADANIX.clsBankAccount
        ' If no source account has the requested key, this stays empty, and a target account with
        ' an empty BankAccountNo would be matched.
        Dim strBankAccount As String = ""

        'Set a default value for the target Bank Account primary key.
        rlngTargetPKBankAccount = -1

        'Get the bank account number of the 'source' Bank Account record.
        For Each objBankAccount In vcolSourceBankAccounts.CollectionObj
            With objBankAccount
                If .PKBankAccount = vlngSourcePKBankAccount Then
                    strBankAccount = .BankAccountNo
                    Exit For
                End If
            End With
        Next

        'Get the Bank Account primary key of the 'target' bank account record with the same account number.
        For Each objBankAccountTarget In vcolTargetBankAccounts.CollectionObj
            With objBankAccountTarget
                ' Account numbers must be equal under the VB = operator. Formatting differences
                ' such as spaces make the accounts fail to match, and the function returns False.
                If .BankAccountNo = strBankAccount Then
                    rlngTargetPKBankAccount = .PKBankAccount
                    WriteToFile("Identify Target BankAccount", True, "[PKBankAccount " & .PKBankAccount & "]")
                    Exit For
                End If
            End With
        Next

        ' True only when a target account was found. A missing source key and an unmatched number
        ' both leave -1.
        If Not rlngTargetPKBankAccount = -1 Then blnReturn = True

ResumeHere:

        objBankAccountTarget = Nothing
        objBankAccount = Nothing

        'Return the result back to the calling procedure.
        IdentifyTargetBankAccountPK = blnReturn

        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyTargetBankAccountPK"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Maps a beneficiary type by its BeneficiaryType text. It follows the same two passes,
    ''' sentinel and logging as the department lookup.
    ''' </summary>
    Public Function IdentifyTargetBeneficiaryTypePK(ByVal vlngSourcePKBeneficiaryType As Integer, _
                                               ByVal vcolSourceBeneficiaryTypes As RALNOVEL.clsBeneficiaryTypes, _
                                               ByVal vcolTargetBeneficiaryTypes As DRADANIX.clsBeneficiaryTypes, _
                                               ByRef rlngTargetPKBeneficiaryType As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim blnReturn As Boolean
        Dim objBeneficiaryType As RALNOVEL.clsBeneficiaryType
        Dim objTargetBeneficiaryType As DRADANIX.clsBeneficiaryType
        ' Stays empty when the source key is absent, so only a target type with empty text could
        ' then match.
        Dim strBeneficiaryType As String = ""

        'Set a default value for the target Beneficiary Type primary key.
        rlngTargetPKBeneficiaryType = -1

        'Get the beneficiary type of the 'source' Beneficiary Type record.
        For Each objBeneficiaryType In vcolSourceBeneficiaryTypes.CollectionObj
            With objBeneficiaryType
                If .PKBeneficiaryType = vlngSourcePKBeneficiaryType Then
                    strBeneficiaryType = .BeneficiaryType
                    WriteToFile("Identify Source BeneficiaryType", True, "[" & strBeneficiaryType & "]")
                    Exit For
                End If
            End With
        Next

        'Get the Beneficiary Type primary key of the 'target' Beneficiary Type record with the same name.
        For Each objTargetBeneficiaryType In vcolTargetBeneficiaryTypes.CollectionObj
            With objTargetBeneficiaryType
                ' The first target type with equal text supplies the key. Later target types with
                ' the same text are never reached.
                If .BeneficiaryType = strBeneficiaryType Then
                    rlngTargetPKBeneficiaryType = .PKBeneficiaryType
                    WriteToFile("Identify Target BeneficiaryType", True, "[PKBeneficiaryType " & .PKBeneficiaryType & "]")
                    Exit For
                End If
            End With
        Next

        If Not rlngTargetPKBeneficiaryType = -1 Then blnReturn = True

ResumeHere:

        objTargetBeneficiaryType = Nothing
        objBeneficiaryType = Nothing

        'Return the result back to the calling procedure.
        IdentifyTargetBeneficiaryTypePK = blnReturn

        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyTargetBeneficiaryTypePK"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Maps a division by DivisionName, using the same two-pass search and the -1 sentinel as the
    ''' other lookups.
    ''' </summary>
    Public Function IdentifyTargetDivisionPK(ByVal vlngSourcePKDivision As Integer, _
                                               ByVal vcolSourceDivisions As RALNOVEL.clsDivisions, _
                                               ByVal vcolTargetDivisions As DRADANIX.clsDivisions, _
                                               ByRef rlngTargetPKDivision As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim blnReturn As Boolean
        Dim objDivision As RALNOVEL.clsDivision
        Dim objTargetDivision As DRADANIX.clsDivision
        Dim strDivision As String = ""

        'Set a default value for the target Division primary key.
        rlngTargetPKDivision = -1

        'Get the division name of the 'source' Division record.
        For Each objDivision In vcolSourceDivisions.CollectionObj
            With objDivision
                If .PKDivision = vlngSourcePKDivision Then
                    strDivision = .DivisionName
                    WriteToFile("Identify Source Division", True, "[" & strDivision & "]")
                    Exit For
                End If
            End With
        Next

        'Get the Division primary key of the 'target' Division record with the same name.
        For Each objTargetDivision In vcolTargetDivisions.CollectionObj
            With objTargetDivision
                ' The comparison uses only the name. Two target divisions with the same name
                ' resolve to the first one in collection order.
                If .DivisionName = strDivision Then
                    rlngTargetPKDivision = .PKDivision
                    WriteToFile("Identify Target Division", True, "[PKDivision " & .PKDivision & "]")
                    Exit For
                End If
            End With
        Next

        ' A miss in either pass leaves -1 and returns False.
        If Not rlngTargetPKDivision = -1 Then blnReturn = True

ResumeHere:

        objTargetDivision = Nothing
        objDivision = Nothing

        'Return the result back to the calling procedure.
        IdentifyTargetDivisionPK = blnReturn

        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyTargetDivisionPK"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Maps a tax year lookup record by its TaxYear value. Unlike most functions here, the name has
    ''' no PK suffix, but it still returns the target primary key through rlngTargetPKLUTaxYear.
    ''' </summary>
    Public Function IdentifyTargetLUTaxYear(ByVal vlngSourcePKLUTaxYear As Integer, _
                                           ByVal vcolSourceLUTaxYears As RALNOVEL.clsLUTaxYears, _
                                           ByVal vcolTargetLUTaxYears As DRADANIX.clsLUTaxYears, _
                                           ByRef rlngTargetPKLUTaxYear As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim blnReturn As Boolean
        Dim objLUTaxYear As RALNOVEL.clsLUTaxYear
        Dim objTargetLUTaxYear As DRADANIX.clsLUTaxYear
        ' TaxYear from the source record is held as a String. The target's TaxYear is then
        ' compared against this text, so both sides must produce the same text for a match.
        Dim strTaxYear As String = ""

        'Set a default value for the target primary key.
        rlngTargetPKLUTaxYear = -1

        'Get the tax year of the 'source' Tax Year record.
        For Each objLUTaxYear In vcolSourceLUTaxYears.CollectionObj
            With objLUTaxYear
                If .PKLUTaxYear = vlngSourcePKLUTaxYear Then
                    strTaxYear = .TaxYear
                    WriteToFile("Identify Source Tax Year", True, "[" & strTaxYear & "]")
                    Exit For
                End If
            End With
        Next

        'Get the Tax Year primary key of the 'target' Tax Year record with the same tax year.
        For Each objTargetLUTaxYear In vcolTargetLUTaxYears.CollectionObj
            With objTargetLUTaxYear
                ' The first target year equal to the source year wins. If the source key was not
                ' found, this compares against an empty string.
                If .TaxYear = strTaxYear Then
                    rlngTargetPKLUTaxYear = .PKLUTaxYear
                    WriteToFile("Identify Target LU Tax Year", True, "[PKLUTaxYear " & .PKLUTaxYear & "]")
                    Exit For
                End If
            End With
        Next

        If Not rlngTargetPKLUTaxYear = -1 Then blnReturn = True

ResumeHere:

        objTargetLUTaxYear = Nothing
        objLUTaxYear = Nothing


        'Return the result back to the calling procedure.
        IdentifyTargetLUTaxYear = blnReturn

        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyTargetLUTaxYear"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Maps a location by LocationName with the same two passes, sentinel and logging as the
    ''' department lookup.
    ''' </summary>
    Public Function IdentifyTargetLocationPK(ByVal vlngSourcePKLocation As Integer, _
                                           ByVal vcolSourceLocations As RALNOVEL.clsLocations, _
                                           ByVal vcolTargetLocations As DRADANIX.clsLocations, _
                                           ByRef rlngTargetPKLocation As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim blnReturn As Boolean
        Dim objLocation As RALNOVEL.clsLocation
        Dim objTargetLocation As DRADANIX.clsLocation
        ' Remains empty when no source location has the requested key.
        Dim strLocation As String = ""

        'Set a default value for the target primary key.
        rlngTargetPKLocation = -1

        'Get the Location of the 'source' Location record.
        For Each objLocation In vcolSourceLocations.CollectionObj
            With objLocation
                If .PKLocation = vlngSourcePKLocation Then
                    strLocation = .LocationName
                    WriteToFile("Identify Source Location", True, "[" & strLocation & "]")
                    Exit For
                End If
            End With
        Next

        'Get the Location primary key of the 'target' Location record with the same name.
        For Each objTargetLocation In vcolTargetLocations.CollectionObj
            With objTargetLocation
                ' The name must be equal under the VB = operator. The first target location with
                ' that name gives the key.
                If .LocationName = strLocation Then
                    rlngTargetPKLocation = .PKLocation
                    WriteToFile("Identify Target Location", True, "[PKLocation " & .PKLocation & "]")
                    Exit For
                End If
            End With
        Next

        If Not rlngTargetPKLocation = -1 Then blnReturn = True

ResumeHere:

        objTargetLocation = Nothing
        objLocation = Nothing


        'Return the result back to the calling procedure.
        IdentifyTargetLocationPK = blnReturn

        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyTargetLocationPK"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Maps a payment source by its PaymentSource text. It follows the same two-pass pattern and
    ''' returns True only when a target was found.
    ''' </summary>
    Public Function IdentifyTargetPaymentSourcePK(ByVal vlngSourcePKPaymentSource As Integer, _
                                           ByVal vcolSourcePaymentSources As RALNOVEL.clsPaymentSources, _
                                           ByVal vcolTargetPaymentSources As DRADANIX.clsPaymentSources, _
                                           ByRef rlngTargetPKPaymentSource As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim blnReturn As Boolean
        Dim objPaymentSource As RALNOVEL.clsPaymentSource
        Dim objTargetPaymentSource As DRADANIX.clsPaymentSource
        ' Empty until a source record with the requested key is found.
        Dim strPaymentSource As String = ""

        'Set a default value for the target primary key.
        rlngTargetPKPaymentSource = -1

        'Get the Payment Source of the 'source' Payment Source record.
        For Each objPaymentSource In vcolSourcePaymentSources.CollectionObj
            With objPaymentSource
                If .PKPaymentSource = vlngSourcePKPaymentSource Then
                    strPaymentSource = .PaymentSource
                    WriteToFile("Identify Source PaymentSource", True, "[" & strPaymentSource & "]")
                    Exit For
                End If
            End With
        Next

        'Get the PaymentSource primary key of the 'target' PaymentSource record with the same payment source.
        For Each objTargetPaymentSource In vcolTargetPaymentSources.CollectionObj
            With objTargetPaymentSource
                ' Equal PaymentSource text on the target side selects its key, and the first match
                ' ends the search.
                If .PaymentSource = strPaymentSource Then
                    rlngTargetPKPaymentSource = .PKPaymentSource
                    WriteToFile("Identify Target PaymentSource", True, "[PKPaymentSource " & .PKPaymentSource & "]")
                    Exit For
                End If
            End With
        Next

        If Not rlngTargetPKPaymentSource = -1 Then blnReturn = True

ResumeHere:

        objTargetPaymentSource = Nothing
        objPaymentSource = Nothing


        'Return the result back to the calling procedure.
        IdentifyTargetPaymentSourcePK = blnReturn

        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyTargetPaymentSourcePK"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Maps an AE group by its AEGroup text, using the same two passes and the -1 sentinel as the
    ''' other lookups.
    ''' </summary>
    Public Function IdentifyTargetAEGroupPK(ByVal vlngSourcePKAEGroup As Integer, _
                                           ByVal vcolSourceAEGroups As RALNOVEL.clsAEGroups, _
                                           ByVal vcolTargetAEGroups As DRADANIX.clsAEGroups, _
                                           ByRef rlngTargetPKAEGroup As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim blnReturn As Boolean
        Dim objAEGroup As RALNOVEL.clsAEGroup
        Dim objTargetAEGroup As DRADANIX.clsAEGroup
        ' Left empty if the source key is absent, in which case only a target group with empty
        ' text can match.
        Dim strAEGroup As String = ""

        'Set a default value for the target primary key.
        rlngTargetPKAEGroup = -1

        'Get the AEGroup of the 'source' AEGroup record.
        For Each objAEGroup In vcolSourceAEGroups.CollectionObj
            With objAEGroup
                If .PKAEGroup = vlngSourcePKAEGroup Then
                    strAEGroup = .AEGroup
                    WriteToFile("Identify Source AEGroup", True, "[" & strAEGroup & "]")
                    Exit For
                End If
            End With
        Next

        'Get the AEGroup primary key of the 'target' AEGroup record with the same group.
        For Each objTargetAEGroup In vcolTargetAEGroups.CollectionObj
            With objTargetAEGroup
                ' The first target group with equal text supplies PKAEGroup.
                If .AEGroup = strAEGroup Then
                    rlngTargetPKAEGroup = .PKAEGroup
                    WriteToFile("Identify Target AEGroup", True, "[PKAEGroup " & .PKAEGroup & "]")
                    Exit For
                End If
            End With
        Next

        If Not rlngTargetPKAEGroup = -1 Then blnReturn = True

ResumeHere:

        objTargetAEGroup = Nothing
        objAEGroup = Nothing


        'Return the result back to the calling procedure.
        IdentifyTargetAEGroupPK = blnReturn

        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyTargetAEGroupPK"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Maps a section by its Description field rather than a name. Pass one reads the source
    ''' description, and pass two matches it against the target sections.
    ''' </summary>
    Public Function IdentifyTargetSectionPK(ByVal vlngSourcePKSection As Integer, _
                                           ByVal vcolSourceSections As RALNOVEL.clsSections, _
                                           ByVal vcolTargetSections As DRADANIX.clsSections, _
                                           ByRef rlngTargetPKSection As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim blnReturn As Boolean
        Dim objSection As RALNOVEL.clsSection
        Dim objTargetSection As DRADANIX.clsSection
        Dim strSection As String = ""

        'Set a default value for the target Section primary key.
        rlngTargetPKSection = -1

        'Get the description of the 'source' Section record.
        For Each objSection In vcolSourceSections.CollectionObj
            With objSection
                If .PKSection = vlngSourcePKSection Then
                    ' Description is the only field carried across, so sections that differ only
                    ' in other fields are treated as the same section.
                    strSection = .Description
                    WriteToFile("Identify Source Section", True, "[" & strSection & "]")
                    Exit For
                End If
            End With
        Next

        'Get the Section primary key of the 'target' Section record with the same description.
        For Each objTargetSection In vcolTargetSections.CollectionObj
            With objTargetSection
                If .Description = strSection Then
                    rlngTargetPKSection = .PKSection
                    WriteToFile("Identify Target Section", True, "[PKSection " & .PKSection & "]")
                    Exit For
                End If
            End With
        Next

        If Not rlngTargetPKSection = -1 Then blnReturn = True

ResumeHere:

        objTargetSection = Nothing
        objSection = Nothing


        'Return the result back to the calling procedure.
        IdentifyTargetSectionPK = blnReturn

        Exit Function

ErrHandler:
        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyTargetSectionPK"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Matches an employee AEO record on five values together rather than one name. The ByRef
    ''' output is the third argument and the target collection is the fourth, unlike the other
    ''' lookups, so callers must pass arguments in this order.
    ''' </summary>
    Public Function IdentifyTargetEmployeeAEOPK(ByVal vlngSourcePKEmployeeAEO As Integer, _
                                           ByVal vcolSourceEmployeeAEOs As RALNOVEL.clsEmployeeAEOs, _
                                           ByRef rlngTargetPKEmployeeAEO As Integer, _
                                           ByVal vcolTargetEmployeeAEOs As DRADANIX.clsEmployeeAEOs) As Boolean

        On Error GoTo ErrHandler

        Dim blnReturn As Boolean
        Dim objEmployeeAEO As RALNOVEL.clsEmployeeAEO
        Dim objTargetEmployeeAEO As DRADANIX.clsEmployeeAEO
        ' These five locals hold the source record's match values. If no source record has the
        ' requested key, they keep their type defaults: the default Date, 0 for both amounts, and
        ' empty strings.
        Dim datRBStartDate As Date
        Dim dblLoanDeduction As Double
        Dim dblLoanAmount As Double
        Dim strAOEIssuingBodyReference As String = ""
        Dim strAEOReferenceNumber As String = ""


        'Set a default value for the target primary key.
        rlngTargetPKEmployeeAEO = -1

        'Get the EmployeeAEO of the 'source' EmployeeAEO record.
        For Each objEmployeeAEO In vcolSourceEmployeeAEOs.CollectionObj
            With objEmployeeAEO
                ' The first source record with the key supplies all five values. The log records
                ' only the start date.
                If .PKEmployeeAEO = vlngSourcePKEmployeeAEO Then
                    datRBStartDate = .RBStartDate
                    dblLoanDeduction = .LoanDeduction
                    dblLoanAmount = .LoanAmount
                    strAOEIssuingBodyReference = .AOEIssuingBodyReference
                    strAEOReferenceNumber = .AEOReferenceNumber
                    WriteToFile("Identify Source EmployeeAEO", True, "[" & datRBStartDate & "]")
                    Exit For
                End If
            End With
        Next

        'Get the EmployeeAEO primary key of the 'target' EmployeeAEO record with the same
        'characteristics.
        For Each objTargetEmployeeAEO In vcolTargetEmployeeAEOs.CollectionObj
            With objTargetEmployeeAEO
                ' All five values must be equal, and And evaluates every comparison. The loan
                ' figures are Doubles compared exactly, so amounts that differ by any fraction do
                ' not match. For example, a source with LoanAmount 1000 and LoanDeduction 50
                ' matches a target only if every other field also agrees.
                If .RBStartDate = datRBStartDate And _
                .LoanDeduction = dblLoanDeduction And _
                .LoanAmount = dblLoanAmount And _
                strAOEIssuingBodyReference = .AOEIssuingBodyReference And _
                strAEOReferenceNumber = .AEOReferenceNumber _
                Then
                    rlngTargetPKEmployeeAEO = .PKEmployeeAEO
                    WriteToFile("Identify Target EmployeeAEO", True, "[PKEmployeeAEO " & .PKEmployeeAEO & "]")
                    Exit For
                End If
            End With
        Next

        ' True only when a target record matched on all five values. Otherwise the key stays at
        ' -1.
        If Not rlngTargetPKEmployeeAEO = -1 Then blnReturn = True

ResumeHere:

        objTargetEmployeeAEO = Nothing
        objEmployeeAEO = Nothing


        'Return the result back to the calling procedure.
        IdentifyTargetEmployeeAEOPK = blnReturn

        Exit Function

' Same relabel-and-reraise handler as the other functions, tagged with this procedure's name.
ErrHandler:
        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.IdentifyTargetEmployeeAEOPK"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
