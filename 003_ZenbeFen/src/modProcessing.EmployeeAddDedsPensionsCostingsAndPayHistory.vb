Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Partial Module modProcessing

    ''' <summary>
    ''' Copies one employee's addition/deduction link rows into the target year. Each row's
    ''' addition/deduction, bank account, payment method, customer, billing rate, ledger and
    ''' department keys are remapped by code.
    ''' </summary>
    Public Function ProcessEmployeeAddDeds(ByVal vlngSourcePKEmployee As Integer,
                                           ByVal vlngTargetPKEmployee As Integer,
                                           ByVal vlngTargetPKCompany As Integer,
                                           ByVal vlngFKLUPaymentMethod As Integer) As Boolean

        '************************************************************************************************
        'Description:   Process the Addition/Deduction table for this employee. Note this is the link table in QGold
        'Parameters:    SourcePKEmployee - 1516 employee id
        '               TargetPKEmployee - 1617 employee id
        'Returns:       True or false indicating success
        '************************************************************************************************
        Dim mblnOK As Boolean
        Dim objTargetAddDeds As Collection
        Dim lngTargetPKDepartment As Integer
        Dim llngTargetPKDepartment As Long
        Dim lngTargetPKGL As Integer
        Dim llngTargetPKGL As Long
        Dim objSourceAddDed As RALNOVEL.clsAdditionDeduction
        Dim objTargetAddDed As DRADANIX.clsAdditionDeduction
        Dim objSourceEmployeeAddDeds As RALNOVEL.clsEmployeeAdditionDeductions
        Dim objSourceEmployeeDeds As RALNOVEL.clsEmployeeAdditionDeductions
        Dim objSourceEmployeeAddDed As RALNOVEL.clsEmployeeAdditionDeduction

        Dim objSourceBillingRate As RALNOVEL.clsBillingRate

        Dim objSourceCustomer As RALNOVEL.clsCustomer

        Dim objTargetBillingRate As DRADANIX.clsBillingRate

        Dim objTargetCustomer As DRADANIX.clsCustomer
        Dim objTargetDepartment As DRADANIX.clsDepartment

        Dim llngTargetPKBankAccount As Integer
        ' One target object is reused for every inserted record, so each key it carries is
        ' reassigned on every pass.
        Dim objTargetEmployeeAddDed As DRADANIX.clsEmployeeAdditionDeduction = New DRADANIX.clsEmployeeAdditionDeduction

        Dim strCustomerCode As String = ""
        Dim objTargetGL As DRADANIX.clsGeneralLedger
        Dim strBillingRateCode As String = ""
        Dim lngTargetPKCodeId As Integer
        Dim lngTargetPKCustomerID As Integer
        Dim lngTargetPKBillingRateID As Integer
        Dim lngTargetPKPaymentMethodID As Integer

        ProcessEmployeeAddDeds = False
        objTargetGL = New DRADANIX.clsGeneralLedger

        objTargetDepartment = New DRADANIX.clsDepartment

        On Error GoTo ErrHandler

            'Get all the Addition and Deduction records for the source and target companies

            'All Additions
        Dim objSourceCompanyAddDeds As Collection
            ' Additions and deductions are merged into one list per year so that
            ' IdentifyTargetAddDedPK can resolve a key of either kind with a single call.
            objSourceCompanyAddDeds = New Collection

            For Each objSourceAddDed In gobjGlobalData.SourceAdds.CollectionObj
                objSourceCompanyAddDeds.Add(objSourceAddDed)
            Next

        'All Deductions
        For Each objSourceAddDed In gobjGlobalData.SourceDeds.CollectionObj
            objSourceCompanyAddDeds.Add(objSourceAddDed)
        Next

        objTargetAddDeds = New Collection

        For Each objTargetAddDed In gobjGlobalData.TargetAdds.CollectionObj
            objTargetAddDeds.Add(objTargetAddDed)
        Next

        For Each objTargetAddDed In gobjGlobalData.TargetDeds.CollectionObj
            objTargetAddDeds.Add(objTargetAddDed)
        Next

        objSourceEmployeeAddDeds = New RALNOVEL.clsEmployeeAdditionDeductions
        objSourceEmployeeDeds = New RALNOVEL.clsEmployeeAdditionDeductions

        'Get the Additions and Deductions for this employee, based on the key to the source company + the employee + additiondeduction link tables
        mblnOK = gobjQTACBLSource.QGoldSelectEmployeeAdditions(vlngSourcePKEmployee, objSourceEmployeeAddDeds)
        mblnOK = gobjQTACBLSource.QGoldSelectEmployeeDeductions(vlngSourcePKEmployee, objSourceEmployeeDeds)

        'Combine the two results into a single collection that I can iterate thru - it doesnt matter whether a source employee has only Adds, only Deds or a combination
        Dim objSourceCombinedCollection As New Microsoft.VisualBasic.Collection

        ' Additions and deductions go into one list, so an employee with only one kind is handled
        ' the same way as one with both.
        For Each objSourceEmployeeAddDed In objSourceEmployeeAddDeds.CollectionObj
            objSourceCombinedCollection.Add(objSourceEmployeeAddDed)
        Next
        For Each objSourceEmployeeAddDed In objSourceEmployeeDeds.CollectionObj
            objSourceCombinedCollection.Add(objSourceEmployeeAddDed)
        Next

        ' An employee with no additions or deductions inserts nothing.
        If objSourceCombinedCollection.Count > 0 Then

            'Iterate through the collection (data for the current employee in the source company only)
            For Each objSourceEmployeeAddDed In objSourceCombinedCollection
                With objSourceEmployeeAddDed
                    ' Rounds each amount to two decimals before the loan test below compares them,
                    ' e.g. 12.3456 becomes "12.35". The formatted string is assigned back to the
                    ' source object under Option Strict Off, so the source record itself is
                    ' changed.
                    .Value = VB6.Format(.Value, "################0.00")
                    .BFLoanAmount = VB6.Format(.BFLoanAmount, "################0.00")
                    .BFLoanDeduction = VB6.Format(.BFLoanDeduction, "################0.00")
                    .LoanAmount = VB6.Format(.LoanAmount, "################0.00")
                    .LoanDeduction = VB6.Format(.LoanDeduction, "################0.00")
                End With 'objSourceEmployeeAddDed
                ' And binds tighter than Or, so a record is copied when LoanAmount is 0, or when
                ' it is positive and differs from BFLoanAmount. With LoanAmount 500 and
                ' BFLoanAmount 500 the record is skipped; with 500 and 300 it is copied. A
                ' negative LoanAmount is never copied.
                If (objSourceEmployeeAddDed.LoanAmount > 0) And Not (objSourceEmployeeAddDed.BFLoanAmount = objSourceEmployeeAddDed.LoanAmount) Or (objSourceEmployeeAddDed.LoanAmount = 0) Then
                    'Copy the values of every field in the current source record into the target record, except for those key values that
                    'will be different in the target database
                    Call CopySourceToTargetEmployeeAdditionDeduction(objSourceEmployeeAddDed, objTargetEmployeeAddDed)

                    'Assign the target employee table key, since the source one will be incorrect
                    With objSourceEmployeeAddDed
                        ' Set after the copy so that the target employee key replaces the old-year
                        ' one.
                        objTargetEmployeeAddDed.FKEmployee = vlngTargetPKEmployee
                        'Get the target key value that matches the source value and assign it to the target record
                        Call IdentifyTargetAddDedPK(.FKAdditionDeduction, objSourceCompanyAddDeds, objTargetAddDeds, lngTargetPKCodeId)
                        'Assign the target key to the target record
                        objTargetEmployeeAddDed.FKAdditionDeduction = lngTargetPKCodeId

                        'is it an addition or a deduction
                        Dim objAddDedCol As DRADANIX.clsAdditionDeductions
                        objAddDedCol = New DRADANIX.clsAdditionDeductions
                        mblnOK = gobjQTACBLTarget.QGoldSelectEntity("AdditionDeduction", lngTargetPKCodeId, objAddDedCol)

                        ' A row is inserted only when the mapped key finds an addition/deduction
                        ' in the target year; otherwise the employee record is skipped without
                        ' error.
                        If objAddDedCol.Count > 0 Then
                            ' Only BACS deductions carry a bank account, which is created or
                            ' matched in the target company. All others get the shared blank bank
                            ' account.
                            If objAddDedCol.Item(1).BACSDeduction Then

                                Call ProcessBankAccount(objSourceEmployeeAddDed.FKBankAccount, llngTargetPKBankAccount, vlngTargetPKCompany)

                                'set the target record employee deduction bank account fk
                                objTargetEmployeeAddDed.FKBankAccount = llngTargetPKBankAccount
                            Else
                                'leave as 0 for payment method does not = bacs or direct debit
                                objTargetEmployeeAddDed.FKBankAccount = gobjGlobalData.BlankBankAccount
                            End If

                            Call IdentifyTargetLUPaymentMethodPK(objSourceEmployeeAddDed.FKLUPaymentMethod, gobjGlobalData.SourceLUPaymentMethods, gobjGlobalData.TargetLUPaymentMethods, lngTargetPKPaymentMethodID, False)

                            ' -1 means the source payment method had no target match, so the
                            ' caller's payment method is used in its place.
                            If lngTargetPKPaymentMethodID = -1 Then
                                lngTargetPKPaymentMethodID = vlngFKLUPaymentMethod
                            Else
                                'may not be -1
                            End If

                            objTargetEmployeeAddDed.FKLUPaymentMethod = lngTargetPKPaymentMethodID

                            'Loop through all the source customers to get the customer's code
                            For Each objSourceCustomer In gobjGlobalData.SourceCustomers.CollectionObj
                                If objSourceCustomer.PKCustomer = objSourceEmployeeAddDed.FKCustomer Then
                                    strCustomerCode = objSourceCustomer.CustomerCode
                                    Exit For
                                End If
                            Next objSourceCustomer

                            'Loop through all the target customers to get the same code from the above
                            For Each objTargetCustomer In gobjGlobalData.TargetCustomers.CollectionObj
                                If objTargetCustomer.CustomerCode = strCustomerCode Then
                                    lngTargetPKCustomerID = objTargetCustomer.PKCustomer
                                    Exit For
                                End If
                            Next objTargetCustomer

                            'Set the FK to the new customer id
                            objTargetEmployeeAddDed.FKCustomer = lngTargetPKCustomerID

                            'Same again for billing rates
                            For Each objSourceBillingRate In gobjGlobalData.SourceBillingRates.CollectionObj
                                If objSourceBillingRate.PKBillingRate = objSourceEmployeeAddDed.FKBillingRate Then
                                    strBillingRateCode = objSourceBillingRate.RateCode
                                    Exit For
                                End If
                            Next objSourceBillingRate

                            'Loop through all the target billing rates to get the same code from the above
                            For Each objTargetBillingRate In gobjGlobalData.TargetBillingRates.CollectionObj
                                ' Rate codes are matched together with the mapped customer, so the
                                ' same code under a different customer is not taken.
                                If objTargetBillingRate.RateCode = strBillingRateCode And objTargetBillingRate.FKCustomer = lngTargetPKCustomerID Then
                                    lngTargetPKBillingRateID = objTargetBillingRate.PKBillingRate
                                    Exit For
                                End If
                            Next objTargetBillingRate

                            'Set the FK to the new billing rate id
                            objTargetEmployeeAddDed.FKBillingRate = lngTargetPKBillingRateID

                            'FKGeneralLedgers
                            Dim objSourceGLColl As RALNOVEL.clsGeneralLedgers
                            objSourceGLColl = New RALNOVEL.clsGeneralLedgers
                            ' A source ledger key that finds no row falls back to the target
                            ' company's ledger whose code and description are both empty.
                            mblnOK = gobjQTACBLSource.QGoldSelectEntity("GeneralLedger", .FKGeneralLedger, objSourceGLColl)

                            If objSourceGLColl.Count > 0 Then

                                Call IdentifyTargetGLRecordPK(objSourceGLColl.Item(1).PKGeneralLedger, gobjGlobalData.SourceCompanyGLs, gobjGlobalData.TargetCompanyGLs, lngTargetPKGL)
                                objTargetEmployeeAddDed.FKGeneralLedger = lngTargetPKGL

                            Else

                                ' Set FK GeneralLedgerID to primary key with empty Account Code and Short Description. (QA-89 & QB-93)
                                Dim objGeneralLedgerCollection As DRADANIX.clsGeneralLedgers
                                objGeneralLedgerCollection = New DRADANIX.clsGeneralLedgers

                                mblnOK = gobjQTACBLTarget.QGoldSelectEntityByFK("GeneralLedger", "Company", vlngTargetPKCompany, objGeneralLedgerCollection)

                                For Each objTargetGL In objGeneralLedgerCollection.CollectionObj
                                    ' The first ledger with both fields empty is taken; later
                                    ' blank ledgers are ignored.
                                    If objTargetGL.GLCode = "" And objTargetGL.GLDescription = "" Then
                                        llngTargetPKGL = objTargetGL.PKGeneralLedger
                                        Exit For
                                    End If
                                Next

                                objTargetEmployeeAddDed.FKGeneralLedger = llngTargetPKGL
                            End If


                            'FKDeptartment
                            Dim objSourceDeptColl As RALNOVEL.clsDepartments
                            objSourceDeptColl = New RALNOVEL.clsDepartments
                            mblnOK = gobjQTACBLSource.QGoldSelectEntity("Department", .FKDepartment, objSourceDeptColl)

                            'this table just stores the fkDepartment.  So if the record does not exist do not add it.
                            If objSourceDeptColl.Count > 0 Then

                                ' The department is mapped from the key of the row actually found,
                                ' not from the raw FK, so a dangling FK takes the blank-default
                                ' branch instead.
                                Call IdentifyTargetDepartmentPK(objSourceDeptColl.Item(1).PKDepartment, gobjGlobalData.SourceDepartments, gobjGlobalData.TargetDepartments, lngTargetPKDepartment)
                                objTargetEmployeeAddDed.FKDepartment = lngTargetPKDepartment

                            Else

                                ' Set FK DepartmentID to primary key with empty Department Name and Short Code. (QA-85 & QB-92)
                                Dim objDepartmentCollection As DRADANIX.clsDepartments
                                objDepartmentCollection = New DRADANIX.clsDepartments

                                mblnOK = gobjQTACBLTarget.QGoldSelectEntityByFK("Department", "Company", vlngTargetPKCompany, objDepartmentCollection)

                                For Each objTargetDepartment In objDepartmentCollection.CollectionObj
                                    ' The first department with an empty name and short code is
                                    ' taken as the blank default.
                                    If objTargetDepartment.DepartmentName = "" And objTargetDepartment.ShortCode = "" Then
                                        llngTargetPKDepartment = objTargetDepartment.PKDepartment
                                        Exit For
                                    End If
                                Next

                                objTargetEmployeeAddDed.FKDepartment = llngTargetPKDepartment
                            End If

                            'Add the record to the 1617 database
                            mblnOK = InsertEmployeeAddDedRecord(objTargetEmployeeAddDed)
                        End If

                    End With

                End If
            Next objSourceEmployeeAddDed

        End If

        ' This holds only the outcome of the last select or insert. For an employee with no rows
        ' it is the result of the deductions select.
        ProcessEmployeeAddDeds = mblnOK

        'Do some memory cleanup
        objSourceCompanyAddDeds = Nothing
        objTargetAddDeds = Nothing
        objSourceCombinedCollection = Nothing
        objSourceAddDed = Nothing
        objTargetAddDed = Nothing
        objSourceEmployeeAddDeds = Nothing
        objSourceEmployeeDeds = Nothing
        objTargetEmployeeAddDed = Nothing
        objSourceEmployeeAddDed = Nothing
        Exit Function

ErrHandler:
        ' Errors are not turned into a False result; they are re-raised to the caller. Source is
        ' replaced only when it is the application title, so errors raised in deeper components
        ' keep their own source.
        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.ProcessEmployeeAddDeds"
            End If
            .Raise(Err().Number, .Source, Err().Description)
        End With

    End Function

    ''' <summary>
    ''' Copies one employee's pension fund rows into the target year, remapping fund and scheme type
    ''' keys. For AE pensions it also finds or adds the AE group and payment source in the target
    ''' company.
    ''' </summary>
    Public Function ProcessEmployeePensionFunds(ByVal vlngSourcePKEmployee As Integer,
                                                ByVal vlngTargetPKEmployee As Integer,
                                                ByVal vlngFKSourceAEGroup As Long,
                                                ByVal vlngFKSourcePaymentSource As Long,
                                                ByVal vlngTargetPKCompany As Long,
                                                ByVal vlngSourcePKCompany As Long) As Boolean

        '************************************************************************************************
        'Description:   Process the employee pension funds
        'Parameters:    SourcePKEmployee - 1516 employee id
        '               TargetPKEmployee - 1617 employee id
        'Returns:       True or false indicating success
        '************************************************************************************************

        Dim mblnOK As Boolean
        Dim objSourceEmployeePensionFunds As RALNOVEL.clsEmployeePensionFunds
        ' One target object is reused for every fund inserted.
        Dim objTargetEmployeePensionFund As DRADANIX.clsEmployeePensionFund = New DRADANIX.clsEmployeePensionFund
        Dim objSourceEmployeePensionFund As RALNOVEL.clsEmployeePensionFund
        Dim lngTargetPKPensionFund As Integer
        Dim lngTargetPKSchemeType As Integer
        Dim objTargetPensionFund As DRADANIX.clsPensionFund = New DRADANIX.clsPensionFund
        Dim lngTargetPKAEGroup As Long
        Dim objTargetAEGroup As DRADANIX.clsAEGroups = New DRADANIX.clsAEGroups
        Dim lngTargetPKPaymentSource As Long
        Dim objTargetPaymentSource As DRADANIX.clsPaymentSources = New DRADANIX.clsPaymentSources
        Dim objSourceAEGroup As RALNOVEL.clsAEGroups = New RALNOVEL.clsAEGroups
        Dim objSourcePaymentSource As RALNOVEL.clsPaymentSources = New RALNOVEL.clsPaymentSources

        On Error GoTo ErrHandler

        'Create an instance of the source employee pension fund object
        objSourceEmployeePensionFunds = New RALNOVEL.clsEmployeePensionFunds

        'For the current employee, get all the pension funds in the source company
        mblnOK = gobjQTACBLSource.QGoldSelectEmployeePensionFunds(vlngSourcePKEmployee, objSourceEmployeePensionFunds)

        'Check to see if there actually are any
        If objSourceEmployeePensionFunds.Count > 0 Then

            'Iterate through the collection
            For Each objSourceEmployeePensionFund In objSourceEmployeePensionFunds.CollectionObj

                ' These flags live in global data and carry across employees. The first fund seen
                ' in the run sets PensionLimitSetting, and any later fund with a different Limits
                ' value clears PensionLimitSettingsAreTheSame. Nothing here sets it back to True.
                If gobjGlobalData.PensionLimitSettingsAreTheSame Then
                    'first time in this subroutine set limit setting to that of the loop
                    If gobjGlobalData.FirstTimeIn Then
                        gobjGlobalData.FirstTimeIn = False
                        gobjGlobalData.PensionLimitSetting = objSourceEmployeePensionFund.Limits
                    Else
                        If objSourceEmployeePensionFund.Limits <> gobjGlobalData.PensionLimitSetting Then
                            'limit setting has changed during iteration through objSourceEmployeePensionFunds
                            gobjGlobalData.PensionLimitSettingsAreTheSame = False

                        End If
                    End If

                End If

                ' Latches to True once any fund in the run has Limits set; it is never reset here.
                If Not gobjGlobalData.CalcPensionablePayBetweenLELandUEL Then
                    If objSourceEmployeePensionFund.Limits Then
                        gobjGlobalData.CalcPensionablePayBetweenLELandUEL = True
                    End If
                End If


                ' And binds tighter than Or, so this reads (end date test And Not AEPension) Or
                ' AEPension. AE pensions are therefore always copied, and other funds only when
                ' the end date equals one of the two fixed dates or falls on or after the
                ' year-start date built from 2016.
                If ((objSourceEmployeePensionFund.PensionEndDate = #1/1/1800# Or objSourceEmployeePensionFund.PensionEndDate = #12/30/1899#) Or (CDate2Julian(objSourceEmployeePensionFund.PensionEndDate) >= CDate2Julian(#4/6/2016#))) And Not objSourceEmployeePensionFund.AEPension Or objSourceEmployeePensionFund.AEPension Then

                    'Transfer the data from the current source record to the 'shell' target record
                    Call CopySourceToTargetEmployeePensionFund(objSourceEmployeePensionFund, objTargetEmployeePensionFund)

                    With objSourceEmployeePensionFund
                        'Assign the target employee table key, since the source one will be incorrect
                        objTargetEmployeePensionFund.FKEmployee = vlngTargetPKEmployee
                        ' The fund and scheme type keys are remapped through the source/target
                        ' lists held in global data.
                        Call IdentifyTargetPensionFundPK(.FKPensionFund, gobjGlobalData.SourceCompanyPensionFunds, gobjGlobalData.TargetCompanyPensionFunds, lngTargetPKPensionFund)
                        objTargetEmployeePensionFund.FKPensionFund = lngTargetPKPensionFund

                        Call IdentifyTargetLUPensionSchemeTypePK(.FKLUPensionSchemeType, gobjGlobalData.SourceLUPensionSchemeTypes, gobjGlobalData.TargetLUPensionSchemeTypes, lngTargetPKSchemeType)
                        objTargetEmployeePensionFund.FKLUPensionSchemeType = lngTargetPKSchemeType

                        'build the payment source and the aegroups tables in the target company

                        If objSourceEmployeePensionFund.AEPension = True Then
                            'find or add the aegroup record to the target database and return the target primary key to link back to the employeepensionfund record
                            ProcessAEGroup(objSourceEmployeePensionFund.FKAEGroup, vlngTargetPKCompany, objTargetAEGroup)

                            'Get the target key value that matches the source value and assign it to the target record
                            Call IdentifyTargetAEGroupPK(objSourceEmployeePensionFund.FKAEGroup, gobjGlobalData.SourceAEGroups, objTargetAEGroup, lngTargetPKAEGroup)
                            ' The AE group lookup searches objTargetAEGroup, the object just
                            ' passed to ProcessAEGroup, so that call has to come first. The same
                            ' order applies to the payment source below. For non-AE funds
                            ' FKAEGroup and FKPaymentSource are not assigned in this block.
                            objTargetEmployeePensionFund.FKAEGroup = lngTargetPKAEGroup

                            'find or add the paymentsource record to the target database and return the target primary key to link back to the employeepensionfund record
                            ProcessPaymentSource(objSourceEmployeePensionFund.FKPaymentSource, vlngTargetPKCompany, objTargetPaymentSource)

                            'Get the target key value that matches the source value and assign it to the target record
                            Call IdentifyTargetPaymentSourcePK(objSourceEmployeePensionFund.FKPaymentSource, gobjGlobalData.SourcePaymentSources, objTargetPaymentSource, lngTargetPKPaymentSource)
                            objTargetEmployeePensionFund.FKPaymentSource = lngTargetPKPaymentSource
                        End If

                        'Add the record to the 1617 database
                        mblnOK = InsertEmployeePensionFundRecord(objTargetEmployeePensionFund)

                    End With 'objSourceEmployeePensionFund
                End If
            Next objSourceEmployeePensionFund

        End If

        ' This holds only the outcome of the last select or insert. With no funds it is the result
        ' of the select.
        ProcessEmployeePensionFunds = mblnOK

        'Do some memory cleanup
        objSourceEmployeePensionFunds = Nothing
        objSourceEmployeePensionFund = Nothing
        objTargetEmployeePensionFund = Nothing

        Exit Function

' Re-raises to the caller, tagging the source only when it is the application title.
ErrHandler:
        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.ProcessEmployeePensionFunds"
            End If
            .Raise(Err().Number, .Source, Err().Description)
        End With

    End Function

    ''' <summary>
    ''' Copies one employee's department costings into the target year, remapping the department
    ''' key.
    ''' </summary>
    Public Function ProcessEmployeeDepartmentCostings(ByVal vlngSourcePKEmployee As Integer,
                                                      ByVal vlngTargetPKEmployee As Integer) As Boolean

        '************************************************************************************************
        'Description:   Process the employee department costings
        'Parameters:    SourcePKEmployee - 1516 employee id
        '               TargetPKEmployee - 1617 employee id
        'Returns:       True or false indicating success
        '************************************************************************************************

        Dim mblnOK As Boolean
        Dim lngDepartmentID As Integer
        Dim objSourceDepartmentCostings As RALNOVEL.clsDepartmentCostings
        Dim objSourceDepartmentCosting As RALNOVEL.clsDepartmentCosting
        Dim objTargetDepartmentCosting As DRADANIX.clsDepartmentCosting = New DRADANIX.clsDepartmentCosting
        On Error GoTo ErrHandler

        'Create an instance of the source department costings object
        objSourceDepartmentCostings = New RALNOVEL.clsDepartmentCostings

        'For the current employee, get all the department costings
        mblnOK = gobjQTACBLSource.QGoldSelectEntityByFK("DepartmentCosting", "Employee", vlngSourcePKEmployee, objSourceDepartmentCostings)

        'Check to see if there actually are any
        If objSourceDepartmentCostings.Count > 0 Then

            'Iterate through the collection
            For Each objSourceDepartmentCosting In objSourceDepartmentCostings.CollectionObj

                'Transfer the data from the current source record to the 'shell' target record
                Call CopySourceToTargetDepartmentCosting(objSourceDepartmentCosting, objTargetDepartmentCosting)

                'Map the source key on the record to its matching value in the target data
                Call IdentifyTargetDepartmentPK(objTargetDepartmentCosting.FKDepartment, gobjGlobalData.SourceDepartments, gobjGlobalData.TargetDepartments, lngDepartmentID)

                'Assign the target key to the target record
                objTargetDepartmentCosting.FKDepartment = lngDepartmentID
                ' FKDepartment above is mapped from the target record's FKDepartment as it stands
                ' after the copy, so the copy has to run before the lookup. FKEmployee is then
                ' replaced with the new-year key.
                objTargetDepartmentCosting.FKEmployee = vlngTargetPKEmployee

                'Add the record to the 1617 database
                mblnOK = InsertDepartmentCostingRecord(objTargetDepartmentCosting)

            Next objSourceDepartmentCosting

        End If

        ' This holds only the outcome of the last select or insert. With no costings it is the
        ' result of the select.
        ProcessEmployeeDepartmentCostings = mblnOK

        'Do some memory cleanup
        objSourceDepartmentCostings = Nothing
        objSourceDepartmentCosting = Nothing
        objTargetDepartmentCosting = Nothing


        Exit Function

' Re-raises to the caller, tagging the source only when it is the application title.
ErrHandler:
        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.ProcessEmployeeDepartmentCostings"
            End If
            .Raise(Err().Number, .Source, Err().Description)
        End With

    End Function

    ''' <summary>
    ''' Copies one employee's pay history into the target year, remapping the pay frequency key.
    ''' </summary>
    Public Function ProcessPayHistory(ByVal vlngSourcePKEmployee As Integer,
                                      ByVal vlngTargetPKEmployee As Integer) As Boolean


        Dim mblnOK As Boolean
        Dim objSourceEmployees As RALNOVEL.clsEmployees
        Dim colSourcePayHistorys As RALNOVEL.clsPayHistorys
        Dim TargetCalculationType As Integer
        Dim lngTargetPKLUPayFrequencyID As Integer
        Dim objSourcePayHistory As RALNOVEL.clsPayHistory
        Dim objTargetPayHistory As DRADANIX.clsPayHistory = New DRADANIX.clsPayHistory
        On Error GoTo ErrHandler

        'For the current employee in the source company, get all the PayHistory
        colSourcePayHistorys = New RALNOVEL.clsPayHistorys
        ' This select takes the collection first and the employee key second, the reverse of the
        ' other select calls.
        mblnOK = gobjQTACBLSource.QGoldSelectPayHistoryByEmployee(colSourcePayHistorys, vlngSourcePKEmployee)

        objSourceEmployees = New RALNOVEL.clsEmployees
        'get the source employee
        If gobjQTACBLSource.QGoldSelectEntity("Employee", vlngSourcePKEmployee, objSourceEmployees) Then
            ' The collection is indexed from 1.
            TargetCalculationType = objSourceEmployees(1).CalculationType
        End If
        'Check to see if there actually are any
        If colSourcePayHistorys.Count > 0 Then
            'Iterate through the collection
            For Each objSourcePayHistory In colSourcePayHistorys.CollectionObj

                'Transfer the data from the current source record to the 'shell' target record
                Call CopySourceToTargetPayHistory(objSourcePayHistory, objTargetPayHistory)

                'Map the source key on the source record to its matching value in the target data and assign that value to the target record
                Call IdentifyTargetLUPayFrequencyPK(objSourcePayHistory.FKPayFrequency, gobjGlobalData.SourceLUPayFrequencys, gobjGlobalData.TargetLUPayFrequencys, lngTargetPKLUPayFrequencyID)
                'Assign the target key to the target record
                With objTargetPayHistory
                    .FKPayFrequency = lngTargetPKLUPayFrequencyID
                    .FKEmployee = vlngTargetPKEmployee
                End With
                'Add the record to the 1617 database
                mblnOK = InsertPayHistoryRecord(objTargetPayHistory)

            Next objSourcePayHistory

        End If

        ' This holds only the outcome of the last select or insert. With no history it is the
        ' result of the select.
        ProcessPayHistory = mblnOK

        'Do some memory cleanup
        colSourcePayHistorys = Nothing
        objSourcePayHistory = Nothing
        objTargetPayHistory = Nothing
        Exit Function

' Re-raises to the caller, tagging the source only when it is the application title.
ErrHandler:
        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.ProcessPayHistory"
            End If
            .Raise(Err().Number, .Source, Err().Description)
        End With

    End Function

End Module
