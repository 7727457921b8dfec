Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports RALNOVEL
Imports DRADANIX
Partial Module modProcessing

    Friend Function ProcessEmployeeBankAccount(ByRef robjEmployee As RALNOVEL.clsEmployee) As Boolean

        '---------------------------------------------------------------------------------------------------------
        '   Purpose : Process Employee's bank account from QTAC1516 DB to CYLENO DB
        '  
        '   Inputs  : Employee object
        '
        '   Returns : True/False on success/failure
        '
        '   Comments: BL Version
        '
        '   Updates : Date       Reason
        '             26/06/2011 Updated processing to not include modified info
        '---------------------------------------------------------------------------------------------------------
        Dim lblnOK As Boolean
        Dim lcolSourceBankAccounts As RALNOVEL.clsBankAccounts
        Dim lcolSourceLUBanks As RALNOVEL.clsLUBanks
        Dim lobjSourceBankAccount As RALNOVEL.clsBankAccount

        Dim lobjBankAccount As DRADANIX.clsBankAccount
        Dim lobjLUBank As DRADANIX.clsLUBank

        Dim llngLUBankPK As Integer

        lobjBankAccount = New DRADANIX.clsBankAccount
        lobjLUBank = New DRADANIX.clsLUBank

        On Error GoTo ProcessEmployeeBankAccount_Error

        '1) Create/Populate the Source ColBankAccounts from Source PKBankAccount
        '= Employee.............. take PKBankAccount
        lcolSourceBankAccounts = New RALNOVEL.clsBankAccounts
        ' FKBankAccount is still the source key here. This must run before the assignment below
        ' replaces it with the target key.
        lblnOK = gobjQTACBLSource.QGoldSelectEntity("BankAccount", robjEmployee.FKBankAccount, lcolSourceBankAccounts)

        If lblnOK Then

            ' The collection is one-based, and only its first item is used because the select is
            ' by primary key.
            lobjSourceBankAccount = lcolSourceBankAccounts(1)

            '2) Create/Populate the Source ColLUBanks from Source PKLUBank
            '= TargetBankAccounts................. FKLUBank
            lcolSourceLUBanks = New RALNOVEL.clsLUBanks
            If gobjQTACBLSource.QGoldSelectEntity("LUBank", lcolSourceBankAccounts(1).FKLUBank, lcolSourceLUBanks) Then

                '3) Copy the record from the source lu bank
                'object to the target LU bank object
                CopySourceToTargetLUBank(lcolSourceLUBanks(1), lobjLUBank)

                '4) Is the Source Bank/Building Society unique?
                '(Would the insertion of the record into the Target
                'leave a DUPLICATED record on the LU Bank table?)
                If IsLUBankRecordUnique(lobjLUBank) Then
                    '5) YES - Insert the Target LUBank record
                    lblnOK = gobjQTACBLTarget.QGoldInsertEntity("LUBank", lobjLUBank, llngLUBankPK)
                    ' The sort code is logged so each lookup bank insert can be traced in the
                    ' output file.
                    WriteToFile("Insert Look up Bank ", lblnOK, "[" & lobjLUBank.BankSortCode & "]")
                Else
                    '6) NO - Get the PK of the corresponding bank record
                    llngLUBankPK = lobjLUBank.PKLUBank
                End If

                modTarget.SelectTargetBankAccounts()
                '7) Copy the record from the Source BankAccount object to the Target BankAccount object
                CopySourceToTargetBankAccount(lobjSourceBankAccount, lobjBankAccount)
                '8) Update the LU Bank FK on the Target Bank Account to equal the PK of the 
                'Target LUBank (either the newly inserted record or the record previously 
                'existing on the Target LUBank table
                lobjBankAccount.FKLUBank = llngLUBankPK
                If lblnOK Then
                    lblnOK = InsertBankAccountRecord(lobjBankAccount)
                    ' robjEmployee is passed ByRef, and its FKBankAccount switches from the source key
                    ' to the key assigned in the target. Anything that later saves this employee into
                    ' the target is then linked to the new bank account row. This relies on
                    ' InsertBankAccountRecord filling PKBankAccount.
                    robjEmployee.FKBankAccount = lobjBankAccount.PKBankAccount
                End If
                lobjSourceBankAccount = Nothing
                lobjBankAccount = Nothing

            Else
                lblnOK = False
                robjEmployee.FKBankAccount = gobjGlobalData.BlankBankAccount
            End If
        End If
        lcolSourceBankAccounts = Nothing

        ProcessEmployeeBankAccount = lblnOK

TidyUpAndExit:

        Exit Function

ProcessEmployeeBankAccount_Error:

        With Err
            ' Errors raised under the application title are renamed to this routine so the caller
            ' can see where they started. The error is then raised again, so this function never
            ' returns False because of an error.
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = ("modProcessing.ProcessEmployeeBankAccount")
            Call .Raise(Err.Number, .Source, Err.Description)
        End With

        '---------------------------------------------------------------------------------------------------------

    End Function

    Friend Function ProcessEmployeeAEOs(vlngSourcePKEmployee As Integer, vlngTargetPKEmployee As Integer) As Boolean

        '---------------------------------------------------------------------------------------------------------
        '   Purpose : Process all the aeo records for an employee from QTAC1516 DB To CYLENO DB
        '             using the sourceEmployee to select from the Source DB and
        '             using the targetEmployee to insert into the Target DB
        '    
        '   Inputs  : vlngSourcePKEmployee = Source PK Employee to Copy
        '             vlngTargetPKEmployee = Target PK Employee to which the aeo records
        '             will be attached
        '   Returns : True/False on success/failure
        '
        '   Comments: Locates the aeo records in aeo collection based on the given Employee
        '
        '   Updates : Date       Reason
        '             26/06/2011 Updated processing to not include modified info
        '             2011.12.02 revert to BO reliant version
        '---------------------------------------------------------------------------------------------------------
        Dim lblnOK As Boolean
        Dim lcolEmployeeAEOs As RALNOVEL.clsEmployeeAEOs
        Dim lobjEmployeeAEO As RALNOVEL.clsEmployeeAEO
        Dim lobjTargetEmployeeAEO As DRADANIX.clsEmployeeAEO
        Dim llngTargetPKLUAEO As Integer
        Dim lblnInsertFailed As Boolean

        ' One target object is reused for every record in the loop. Each copy overwrites its
        ' fields before the insert, so the insert must happen before the next copy.
        lobjTargetEmployeeAEO = New DRADANIX.clsEmployeeAEO

        On Error GoTo ProcessEmployeeAEOs_Error

        '1) Create/Populate the Source colEmployeeAEOs from Source FKEmployee
        lcolEmployeeAEOs = New RALNOVEL.clsEmployeeAEOs
        ' The source rows are read by the source employee key, and the target rows by the target
        ' key. The two keys differ because each database numbers its own employees. The global
        ' target collection is reset and refilled for this employee only, before any insert.
        lblnOK = gobjQTACBLSource.QGoldSelectEntityByFK("EmployeeAEO", "Employee", vlngSourcePKEmployee, lcolEmployeeAEOs)

        '2) Clear the Target Collection
        gobjGlobalData.TargetEmployeeAEOs = New DRADANIX.clsEmployeeAEOs
        '3) Populate the Target Collection with all aeo records with 
        'this FK Employee
        lblnOK = gobjQTACBLTarget.QGoldSelectEntityByFK("EmployeeAEO", "Employee", vlngTargetPKEmployee, gobjGlobalData.TargetEmployeeAEOs)

        ' With no source rows, nothing is inserted and the result comes from the target select.
        If lcolEmployeeAEOs.Count > 0 Then 'has employee got any aeo records?

            'YES - process them
            For Each lobjEmployeeAEO In lcolEmployeeAEOs.CollectionObj
                ' Only orders whose payments are not finished move to the new year. Finished
                ' orders are left behind.
                If ((lobjEmployeeAEO.PaymentsFinished = False)) Then
                    '3) Round the Source values
                    With lobjEmployeeAEO
                        ' Each money field is rounded to two decimal places before copying, for
                        ' example 100.456 becomes 100.46. Format returns a string, and Option
                        ' Strict Off lets it convert back into the numeric property.
                        .Value = VB6.Format(.Value, "################0.00")
                        .LoanAmount = VB6.Format(.LoanAmount, "################0.00")
                        .BFLoanAmount = VB6.Format(.BFLoanAmount, "################0.00")
                        .LoanDeduction = VB6.Format(.LoanDeduction, "################0.00")
                        .BFLoanDeduction = VB6.Format(.BFLoanDeduction, "################0.00")
                        .ProtectedEarnings = VB6.Format(.ProtectedEarnings, "################0.00")
                    End With
                    '4) Copy the record from the Source aeo object to
                    'the Target aeo object
                    CopySourceToTargetEmployeeAEO(lobjEmployeeAEO, lobjTargetEmployeeAEO)
                    With lobjEmployeeAEO
                        '5) Set the Target FK record to the given Target PK record
                        ' (Employee)
                        lobjTargetEmployeeAEO.FKEmployee = vlngTargetPKEmployee
                        '6) Assign the previously selected Target Look up aeo
                        'primary key to the aeo record's FK Target aeo
                        IdentifyTargetLUAEOPK(.FKLUAEO, gobjGlobalData.SourceLUAEOs, gobjGlobalData.TargetLUAEOs, llngTargetPKLUAEO)
                        lobjTargetEmployeeAEO.FKLUAEO = llngTargetPKLUAEO

                        lblnOK = InsertEmployeeAEORecord(lobjTargetEmployeeAEO)
                        If Not lblnOK Then lblnInsertFailed = True

                    End With
                End If

            Next lobjEmployeeAEO
        End If

        lobjTargetEmployeeAEO = Nothing
        lobjEmployeeAEO = Nothing

        ' The result is False when any insert failed. Otherwise it is the last insert, or the
        ' target select when no record qualified.
        ProcessEmployeeAEOs = lblnOK And Not lblnInsertFailed

TidyUpAndExit:

        Exit Function

ProcessEmployeeAEOs_Error:

        With Err
            ' The error is renamed to this routine when it carries the application title, then
            ' raised again. Failures reach the caller as errors, not as a False return.
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = ("modProcessing.ProcessEmployeeAEOs")
            Call .Raise(Err.Number, .Source, Err.Description)
        End With

        '---------------------------------------------------------------------------------------------------------

    End Function

    Friend Function ProcessEmployeeSMPs(vlngSourcePKEmployee As Integer, vlngTargetPKEmployee As Integer) As Boolean

        '---------------------------------------------------------------------------------------------------------
        '   Purpose : Process all the SMP records for an Employee from QTAC1516 DB To CYLENO DB
        '             using the sourceEmployee to select from the Source DB and
        '             using the targetEmployee to insert into the Target DB
        '    
        '   Inputs  : vlngSourcePKEmployee = Source PK Employee to Copy
        '             vlngTargetPKEmployee = Target PK Employee to which the SMP records
        '             will be attached
        '
        '   Returns : True/False on success/failure
        '
        '   Comments: Locates the SMP records in SMP collection based on the given Employee
        '
        '   Updates : Date       Reason
        '             26/06/2011 Updated processing to not include modified info
        '---------------------------------------------------------------------------------------------------------
        Dim lblnOK As Boolean
        Dim lcolEmployeeSMPs As RALNOVEL.clsEmployeeSMPs
        Dim lobjEmployeeSMP As RALNOVEL.clsEmployeeSMP

        Dim lobjTargetEmployeeSMP As DRADANIX.clsEmployeeSMP

        ' One target object is reused for every record. The copy and the key assignment must both
        ' happen before each insert.
        lobjTargetEmployeeSMP = New DRADANIX.clsEmployeeSMP

        On Error GoTo ProcessEmployeeSMPs_Error

        '1) Create/Populate the Source colEmployeeSMPs from Source FKEmployee 
        lcolEmployeeSMPs = New RALNOVEL.clsEmployeeSMPs
        ' The global target collection is reset and refilled with this employee's existing target
        ' rows before any insert. Code reading it during the loop sees only this employee.
        lblnOK = gobjQTACBLSource.QGoldSelectEntityByFK("EmployeeSMP", "Employee", vlngSourcePKEmployee, lcolEmployeeSMPs)

        '2) Clear the Target Collection
        gobjGlobalData.TargetEmployeeSMPs = New DRADANIX.clsEmployeeSMPs
        '3) Populate the Target Collection with all SMP records with 
        'this FK Employee
        lblnOK = gobjQTACBLTarget.QGoldSelectEntityByFK("EmployeeSMP", "Employee", vlngTargetPKEmployee, gobjGlobalData.TargetEmployeeSMPs)

        If lcolEmployeeSMPs.Count > 0 Then 'has employee got any SMP records?

            'YES - process them
            For Each lobjEmployeeSMP In lcolEmployeeSMPs.CollectionObj
                '4) Is the SMP within the year?
                If ((lobjEmployeeSMP.SMPStop >= DateSerial(2016, 4, 6)) Or (lobjEmployeeSMP.SMPStop = #1/1/1800#)) And _
                ((DateAdd(DateInterval.WeekOfYear, 39, lobjEmployeeSMP.NotifiedLeaveStart) >= DateSerial(2016, 4, 6)) Or (lobjEmployeeSMP.NotifiedLeaveStart = #1/1/1800#)) Then
                    '5) Yes - Copy the record from the Source SMP object to the Target SMP object
                    CopySourceToTargetEmployeeSMP(lobjEmployeeSMP, lobjTargetEmployeeSMP)
                    With lobjEmployeeSMP

                        lobjTargetEmployeeSMP.FKEmployee = vlngTargetPKEmployee

                        lblnOK = InsertEmployeeSMPRecord(lobjTargetEmployeeSMP)

                    End With
                End If
            Next lobjEmployeeSMP

        End If

        lobjTargetEmployeeSMP = Nothing
        lobjEmployeeSMP = Nothing

        ' The result is the last value assigned to lblnOK. That is the last insert, or the target
        ' select when nothing was within the year.
        ProcessEmployeeSMPs = lblnOK

TidyUpAndExit:

        Exit Function

ProcessEmployeeSMPs_Error:

        With Err
            ' The error is renamed to this routine when it carries the application title, then
            ' raised again to the caller.
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = ("modProcessing.ProcessEmployeeSMPs")
            Call .Raise(Err.Number, .Source, Err.Description)
        End With

        '---------------------------------------------------------------------------------------------------------

    End Function

    Friend Function ProcessEmployeeSPPs(vlngSourcePKEmployee As Integer, vlngTargetPKEmployee As Integer) As Boolean

        '---------------------------------------------------------------------------------------------------------
        '   Purpose : Process all the SPP records for an Employee from QTAC1516 DB To CYLENO DB
        '             using the sourceEmployee to select from the Source DB and
        '             using the targetEmployee to insert into the Target DB
        '    
        '   Inputs  : vlngSourcePKEmployee = Source PK Employee to Copy
        '             vlngTargetPKEmployee = Target PK Employee to which the SPP records
        '             will be attached
        '   Returns : True/False on success/failure
        '
        '   Comments: Locates the SPP records in SPP collection based on the given Employee
        '
        '   Updates : Date       Reason
        '             26/06/2011 Updated processing to not include modified info
        '---------------------------------------------------------------------------------------------------------
        Dim lblnOK As Boolean
        Dim lcolEmployeeSPPs As RALNOVEL.clsEmployeeSPPs
        Dim lobjEmployeeSPP As RALNOVEL.clsEmployeeSPP

        Dim lobjTargetEmployeeSPP As DRADANIX.clsEmployeeSPP

        ' One target object is reused for every record. Each pass overwrites it before the insert.
        lobjTargetEmployeeSPP = New DRADANIX.clsEmployeeSPP

        On Error GoTo ProcessEmployeeSPPs_Error

        '1) Create/Populate the Source colEmployeeSPPs from Source FKEmployee
        lcolEmployeeSPPs = New RALNOVEL.clsEmployeeSPPs
        lblnOK = gobjQTACBLSource.QGoldSelectEntityByFK("EmployeeSPP", "Employee", vlngSourcePKEmployee, lcolEmployeeSPPs)

        '2) Clear the Target Collection
        gobjGlobalData.TargetEmployeeSPPs = New DRADANIX.clsEmployeeSPPs
        '3) Populate the Target Collection with all SPP records with
        'this FK Employee
        lblnOK = gobjQTACBLTarget.QGoldSelectEntityByFK("EmployeeSPP", "Employee", vlngTargetPKEmployee, gobjGlobalData.TargetEmployeeSPPs)

        If lcolEmployeeSPPs.Count > 0 Then 'has employee got any SPP records?

            'YES - process them
            For Each lobjEmployeeSPP In lcolEmployeeSPPs.CollectionObj
                '4) Is the SPP finished?
                If ((lobjEmployeeSPP.SPPStop >= DateSerial(2016, 4, 6)) Or (lobjEmployeeSPP.SPPStop = #1/1/1800#)) And _
                ((DateAdd(DateInterval.WeekOfYear, 3, lobjEmployeeSPP.NotifiedLeaveStart) >= DateSerial(2016, 4, 6)) Or (lobjEmployeeSPP.NotifiedLeaveStart = #1/1/1800#)) Then
                    '5) No - Copy the record from the Source SPP object to
                    'the Target SPP object
                    CopySourceToTargetEmployeeSPP(lobjEmployeeSPP, lobjTargetEmployeeSPP)
                    With lobjEmployeeSPP

                        lobjTargetEmployeeSPP.FKEmployee = vlngTargetPKEmployee

                        lblnOK = InsertEmployeeSPPRecord(lobjTargetEmployeeSPP)

                    End With
                End If
            Next lobjEmployeeSPP

        End If
        lobjTargetEmployeeSPP = Nothing
        lobjEmployeeSPP = Nothing

        ProcessEmployeeSPPs = lblnOK

TidyUpAndExit:

        Exit Function

ProcessEmployeeSPPs_Error:

        With Err
            ' The error is renamed to this routine when it carries the application title, then
            ' raised again to the caller.
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = ("modProcessing.ProcessEmployeeSPPs")
            Call .Raise(Err.Number, .Source, Err.Description)
        End With

        '-----------------------------------------------------

    End Function

    Friend Function ProcessEmployeeSharedPL(vlngSourcePKEmployee As Integer, vlngTargetPKEmployee As Integer) As Boolean

        '---------------------------------------------------------------------------------------------------------
        '   Purpose : Process all the shared parental leave records for an Employee from QTAC1516 DB To CYLENO DB
        '             using the sourceEmployee to select from the Source DB and
        '             using the targetEmployee to insert into the Target DB
        '    
        '   Inputs  : vlngSourcePKEmployee = Source PK Employee to Copy
        '             vlngTargetPKEmployee = Target PK Employee to which the shared parental leave records
        '             will be attached
        '   Returns : True/False on success/failure
        '
        '   Comments: Locates the shared parental leave records in shared parental leave collection based on the given Employee
        '
        '   Updates : Date       Reason
        '             20/06/2011 Updated processing to not include modified info
        '             10/12/2013 Only carry forward shared parental leave records that run into 2016/2017.
        '---------------------------------------------------------------------------------------------------------
        Dim lblnOK As Boolean
        Dim lcolEmployeeSharedPLs As RALNOVEL.clsEmployeeSharedPLs
        Dim lcolTargetEmployeeSharedPLs As DRADANIX.clsEmployeeSharedPLs
        Dim lobjEmployeeSharedPL As RALNOVEL.clsEmployeeSharedPL

        Dim lobjTargetEmployeeSharedPL As DRADANIX.clsEmployeeSharedPL
        Dim llngTargetPartnerDetails As Integer
        Dim lblnPartnerDetailsDone As Boolean

        llngTargetPartnerDetails = -1
        lobjTargetEmployeeSharedPL = New DRADANIX.clsEmployeeSharedPL
        lcolTargetEmployeeSharedPLs = New DRADANIX.clsEmployeeSharedPLs

        On Error GoTo ProcessEmployeeSharedPL_Error

        '1) Create/Populate the Source colEmployeeSharedPL from Source FKEmployee
        lcolEmployeeSharedPLs = New RALNOVEL.clsEmployeeSharedPLs
        lblnOK = gobjQTACBLSource.QGoldSelectEntityByFK("EmployeeSharedPL", "Employee", vlngSourcePKEmployee, lcolEmployeeSharedPLs)

        '2) Clear the Target Collection
        lcolTargetEmployeeSharedPLs = New DRADANIX.clsEmployeeSharedPLs
        '3) Populate the Target Collection with all shared parental leave records with 
        'this FK Employee
        lblnOK = gobjQTACBLTarget.QGoldSelectEntityByFK("EmployeeSharedPL", "Employee", vlngTargetPKEmployee, lcolTargetEmployeeSharedPLs)


        If lcolEmployeeSharedPLs.Count > 0 Then 'has employee got any shared parental leave records?

            'YES - process them
            For Each lobjEmployeeSharedPL In lcolEmployeeSharedPLs.CollectionObj

                ' This uses the same test as the other leave types but with only 3 weeks added to
                ' the start date. A start of 16 March 2016 gives 6 April 2016 and is kept, while
                ' 15 March gives 5 April and is skipped when the stop date is set.
                ' DateInterval.WeekOfYear makes DateAdd add whole weeks of 7 days.
                If ((lobjEmployeeSharedPL.LeaveStopDate >= DateSerial(2016, 4, 6)) Or (lobjEmployeeSharedPL.LeaveStopDate = #1/1/1800#)) And _
            ((DateAdd(DateInterval.WeekOfYear, 3, lobjEmployeeSharedPL.LeaveStartDate) >= DateSerial(2016, 4, 6)) Or (lobjEmployeeSharedPL.LeaveStartDate = #1/1/1800#)) Then
                    '4) Copy the record from the Source parental leave object to
                    'the Target parental leave object
                    CopySourceToTargetEmployeeSharedPL(lobjEmployeeSharedPL, lobjTargetEmployeeSharedPL)
                    With lobjEmployeeSharedPL
                        lobjTargetEmployeeSharedPL.FKEmployee = vlngTargetPKEmployee

                        ' Both keys start at -1 rather than the copied values, so the new record
                        ' never carries the old year's RTI log key. FKPartnerDetails is
                        ' overwritten below with the key returned from ProcessPartnerDetails.
                        lobjTargetEmployeeSharedPL.FKPartnerDetails = -1
                        'NB Do not need to insert FKLookupPLType1 and 2 

                        lobjTargetEmployeeSharedPL.FKRTILog = -1

                        'Insert all partner details
                        If Not lblnPartnerDetailsDone Then
                            ProcessPartnerDetails(vlngSourcePKEmployee, vlngTargetPKEmployee, llngTargetPartnerDetails)
                            lblnPartnerDetailsDone = True
                        End If
                        ' llngTargetPartnerDetails is declared outside the loop and holds the key
                        ' of the last partner row that ProcessPartnerDetails inserted. When the
                        ' employee has no partner rows, it keeps its previous value, which is -1.
                        ' ProcessPartnerDetails copies every partner row of the employee, once,
                        ' for the first qualifying leave record.
                        lobjTargetEmployeeSharedPL.FKPartnerDetails = llngTargetPartnerDetails

                        lblnOK = InsertEmployeeSharedPLRecord(lobjTargetEmployeeSharedPL)

                    End With
                End If
            Next lobjEmployeeSharedPL
        End If

        lobjTargetEmployeeSharedPL = Nothing
        lobjEmployeeSharedPL = Nothing

        ProcessEmployeeSharedPL = lblnOK

TidyUpAndExit:

        Exit Function

ProcessEmployeeSharedPL_Error:

        With Err
            ' The error is renamed to this routine when it carries the application title, then
            ' raised again to the caller.
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = ("modProcessing.ProcessEmployeeSharedPL")
            Call .Raise(Err.Number, .Source, Err.Description)
        End With

        '---------------------------------------------------------------------------------------------------------

    End Function

    Friend Function ProcessPartnerDetails(vlngSourcePKEmployee As Integer, vlngTargetPKEmployee As Integer, ByRef rlngPartnerdetails As Integer) As Boolean

        '---------------------------------------------------------------------------------------------------------
        '   Purpose : Process all the partner detail records for an Employee from QTAC1516 DB To CYLENO DB
        '             using the sourceEmployee to select from the Source DB and
        '             using the targetEmployee to insert into the Target DB
        '    
        '   Inputs  : vlngSourcePKEmployee = Source PK Employee to Copy
        '             vlngTargetPKEmployee = Target PK Employee to which the partner detail records
        '             will be attached
        '   Returns : True/False on success/failure
        '
        '   Comments: Locates the partner detail records in partner details collection based on the given Employee
        '
        '   Updates : Date      Reason
        '             Initial dev
        '---------------------------------------------------------------------------------------------------------
        Dim lblnOK As Boolean
        Dim lcolPartnerDetailss As RALNOVEL.clsPartnerDetailss
        Dim lcolTargetPartnerDetailss As DRADANIX.clsPartnerDetailss
        Dim lobjPartnerDetails As RALNOVEL.clsPartnerDetails

        Dim lobjTargetPartnerDetailss As DRADANIX.clsPartnerDetails

        lobjTargetPartnerDetailss = New DRADANIX.clsPartnerDetails
        lcolTargetPartnerDetailss = New DRADANIX.clsPartnerDetailss

        On Error GoTo ProcessPartnerDetails_Error

        'Create/Populate the Source colPartnerDetailss from Source FKEmployee
        lcolPartnerDetailss = New RALNOVEL.clsPartnerDetailss
        lblnOK = gobjQTACBLSource.QGoldSelectEntityByFK("PartnerDetails", "Employee", vlngSourcePKEmployee, lcolPartnerDetailss)

        'Clear the Target Collection
        lcolTargetPartnerDetailss = New DRADANIX.clsPartnerDetailss
        'Populate the Target Collection with all partner details records with 
        'this FK Employee
        lblnOK = gobjQTACBLTarget.QGoldSelectEntityByFK("PartnerDetails", "Employee", vlngTargetPKEmployee, lcolTargetPartnerDetailss)

        If lcolPartnerDetailss.Count > 0 Then 'has employee got any partner details records?

            'YES - process them
            For Each lobjPartnerDetails In lcolPartnerDetailss.CollectionObj

                'Copy the record from the Source partner details object to
                'the Target partner details object
                CopySourceToTargetPartnerDetails(lobjPartnerDetails, lobjTargetPartnerDetailss)
                With lobjPartnerDetails

                    lobjTargetPartnerDetailss.FKEmployee = vlngTargetPKEmployee

                    lblnOK = InsertPartnerDetailsRecord(lobjTargetPartnerDetailss)
                    ' This is overwritten on every pass, so the caller receives the key of the
                    ' last partner row inserted. When there are no source rows, the caller's value
                    ' is left as it was.
                    rlngPartnerdetails = lobjTargetPartnerDetailss.PKPartnerDetails

                End With
            Next lobjPartnerDetails
        End If

        lobjTargetPartnerDetailss = Nothing
        lobjPartnerDetails = Nothing

        ProcessPartnerDetails = lblnOK

TidyUpAndExit:

        Exit Function

ProcessPartnerDetails_Error:

        With Err
            ' The error is renamed to this routine when it carries the application title, then
            ' raised again to the caller.
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = ("modProcessing.ProcessPartnerDetails")
            Call .Raise(Err.Number, .Source, Err.Description)
        End With

        '---------------------------------------------------------------------------------------------------------

    End Function

    Friend Function ProcessEmployeeSAPs(vlngSourcePKEmployee As Integer, vlngTargetPKEmployee As Integer) As Boolean

        '---------------------------------------------------------------------------------------------------------
        '   Purpose : Process all the SAP records for an Employee from QTAC1516 DB To CYLENO DB
        '             using the sourceEmployee to select from the Source DB and
        '             using the targetEmployee to insert into the Target DB
        '    
        '   Inputs  : vlngSourcePKEmployee = Source PK Employee to Copy
        '             vlngTargetPKEmployee = Target PK Employee to which the SAP records
        '             will be attached
        '   Returns : True/False on success/failure
        '
        '   Comments: Locates the SAP records in SAP collection based on the given Employee
        '---------------------------------------------------------------------------------------------------------
        Dim lblnOK As Boolean
        Dim lcolEmployeeSAPs As RALNOVEL.clsEmployeeSAPs
        Dim lobjEmployeeSAP As RALNOVEL.clsEmployeeSAP

        Dim lobjTargetEmployeeSAP As DRADANIX.clsEmployeeSAP

        ' One target object is reused for every record. Each pass overwrites it before the insert.
        lobjTargetEmployeeSAP = New DRADANIX.clsEmployeeSAP

        On Error GoTo ProcessEmployeeSAPs_Error

        '1) Create/Populate the Source colEmployeeSAPs from Source FKEmployee 
        lcolEmployeeSAPs = New RALNOVEL.clsEmployeeSAPs
        lblnOK = gobjQTACBLSource.QGoldSelectEntityByFK("EmployeeSAP", "Employee", vlngSourcePKEmployee, lcolEmployeeSAPs)

        '2) Clear the Target Collection
        gobjGlobalData.TargetEmployeeSAPs = New DRADANIX.clsEmployeeSAPs
        '3) Populate the Target Collection with all SAP records with 
        'this FK Employee
        lblnOK = gobjQTACBLTarget.QGoldSelectEntityByFK("EmployeeSAP", "Employee", vlngTargetPKEmployee, gobjGlobalData.TargetEmployeeSAPs)

        If lcolEmployeeSAPs.Count > 0 Then 'has employee got any SAP records?

            'YES - process them
            For Each lobjEmployeeSAP In lcolEmployeeSAPs.CollectionObj
                ' This uses the same window as the maternity records: stop date on or after 6
                ' April 2016 and notified start plus 39 weeks on or after 6 April 2016, with
                ' 1/1/1800 passing either test. Both parts must hold.
                If ((lobjEmployeeSAP.SAPStop >= DateSerial(2016, 4, 6)) Or (lobjEmployeeSAP.SAPStop = #1/1/1800#)) And _
                ((DateAdd(DateInterval.WeekOfYear, 39, lobjEmployeeSAP.NotifiedLeaveStart) >= DateSerial(2016, 4, 6)) Or (lobjEmployeeSAP.NotifiedLeaveStart = #1/1/1800#)) Then

                    CopySourceToTargetEmployeeSAP(lobjEmployeeSAP, lobjTargetEmployeeSAP)
                    With lobjEmployeeSAP

                        lobjTargetEmployeeSAP.FKEmployee = vlngTargetPKEmployee

                        lblnOK = InsertEmployeeSAPRecord(lobjTargetEmployeeSAP)
                    End With
                End If
            Next lobjEmployeeSAP

        End If

        lobjTargetEmployeeSAP = Nothing
        lobjEmployeeSAP = Nothing

        ProcessEmployeeSAPs = lblnOK

TidyUpAndExit:

        Exit Function

ProcessEmployeeSAPs_Error:

        With Err
            ' The error is renamed to this routine when it carries the application title, then
            ' raised again to the caller.
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = ("modProcessing.ProcessEmployeeSAPs")
            Call .Raise(Err.Number, .Source, Err.Description)
        End With

        '-----------------------------------------------------

    End Function

    Friend Function ProcessEmployeeAutoEnrolHistory(vlngSourcePKEmployee As Integer, vlngTargetPKEmployee As Integer) As Boolean

        '---------------------------------------------------------------------------------------------
        '   Purpose : Process all the AE History records for an Employee from QTAC1516 DB to CYLENO DB
        '           : using the SourceEmployee to select from the 1516 DB and using the
        '           : TargetEmployee to insert into the 1617 DB
        '    
        '   Inputs  : vlngSourcePKEmployee = Source PK Employee to copy
        '           : vlngTargetPKEmployee = Target PK Employee to which the AE History 
        '           : records will be attached 
        '
        '   Returns : True/False on success/failure
        '
        '   Updates : Date      Reason
        '             15/06/11  This function has been added
        '             16/06/11  Now processing AutoEnrolHistory records with no Pay attached.
        '---------------------------------------------------------------------------------------------
        Dim lblnOK As Boolean

        Dim lcolSourceEmployees As RALNOVEL.clsEmployees

        Dim lcolSourceEmployeeHistorys As RALNOVEL.clsAutoEnrolHistorys
        Dim lcolTargetEmployeeHistorys As DRADANIX.clsAutoEnrolHistorys

        Dim lobjSourceEmployeeHistory As RALNOVEL.clsAutoEnrolHistory
        Dim lobjTargetEmployeeHistory As DRADANIX.clsAutoEnrolHistory

        ' One target object is reused for every history row. Each pass overwrites it before the
        ' insert.
        lobjTargetEmployeeHistory = New DRADANIX.clsAutoEnrolHistory

        On Error GoTo ProcessEmployeeAutoEnrolHistory_Error

        'AutoEnrolHistory 
        lcolSourceEmployeeHistorys = New RALNOVEL.clsAutoEnrolHistorys
        lblnOK = gobjQTACBLSource.QGoldSelectEntityByFK("AutoEnrolHistory", "Employee", vlngSourcePKEmployee, lcolSourceEmployeeHistorys)

        'Select single record from Employee using given Employee FK
        lcolSourceEmployees = New RALNOVEL.clsEmployees
        If gobjQTACBLSource.QGoldSelectEntity("Employee", vlngSourcePKEmployee, lcolSourceEmployees) Then
        End If

        lcolTargetEmployeeHistorys = New DRADANIX.clsAutoEnrolHistorys
        lblnOK = gobjQTACBLTarget.QGoldSelectEntityByFK("AutoEnrolHistory", "Employee", vlngTargetPKEmployee, lcolTargetEmployeeHistorys)

        ' With no source history rows, nothing is inserted and the result comes from the target
        ' select.
        If lcolSourceEmployeeHistorys.Count > 0 Then 'has employee got any History records?

            For Each lobjSourceEmployeeHistory In lcolSourceEmployeeHistorys.CollectionObj

                'Copy the Source AE History record to the Target AE History object
                CopySourceToTargetEmployeeAutoEnrolHistory(lobjSourceEmployeeHistory, lobjTargetEmployeeHistory)
                With lobjSourceEmployeeHistory

                    lobjTargetEmployeeHistory.FKEmployee = vlngTargetPKEmployee
                    ' Every history row is copied with no date filter. FKpay is forced to -1 so
                    ' the copied rows carry no pay key from the old year.
                    lobjTargetEmployeeHistory.FKpay = -1

                    lblnOK = InsertEmployeeAutoEnrolHistoryRecord(lobjTargetEmployeeHistory)
                End With

            Next lobjSourceEmployeeHistory

        End If

        lobjTargetEmployeeHistory = Nothing

        lobjSourceEmployeeHistory = Nothing


        ProcessEmployeeAutoEnrolHistory = lblnOK

TidyUpAndExit:

        Exit Function

ProcessEmployeeAutoEnrolHistory_Error:

        With Err
            ' The error is renamed to this routine when it carries the application title, then
            ' raised again to the caller.
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = ("modProcessing.ProcessEmployeeAutoEnrolHistory")
            Call .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
