' Reads and writes the target database for the migration. OpenTargetConnection has to succeed
' before any routine that goes through gobjQTACBLTarget, and CloseTargetConnection ends that same
' shared session. Select routines fill collections held on gobjGlobalData, and later routines read
' them; for example, the calendar builders scan gobjGlobalData.TargetLUTaxYears, so
' SelectTargetLookupRecords must run before them. The two-week and four-week builders and
' InsertEOYTotalRecord do not copy one record: each derives a whole series of rows from its inputs
' and inserts them one by one. Every routine hands exceptions back to its caller, so a False
' result means the library reported failure, not that an error occurred.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports ZenbeFen.modGeneric
Imports DRADANIX.clsEOYTotal
Imports DRADANIX.clsRegistration
Imports RALNOVEL.clsCompanyTwoWeek
Imports RALNOVEL.clsCompanyFourWeek
Imports QUAVOLIX.Datasets.Standard
''' <summary>
''' Wraps the target database calls used by the migration. Each function makes one call, or a short
''' fixed series of calls, through gobjQTACBLTarget or a OBROTOR class, records the outcome with
''' WriteToFile where shown, and returns the Boolean result. Most insert wrappers copy the new key
''' into the object's PK property only when the insert succeeds.
''' </summary>
Module modTarget

    ''' <summary>
    ''' Prefix joined to each procedure's name to form the label an error carries when it is
    ''' re-raised, for example "modTarget.OpenTargetConnection".
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "modTarget"

    ''' <summary>
    ''' Opens the shared target connection from the settings held on gobjGlobalData. It returns True
    ''' when the library accepts them. A refused connection gives the user a message box and returns
    ''' False, while an exception is re-raised to the caller instead.
    ''' </summary>
    Public Function OpenTargetConnection() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".OpenTargetConnection"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim objGlobalData As clsGlobalData

        ' Local alias for the global settings object. Releasing it at the end drops only this
        ' reference, never the global object itself.
        objGlobalData = gobjGlobalData

        ' The presence of this folder on the machine acts as a switch. When it exists, a message
        ' box lists every connection setting before the open is tried; when it is absent the step
        ' is skipped and nothing is shown.
        If (System.IO.Directory.Exists("c:\MIGRATE_MSG") = True) Then

            MsgBox(".TargetDBFile = " & objGlobalData.TargetDBFile & vbCrLf _
            & ", .TargetFolder = " & objGlobalData.TargetFolder & vbCrLf _
              & ", .TargetDBPassword = " & objGlobalData.TargetDBPassword & vbCrLf _
              & ", .TargetDBProvider = " & objGlobalData.TargetDBProvider & vbCrLf _
            & ", .TargetDataTarget = " & objGlobalData.TargetDataSource & vbCrLf _
              & ", .TargetConnectionString = " & objGlobalData.TargetConnectionString & vbCrLf _
              & ", .TargetUserID = " & objGlobalData.TargetUserID _
            )


        End If


        ' The seven settings and the fixed string "15" are passed by position, so their order must
        ' match the parameter list of QGoldOpenConnection. Reordering the settings here would hand
        ' the library the wrong values without any compile error, because Option Strict is off.
        blnOK = gobjQTACBLTarget.QGoldOpenConnection(objGlobalData.TargetDBFile, _
            objGlobalData.TargetFolder, _
            objGlobalData.TargetDBPassword, _
            objGlobalData.TargetDBProvider, _
            objGlobalData.TargetDataSource, _
            objGlobalData.TargetConnectionString, _
            objGlobalData.TargetUserID, _
            "15")

        ' The outcome is logged whether or not the open worked, with the database file name in
        ' brackets so a log from several runs shows which database was used.
        WriteToFile("Open Target Database Connection", blnOK, "[" & objGlobalData.TargetDBFile & "]")

        ' A failed open is reported to the user but not raised. The caller must therefore check
        ' the returned value before calling any routine that uses gobjQTACBLTarget, or those calls
        ' will run against an unopened connection.
        If Not blnOK Then
            MsgBox("Can't connect to the " & objGlobalData.TargetDBFile & " target database in " & objGlobalData.TargetFolder & ".", MsgBoxStyle.Exclamation, gobjGlobalData.ApplicationTitle)
        End If

        objGlobalData = Nothing

        OpenTargetConnection = blnOK

        Exit Function

ErrLabel:

        ' An error whose Source matches the application title, ignoring case, is relabelled with
        ' this procedure's name so the caller can see where it arose. An error already carrying
        ' any other source keeps it. Re-raising passes the error up, so on an exception the
        ' function never reaches its normal return.
        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Ends the session opened by OpenTargetConnection. Call it last, after every routine that
    ''' reads or writes through gobjQTACBLTarget, since all of them share this one connection.
    ''' </summary>
    Public Function CloseTargetConnection() As Boolean
        '--------------------------------------------
        ' purpose: closes the target database connection
        '  params: none
        ' returns: boolean indicating success or failure
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".CloseTargetConnection"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean

        blnOK = gobjQTACBLTarget.QGoldCloseConnection()
        ' An entry with empty text and a True flag is written first, so the close entry in the log
        ' follows it rather than directly after the last insert.
        WriteToFile("", True, "")
        ' The file name in the log comes from the settings object, not from the connection that
        ' was just closed.
        WriteToFile("Close Target Database Connection", blnOK, "[" & gobjGlobalData.TargetDBFile & "]")

        CloseTargetConnection = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Inserts one Audit row through the shared connection. When the library reports success, the
    ''' key it generated is written back to robjAudit.PKAudit, so the caller's object then
    ''' identifies the stored row.
    ''' </summary>
    Public Function InsertTargetAuditRecord(ByRef robjAudit As DRADANIX.clsAudit) As Boolean
        '--------------------------------------------
        ' purpose: inserts a target Audit record
        '  params: robjAudit: clsAudit object to be inserted
        ' returns: boolean indicating success or failure
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertTargetAuditRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        ' Starts at 0 and is read only when the insert succeeds, so a failed insert leaves PKAudit
        ' exactly as the caller set it.
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("Audit", robjAudit, lngPKValue)
        WriteToFile("Insert Audit", blnOK)

        If blnOK Then
            robjAudit.PKAudit = lngPKValue

        End If

        InsertTargetAuditRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Inserts a Registration row and, on success only, stores the generated key in PKRegistration
    ''' on the caller's object. A failed insert changes nothing on the object and is still logged.
    ''' </summary>
    Public Function InsertRegistrationRecord(ByRef robjRegistration As DRADANIX.clsRegistration) As Boolean
        '--------------------------------------------------------------------------------
        ' purpose: inserts a Registration record on the TARGET database
        ' created: 2010105
        '--------------------------------------------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertRegistrationRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        ' The table name string selects which target table the library writes to; it has to match
        ' the entity type of the object passed.
        blnOK = gobjQTACBLTarget.QGoldInsertEntity("Registration", robjRegistration, lngPKValue)
        WriteToFile("Insert Registration", blnOK)

        If blnOK Then
            robjRegistration.PKRegistration = lngPKValue
        End If

        InsertRegistrationRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a DepartmentCosting row and then runs a second call that looks up the department by
    ''' FKDepartment, purely to put its name in the log.
    ''' </summary>
    Public Function InsertDepartmentCostingRecord(ByRef robjDepartmentCosting As DRADANIX.clsDepartmentCosting) As Boolean
        '----------------------------------------------------------------------------
        ' purpose: inserts a DepartmentCosting record on the TARGET database
        ' created: Jun 2010
        '----------------------------------------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertDepartmentCostingRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long
        ' Filled by the department lookup below and used only for the log text; it plays no part
        ' in the insert.
        Dim objDepartments As New DRADANIX.clsDepartments

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("DepartmentCosting", robjDepartmentCosting, lngPKValue)
        ' If the department lookup fails, no log entry is written for this insert at all, even
        ' though the insert result is still returned. A costing row whose FKDepartment matches
        ' nothing can therefore be inserted silently.
        If (gobjQTACBLTarget.QGoldSelectEntity("Department", robjDepartmentCosting.FKDepartment, objDepartments) = True) Then
            ' Takes the first row of the lookup result; the index is 1-based.
            WriteToFile("Insert Department costing", blnOK, "[" & objDepartments(1).DepartmentName & "]")
        End If

        ' The key is copied only after the lookup and log, so an error raised by the lookup goes
        ' to ErrLabel before PKDepartmentCosting is set, even when the insert itself worked.
        If blnOK Then robjDepartmentCosting.PKDepartmentCosting = lngPKValue

        InsertDepartmentCostingRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a BankAccount row, logs it under the account name, and on success writes the new key
    ''' into PKBankAccount.
    ''' </summary>
    Public Function InsertBankAccountRecord(ByRef robjBankAccount As DRADANIX.clsBankAccount) As Boolean
        '--------------------------------------------------------------------------------
        ' purpose: inserts a BankAccount record on the TARGET database
        ' created: Jun 2010
        '--------------------------------------------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertBankAccountRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("BankAccount", robjBankAccount, lngPKValue)
        ' The name is read from the object after the insert, so the log shows the name as it
        ' stands once the library has finished with the object.
        WriteToFile("Insert Bank Account", blnOK, "[" & robjBankAccount.BankAccountName & "]")


        If blnOK Then robjBankAccount.PKBankAccount = lngPKValue

        InsertBankAccountRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a Company row. The key copied into PKCompany on success is the kind of value the
    ''' routines below that take vlngPKCompany place in their FKCompany fields.
    ''' </summary>
    Public Function InsertCompanyRecord(ByRef robjCompany As DRADANIX.clsCompany) As Boolean
        '--------------------------------------------------------------------------------
        ' purpose: inserts a company record on the TARGET database
        ' created: Jun 2010
        '--------------------------------------------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertCompanyRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("Company", robjCompany, lngPKValue)
        ' The company name in brackets lets a failed company insert be found in the log.
        WriteToFile("Insert Company", blnOK, "[" & robjCompany.CompanyName & "]")

        If blnOK Then robjCompany.PKCompany = lngPKValue


        InsertCompanyRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a ReportDeptDivLoc row and copies its key back on success. Unlike most inserts here
    ''' it writes no log entry, so its result is visible only through the returned value.
    ''' </summary>
    Public Function InsertReportDeptDivLocRecord(ByRef robjReportDeptDivLoc As DRADANIX.clsReportDeptDivLoc) As Boolean
        '--------------------------------------------------------------------------------
        ' purpose: inserts a ReportDeptDivLoc record on the TARGET database
        ' created: Jun 2010
        '--------------------------------------------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertReportDeptDivLocRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("ReportDeptDivLoc", robjReportDeptDivLoc, lngPKValue)
        If blnOK Then robjReportDeptDivLoc.PKReportDeptDivLoc = lngPKValue

        InsertReportDeptDivLocRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a Contact row, logs forename and surname joined by one space, and on success stores
    ''' the new key in PKContact.
    ''' </summary>
    Public Function InsertContactRecord(ByRef robjContact As DRADANIX.clsContact) As Boolean
        '--------------------------------------------
        ' purpose: inserts a contact record on the TARGET database
        ' created: Jun 2010
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertContactRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("Contact", robjContact, lngPKValue)

        ' Example: forename "Ann" and surname "Lee" are logged as "[Ann Lee]"; an empty forename
        ' leaves a leading space inside the brackets.
        WriteToFile("Insert Contact", blnOK, "[" & robjContact.Forename & " " & robjContact.Surname & "]")

        If blnOK Then robjContact.PKContact = lngPKValue

        InsertContactRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a TaxDistrict row. The log shows both the district code and its description,
    ''' separated by a space, so two districts sharing a description can still be told apart.
    ''' </summary>
    Public Function InsertTaxDistrictRecord(ByRef robjTaxDistrict As DRADANIX.clsTaxDistrict) As Boolean
        '--------------------------------------------
        ' purpose: inserts a taxDist record on the TARGET database
        ' created: Jun 2010
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertTaxDistrictRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("TaxDistrict", robjTaxDistrict, lngPKValue)

        WriteToFile("Insert TaxDistrict", blnOK, "[" & robjTaxDistrict.TaxDistrict & " " & robjTaxDistrict.Description & "]")

        ' The key is written back only on success, so callers that later use PKTaxDistrict as a
        ' foreign key must check the returned value first.
        If blnOK Then robjTaxDistrict.PKTaxDistrict = lngPKValue

        InsertTaxDistrictRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts the DefaultUserManagement row with no detail in the log; on success the generated
    ''' key is stored in PKDefaultUserManagement.
    ''' </summary>
    Public Function InsertDefaultUserManagementRecord(ByRef robjDefaultUserManagement As DRADANIX.clsDefaultUserManagement) As Boolean
        '----------------------------------------------------------------------------
        ' purpose: inserts a defaultUserManagement record on the TARGET database
        ' created: Jun 2010
        '----------------------------------------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertDefaultUserManagementRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("DefaultUserManagement", robjDefaultUserManagement, lngPKValue)
        WriteToFile("Insert DefaultUserManagement", blnOK)

        If blnOK Then robjDefaultUserManagement.PKDefaultUserManagement = lngPKValue

        InsertDefaultUserManagementRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts an FBIRegistration row, logging the agent id so each registration can be traced, and
    ''' stores the new key in PKFBIRegistration on success.
    ''' </summary>
    Public Function InsertFBIRegistrationRecord(ByRef robjFBIRegistration As DRADANIX.clsFBIRegistration) As Boolean
        '----------------------------------------------------------------------------
        ' purpose: inserts a FBIRegistration record on the TARGET database
        ' created: Jun 2010
        '----------------------------------------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertFBIRegistrationRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("FBIRegistration", robjFBIRegistration, lngPKValue)
        WriteToFile("Insert FBI Registration", blnOK, "[Agent ID: " & robjFBIRegistration.AgentID & "]")

        If blnOK Then robjFBIRegistration.PKFBIRegistration = lngPKValue

        InsertFBIRegistrationRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a Division row. The name is trimmed for the log only; the object still holds the
    ''' untrimmed value that was inserted.
    ''' </summary>
    Public Function InsertDivisionRecord(ByRef robjDivision As DRADANIX.clsDivision) As Boolean
        '----------------------------------------------------------------------------
        ' purpose: inserts a Division record on the TARGET database
        ' created: Jun 2010
        '----------------------------------------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertDivisionRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("Division", robjDivision, lngPKValue)
        WriteToFile("Insert Division", blnOK, "[" & Trim(robjDivision.DivisionName) & "]")

        ' A failed insert leaves PKDivision untouched, so the caller cannot rely on it being
        ' reset.
        If blnOK Then robjDivision.PKDivision = lngPKValue

        InsertDivisionRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a Beneficiary row, logging the trimmed beneficiary text, and on success stores the
    ''' generated key in PKBeneficiary.
    ''' </summary>
    Public Function InsertBeneficiaryRecord(ByRef robjBeneficiary As DRADANIX.clsBeneficiary) As Boolean
        '------------------------------------------------------------------------------------------------------
        ' purpose: inserts a Beneficiary record on the TARGET database
        ' created: 02/07/2010 16:10
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertBeneficiaryRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("Beneficiary", robjBeneficiary, lngPKValue)

        WriteToFile("Insert Beneficiary", blnOK, "[" & Trim(robjBeneficiary.Beneficiary) & "]")

        If blnOK Then robjBeneficiary.PKBeneficiary = lngPKValue

        ' exit gracefully
        InsertBeneficiaryRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts one PensionExportDetail row, logged by its trimmed column name; the new key goes
    ''' into PKPensionExportDetail on success.
    ''' </summary>
    Public Function InsertPensionExportDetailRecord(ByRef robjPensionExportDetail As DRADANIX.clsPensionExportDetail) As Boolean
        '------------------------------------------------------------------------------------------------------
        ' purpose: inserts a PensionExportDetail record on the TARGET database
        ' created: 02/07/2010 16:16
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertPensionExportDetailRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        ' The detail row is written as it stands; any link to its parent export must already be
        ' set on the object by the caller.
        blnOK = gobjQTACBLTarget.QGoldInsertEntity("PensionExportDetail", robjPensionExportDetail, lngPKValue)

        WriteToFile("Insert Pension Export Detail", blnOK, "[" & Trim(robjPensionExportDetail.ColumnName) & "]")

        If blnOK Then robjPensionExportDetail.PKPensionExportDetail = lngPKValue

        ' exit gracefully
        InsertPensionExportDetailRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a PensionExport row, logged by its trimmed file definition name, and copies the new
    ''' key into PKPensionExport on success.
    ''' </summary>
    Public Function InsertPensionExportRecord(ByRef robjPensionExport As DRADANIX.clsPensionExport) As Boolean
        '------------------------------------------------------------------------------------------------------
        ' purpose: inserts a PensionExport record on the TARGET database
        ' created: 02/07/2010 16:24
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertPensionExportRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("PensionExport", robjPensionExport, lngPKValue)

        WriteToFile("Insert PensionExport", blnOK, "[" & Trim(robjPensionExport.FileDefinitionName) & "]")

        ' Callers that add detail, field or group rows for this export need this key, so it must
        ' be read only after a successful return.
        If blnOK Then robjPensionExport.PKPensionExport = lngPKValue

        ' exit gracefully
        InsertPensionExportRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a PensionExportField row, logged by its trimmed field description, and stores the
    ''' generated key in PKPensionExportField on success.
    ''' </summary>
    Public Function InsertPensionExportFieldRecord(ByRef robjPensionExportField As DRADANIX.clsPensionExportField) As Boolean
        '------------------------------------------------------------------------------------------------------
        ' purpose: inserts a PensionExportField record on the TARGET database
        ' created: 02/07/2010 16:27
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertPensionExportFieldRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("PensionExportField", robjPensionExportField, lngPKValue)

        WriteToFile("Insert PensionExportField", blnOK, "[" & Trim(robjPensionExportField.FieldDescription) & "]")

        If blnOK Then robjPensionExportField.PKPensionExportField = lngPKValue

        ' exit gracefully
        InsertPensionExportFieldRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a PensionExportGroup row, logged by its trimmed RowGroup value; the new key goes
    ''' into PKPensionExportGroup only when the insert succeeds.
    ''' </summary>
    Public Function InsertPensionExportGroupRecord(ByRef robjPensionExportGroup As DRADANIX.clsPensionExportGroup) As Boolean
        '------------------------------------------------------------------------------------------------------
        ' purpose: inserts a PensionExportGroup record on the TARGET database
        ' created: 02/07/2010 16:31
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertPensionExportGroupRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("PensionExportGroup", robjPensionExportGroup, lngPKValue)

        ' Trim works on the RowGroup value through an implicit conversion, which Option Strict Off
        ' permits whatever the property's type.
        WriteToFile("Insert PensionExportGroup", blnOK, "[" & Trim(robjPensionExportGroup.RowGroup) & "]")

        If blnOK Then robjPensionExportGroup.PKPensionExportGroup = lngPKValue

        ' exit gracefully
        InsertPensionExportGroupRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a BeneficiaryType row, logging the trimmed type text, and on success copies the
    ''' generated key into PKBeneficiaryType.
    ''' </summary>
    Public Function InsertBeneficiaryTypeRecord(ByRef robjBeneficiaryType As DRADANIX.clsBeneficiaryType) As Boolean
        '------------------------------------------------------------------------------------------------------
        ' purpose: inserts a BeneficiaryType record on the TARGET database
        ' created: 02/07/2010 16:34
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertBeneficiaryTypeRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("BeneficiaryType", robjBeneficiaryType, lngPKValue)

        WriteToFile("Insert BeneficiaryType", blnOK, "[" & Trim(robjBeneficiaryType.BeneficiaryType) & "]")

        If blnOK Then robjBeneficiaryType.PKBeneficiaryType = lngPKValue

        ' exit gracefully
        InsertBeneficiaryTypeRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a Department row, logs the trimmed department name, and on success stores the new
    ''' key in PKDepartment.
    ''' </summary>
    Public Function InsertDepartmentRecord(ByRef robjDepartment As DRADANIX.clsDepartment) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a Department record on the TARGET database
        ' created: 10/06/2010 10:10
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertDepartmentRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("Department", robjDepartment, lngPKValue)

        WriteToFile("Insert Department", blnOK, "[" & Trim(robjDepartment.DepartmentName) & "]")

        ' InsertDepartmentCostingRecord looks departments up by key, so a department must be
        ' inserted through here before costing rows that point at it.
        If blnOK Then robjDepartment.PKDepartment = lngPKValue

        ' exit gracefully
        InsertDepartmentRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a CompanyAutomatedReport row, logged by its trimmed report number, and copies the
    ''' new key into PKCompanyAutomatedReport on success.
    ''' </summary>
    Public Function InsertCompanyAutomatedReportRecord(ByRef robjCompanyAutomatedReport As DRADANIX.clsCompanyAutomatedReport) As Boolean
        '------------------------------------------------------------------------------------------------------
        ' purpose: inserts a CompanyAutomatedReport record on the TARGET database
        ' created: Thursday, September 13, 2012 10:57
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertCompanyAutomatedReportRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("CompanyAutomatedReport", robjCompanyAutomatedReport, lngPKValue)

        WriteToFile("Insert CompanyAutomatedReport", blnOK, "[" & Trim(robjCompanyAutomatedReport.ReportNumber) & "]")

        If blnOK Then robjCompanyAutomatedReport.PKCompanyAutomatedReport = lngPKValue

        ' exit gracefully
        InsertCompanyAutomatedReportRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a Location row, logs the trimmed location name, and on success writes the new key to
    ''' PKLocation.
    ''' </summary>
    Public Function InsertLocationRecord(ByRef robjLocation As DRADANIX.clsLocation) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a Location record on the TARGET database
        ' created: 29/06/2010 10:10
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertLocationRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("Location", robjLocation, lngPKValue)

        WriteToFile("Insert Location", blnOK, "[" & Trim(robjLocation.LocationName) & "]")

        If blnOK Then robjLocation.PKLocation = lngPKValue

        ' exit gracefully
        InsertLocationRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a User row. The log line is the user name in brackets, followed by " [Supervisor]"
    ''' when the Supervisor flag is set, so supervisors stand out in the log.
    ''' </summary>
    Public Function InsertUserRecord(ByRef robjUser As DRADANIX.clsUser) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a User record on the TARGET database
        ' created: 25/05/2010
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertUserRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long
        Dim strMessage As String

        ' The flag is read before the insert, so the tag reflects the object as the caller passed
        ' it. Example: a supervisor named "admin" is logged as "[admin] [Supervisor]".
        If (robjUser.Supervisor) Then
            strMessage = " [Supervisor]"
        Else
            strMessage = ""
        End If

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("User", robjUser, lngPKValue)

        WriteToFile("Insert User", blnOK, "[" & robjUser.UserName & "]" & strMessage)

        ' The key must be set before any UserCompany row is built for this user, since those rows
        ' carry it as FKUser.
        If blnOK Then robjUser.PKUser = lngPKValue

        ' exit gracefully
        InsertUserRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a UserCompany link row. The log shows the two foreign keys it joins, labelled as
    ''' user and company keys, and the link's own new key goes into PKUserCompany on success.
    ''' </summary>
    Public Function InsertUserCompanyRecord(ByRef robjUserCompany As DRADANIX.clsUserCompany) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a UserCompany record on the TARGET database
        ' created: 13/06/2010 11:10
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertUserCompanyRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("UserCompany", robjUserCompany, lngPKValue)

        ' Example: FKUser 3 and FKCompany 7 are logged as "[PKUser 3] [PKCompany 7]".
        WriteToFile("Insert UserCompany", blnOK, "[PKUser " & robjUserCompany.FKUser & "]" & " [PKCompany " & robjUserCompany.FKCompany & "]")

        If blnOK Then robjUserCompany.PKUserCompany = lngPKValue

        ' exit gracefully
        InsertUserCompanyRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Inserts one CompanyMonth row. The key variable is preset to -1 and never copied back, so the
    ''' caller's object keeps whatever PK it had before the call.
    ''' </summary>
    Public Function InsertCompanyMonthRecord(ByRef robjCompanyMonth As DRADANIX.clsCompanyMonth) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a Company Month record on the TARGET database
        ' created: 11/13/2012
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertCompanyMonthRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim strMessage As String
        Dim lngPKCompanyMonth As Long = -1


        blnOK = gobjQTACBLTarget.QGoldInsertEntity("CompanyMonth", robjCompanyMonth, lngPKCompanyMonth)

        ' MonthNumber is assigned to a string by implicit conversion, which Option Strict Off
        ' permits; month 4 is logged as "[4]".
        strMessage = robjCompanyMonth.MonthNumber

        WriteToFile("Insert CompanyMonth ", blnOK, "[" & strMessage & "]")

        ' exit gracefully
        InsertCompanyMonthRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Inserts one CompanyWeek row in the same way as the month insert: the key variable starts at
    ''' -1, the object's key is left unchanged, and only the week number is logged.
    ''' </summary>
    Public Function InsertCompanyWeekRecord(ByRef robjCompanyWeek As DRADANIX.clsCompanyWeek) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a Company Week record on the TARGET database
        ' created: 11/13/2012
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertCompanyWeekRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim strMessage As String
        Dim lngPKCompanyWeek As Long = -1


        blnOK = gobjQTACBLTarget.QGoldInsertEntity("CompanyWeek", robjCompanyWeek, lngPKCompanyWeek)

        ' WeekNumber becomes text through implicit conversion, as Option Strict Off permits.
        strMessage = robjCompanyWeek.WeekNumber

        WriteToFile("Insert CompanyWeek", blnOK, "[" & strMessage & "]")

        ' exit gracefully
        InsertCompanyWeekRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Builds the target's two-weekly calendar for a company from the source's week-52 period. It
    ''' keeps that period's day offsets from pay date to start and end, steps the pay date forward
    ''' 14 days at a time, and inserts weeks 2, 4 and so on up to 52, then a closing week 54: 27
    ''' rows in all. The returned value is the result of the week 54 insert only, so earlier
    ''' failures show only in the log.
    ''' </summary>
    Public Function InsertCompanyTwoWeekRecord(ByVal vlngPKCompany As Integer, ByVal vobjSourceCompanyTwoWeekForWeek52 As RALNOVEL.clsCompanyTwoWeek) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a Company TwoWeek record on the TARGET database
        ' created: 19/07/2012
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertCompanyTwoWeekRecord"

        ' Each period row is obtained from this collection's Add, filled, and inserted on its own;
        ' the collection itself is never inserted or returned.
        Dim objCompanyTwoWeeks As DRADANIX.clsCompanyTwoWeeks
        Dim objCompanyTwoWeek As New DRADANIX.clsCompanyTwoWeek
        Dim objTargetLUTaxYear As DRADANIX.clsLUTaxYear
        Dim datNextPayDate As Date
        Dim blnSuccessful As Boolean
        Dim intLoop As Integer
        Dim lngPKTargetLUTaxYear As Integer
        Dim intWeekDayNumber As Integer
        Dim intWeekEndDayDifference As Integer
        Dim intWeekStartDayDifference As Integer


        On Error GoTo ErrLabel

        With vobjSourceCompanyTwoWeekForWeek52

            intWeekDayNumber = Weekday(.PayDate)
            ' Day offsets of the source period, so every new period keeps the same shape. Example:
            ' pay date 18 Mar 2016, start 5 Mar and end 18 Mar give an end offset of 0 and a start
            ' offset of 13. CInt rounds the OLE date difference, so any time-of-day part is
            ' rounded to whole days.
            intWeekEndDayDifference = CInt(.PayDate.ToOADate - .WeekEndDate.ToOADate)
            intWeekStartDayDifference = CInt(.PayDate.ToOADate - .WeekStartDate.ToOADate)

        End With 'vobjSourceCompanyTwoWeekForWeek52


        ' Scans the target tax years loaded by SelectTargetLUTaxYearRecords for the first whose
        ' text begins with 2016 and keeps its key. CDbl raises on a prefix that is not numeric,
        ' which sends control to ErrLabel; an empty list leaves the key at 0.
        For Each objTargetLUTaxYear In gobjGlobalData.TargetLUTaxYears.CollectionObj
            If CDbl(Left(objTargetLUTaxYear.TaxYear, 4)) = 2016 Then
                lngPKTargetLUTaxYear = objTargetLUTaxYear.PKLUTaxYear
                Exit For
            End If
        Next objTargetLUTaxYear
        'ADD RECORDS FOR TAX YEAR END 2016

        'Create a collection for CompanyTwoWeek
        objCompanyTwoWeeks = New DRADANIX.clsCompanyTwoWeeks
        ' The first candidate pay date is one 14-day step after the source week-52 pay date,
        ' computed through OLE date numbers so the step is exactly 14 days.
        datNextPayDate = Date.FromOADate(vobjSourceCompanyTwoWeekForWeek52.PayDate.ToOADate + 14)

        ' The cut-off below is 6 April
        ' 2016. If the first candidate still falls before that date, one more period is added, and
        ' only once. A source pay date of 18 Mar 2016 gives 1 Apr and then 15 Apr 2016, but a
        ' source pay date earlier than 9 Mar 2016 still leaves week 2 before 6 April.
        If datNextPayDate < #4/6/2016# Then
            datNextPayDate = Date.FromOADate(datNextPayDate.ToOADate + 14)
        End If

        ' Week 2 is the first row written. With the offsets from the example above, a 15 Apr 2016
        ' pay date gives start 2 Apr 2016 and end 15 Apr 2016.
        objCompanyTwoWeek = objCompanyTwoWeeks.Add()
        With objCompanyTwoWeek
            .FKCompany = vlngPKCompany
            .WeekNumber = 2
            .WeekStartDate = Date.FromOADate(datNextPayDate.ToOADate - intWeekStartDayDifference)
            .PayDate = datNextPayDate
            .WeekEndDate = Date.FromOADate(datNextPayDate.ToOADate - intWeekEndDayDifference)
        End With 'objCompanyTwoWeek

        ' Inserted without a key argument, so no key is copied onto the row object.
        blnSuccessful = gobjQTACBLTarget.QGoldInsertEntity("CompanyTwoWeek", objCompanyTwoWeek)
        WriteToFile("Insert CompanyTwoWeek", blnSuccessful, "[" & objCompanyTwoWeek.WeekNumber & "]")

        ' 25 passes for weeks 4 to 52, each adding 14 days to the previous pay date. Starting from
        ' 15 Apr 2016, week 4 pays on 29 Apr 2016 and week 52 on 31 Mar 2017.
        For intLoop = 4 To 52 Step 2

            datNextPayDate = Date.FromOADate(datNextPayDate.ToOADate + 14)
            objCompanyTwoWeek = objCompanyTwoWeeks.Add()
            With objCompanyTwoWeek
                .FKCompany = vlngPKCompany
                .WeekNumber = intLoop
                .WeekStartDate = Date.FromOADate(datNextPayDate.ToOADate - intWeekStartDayDifference)
                .PayDate = datNextPayDate
                .WeekEndDate = Date.FromOADate(datNextPayDate.ToOADate - intWeekEndDayDifference)
            End With 'objCompanyTwoWeek
            ' Each result overwrites the previous one, and a failed insert does not stop the loop,
            ' so later weeks are still written.
            blnSuccessful = gobjQTACBLTarget.QGoldInsertEntity("CompanyTwoWeek", objCompanyTwoWeek)
            WriteToFile("Insert CompanyTwoWeek", blnSuccessful, "[" & objCompanyTwoWeek.WeekNumber & "]")

        Next intLoop

        'ADD RECORD FOR WEEK PAY DATE 54
        '********************************************

        objCompanyTwoWeek = objCompanyTwoWeeks.Add()

        ' Week 54 is one more 14-day step, but its pay date is capped at 5 April of the year it
        ' falls in.
        With objCompanyTwoWeek
            .FKCompany = vlngPKCompany
            .WeekNumber = 54
            datNextPayDate = Date.FromOADate(datNextPayDate.ToOADate + 14)
            .PayDate = datNextPayDate
            ' Formatting as day, month, year and taking the rightmost four characters leaves only
            ' the year of the uncapped pay date.
            Dim strDay As String = Microsoft.VisualBasic.Right(VB6.Format(.PayDate, "dd/MM/yyyy"), 4)
            ' The string is built as day, separator, month, separator, year, and is parsed in that
            ' order as 5 April of the pay date's year.
            Dim strLastPayDate As String = "05" & DateSeparator() & "04" & DateSeparator() & strDay

            ' Example: week 52 on 31 Mar 2017 puts week 54 on 14 Apr 2017, which is after 5 Apr
            ' 2017, so the pay date becomes 5 Apr 2017. A week 54 date on or before 5 April of its
            ' year is kept as it is.
            If .PayDate > Date.ParseExact(strLastPayDate, "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture) Then
                .PayDate = Date.ParseExact(strLastPayDate, "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture)
            End If

            ' Start and end are derived from datNextPayDate, not from the capped pay date. In the
            ' example the row therefore keeps start 1 Apr 2017 and end 14 Apr 2017 while paying on
            ' 5 Apr 2017.
            .WeekStartDate = Date.FromOADate(datNextPayDate.ToOADate - intWeekStartDayDifference)
            .WeekEndDate = Date.FromOADate(datNextPayDate.ToOADate - intWeekEndDayDifference)
        End With 'objCompanyTwoWeek

        blnSuccessful = gobjQTACBLTarget.QGoldInsertEntity("CompanyTwoWeek", objCompanyTwoWeek)
        ' The log label is the fixed text 54, not read from the row.
        WriteToFile("Insert CompanyTwoWeek", blnSuccessful, "[54]")

        ' exit gracefully
        InsertCompanyTwoWeekRecord = blnSuccessful

        Exit Function

' Rows inserted before an error stay in the target; nothing in this routine removes them, so a
' retry after a failure midway can write the same weeks again.
ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Four-weekly counterpart of the two-week builder. It uses the same offsets and tax-year scan,
    ''' steps 28 days at a time, and inserts weeks 4, 8 and so on up to 52, then a closing week 56:
    ''' 14 rows in all. The returned value is the result of the week 56 insert.
    ''' </summary>
    Public Function InsertCompanyFourWeekRecord(ByVal vlngPKCompany As Integer, ByVal vobjSourceCompanyFourWeekForWeek52 As RALNOVEL.clsCompanyFourWeek) As Boolean
        '----------------------------------------------------------------------------
        ' purpose: inserts a Company FourWeek record on the TARGET database
        ' created: 19/07/2012
        ' changes:
        '----------------------------------------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertCompanyFourWeekRecord"

        Dim objCompanyFourWeeks As DRADANIX.clsCompanyFourWeeks
        Dim objCompanyFourWeek As New DRADANIX.clsCompanyFourWeek
        Dim objTargetLUTaxYear As DRADANIX.clsLUTaxYear
        Dim datNextPayDate As Date
        Dim blnSuccessful As Boolean
        Dim intLoop As Integer
        Dim lngPKTargetLUTaxYear As Integer
        Dim intWeekDayNumber As Integer
        Dim intWeekEndDayDifference As Integer
        Dim intWeekStartDayDifference As Integer


        On Error GoTo ErrLabel

        With vobjSourceCompanyFourWeekForWeek52

            intWeekDayNumber = Weekday(.PayDate)
            ' Same offset method as the two-week builder. Example: pay date 25 Mar 2016 with start
            ' 26 Feb 2016 gives a start offset of 28, and an end date equal to the pay date gives
            ' 0.
            intWeekEndDayDifference = CInt(.PayDate.ToOADate - .WeekEndDate.ToOADate)
            intWeekStartDayDifference = CInt(.PayDate.ToOADate - .WeekStartDate.ToOADate)

        End With 'vobjSourceCompanyFourWeekForWeek52


        ' This loop has no Exit For, so when several tax years begin with 2016 the key of the last
        ' one in the list is kept.
        For Each objTargetLUTaxYear In gobjGlobalData.TargetLUTaxYears.CollectionObj
            If CDbl(Left(objTargetLUTaxYear.TaxYear, 4)) = 2016 Then
                lngPKTargetLUTaxYear = objTargetLUTaxYear.PKLUTaxYear
            End If
        Next objTargetLUTaxYear
        'ADD RECORDS FOR TAX YEAR END 2016

        'Create a collection for CompanyFourWeek
        objCompanyFourWeeks = New DRADANIX.clsCompanyFourWeeks
        ' Example: a source pay date of 25 Mar 2016 gives 22 Apr 2016, which is not before 6
        ' April, so no extra step is added. A source date of 4 Mar 2016 gives 1 Apr 2016 and then
        ' 29 Apr 2016.
        datNextPayDate = Date.FromOADate(vobjSourceCompanyFourWeekForWeek52.PayDate.ToOADate + 28)

        ' Only one extra 28-day step is ever added, so a source pay date more than 56 days before
        ' the cut-off still leaves week 4 before 6 April.
        If datNextPayDate < #4/6/2016# Then
            datNextPayDate = Date.FromOADate(datNextPayDate.ToOADate + 28)
        End If

        ' Week 4 is the first row written; its start and end come from the source offsets as in
        ' the two-week builder.
        objCompanyFourWeek = objCompanyFourWeeks.Add()
        With objCompanyFourWeek
            .FKCompany = vlngPKCompany
            .WeekNumber = 4
            .WeekStartDate = Date.FromOADate(datNextPayDate.ToOADate - intWeekStartDayDifference)
            .PayDate = datNextPayDate
            .WeekEndDate = Date.FromOADate(datNextPayDate.ToOADate - intWeekEndDayDifference)
        End With 'objCompanyFourWeek

        ' No key argument is passed, so the row object gets no key back from the insert.
        blnSuccessful = gobjQTACBLTarget.QGoldInsertEntity("CompanyFourWeek", objCompanyFourWeek)
        WriteToFile("Insert CompanyFourWeek", blnSuccessful, "[" & objCompanyFourWeek.WeekNumber & "]")

        ' 12 passes for weeks 8 to 52. From 22 Apr 2016, week 8 pays on 20 May 2016 and week 52 on
        ' 24 Mar 2017.
        For intLoop = 8 To 52 Step 4

            datNextPayDate = Date.FromOADate(datNextPayDate.ToOADate + 28)
            objCompanyFourWeek = objCompanyFourWeeks.Add()
            With objCompanyFourWeek
                .FKCompany = vlngPKCompany
                .WeekNumber = intLoop
                .WeekStartDate = Date.FromOADate(datNextPayDate.ToOADate - intWeekStartDayDifference)
                'the Pay Date should not change at all as far as the Migrator is concerned
                .PayDate = datNextPayDate
                .WeekEndDate = Date.FromOADate(datNextPayDate.ToOADate - intWeekEndDayDifference)
            End With 'objCompanyFourWeek
            ' Results overwrite one another, and a failure does not end the loop, so only the log
            ' records which weeks failed.
            blnSuccessful = gobjQTACBLTarget.QGoldInsertEntity("CompanyFourWeek", objCompanyFourWeek)
            WriteToFile("Insert CompanyFourWeek", blnSuccessful, "[" & objCompanyFourWeek.WeekNumber & "]")

        Next intLoop

        'ADD RECORD FOR WEEK PAY DATE 56
        '********************************************

        objCompanyFourWeek = objCompanyFourWeeks.Add()

        ' Week 56 example: from 24 Mar 2017 the next step is 21 Apr 2017, after 5 Apr 2017, so the
        ' pay date is capped at 5 Apr 2017 while start and end still come from 21 Apr.
        With objCompanyFourWeek
            .FKCompany = vlngPKCompany
            .WeekNumber = 56
            datNextPayDate = Date.FromOADate(datNextPayDate.ToOADate + 28)
            .PayDate = datNextPayDate
            ' Holds the year of the uncapped pay date, so the cap is always 5 April of that same
            ' year; a week 56 date of 1 Apr would be kept.
            Dim strDay As String = Microsoft.VisualBasic.Right(VB6.Format(.PayDate, "dd/MM/yyyy"), 4)
            Dim strLastPayDate As String = "05" & DateSeparator() & "04" & DateSeparator() & strDay

            ' ParseExact uses the current culture, whose date separator the "/" in the pattern
            ' stands for, which is why DateSeparator() builds the string.
            If .PayDate > Date.ParseExact(strLastPayDate, "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture) Then
                .PayDate = Date.ParseExact(strLastPayDate, "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture)
            End If

            .WeekStartDate = Date.FromOADate(datNextPayDate.ToOADate - intWeekStartDayDifference)
            .WeekEndDate = Date.FromOADate(datNextPayDate.ToOADate - intWeekEndDayDifference)
        End With 'objCompanyFourWeek

        blnSuccessful = gobjQTACBLTarget.QGoldInsertEntity("CompanyFourWeek", objCompanyFourWeek)
        WriteToFile("Insert CompanyFourWeek", blnSuccessful, "[56]")

        ' exit gracefully
        InsertCompanyFourWeekRecord = blnSuccessful

        Exit Function

' As with the two-week builder, an error midway leaves every row already inserted in place.
ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a CompanyStandardGL row. The key variable is preset to -1 and never copied back, and
    ''' the log line carries no detail, so a failure can be placed only by its position in the log.
    ''' </summary>
    Public Function InsertCompanyStandardGLRecord(ByRef robjCompanyStandardGL As DRADANIX.clsCompanyStandardGL) As Boolean
        '----------------------------------------------------------------------------
        ' purpose: inserts a CompanyStandardGL record on the TARGET database
        ' created: Aug 11/2010
        '----------------------------------------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertCompanyStandardGLRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long = -1


        blnOK = gobjQTACBLTarget.QGoldInsertEntity("CompanyStandardGL", robjCompanyStandardGL, lngPKValue)

        WriteToFile("Insert CompanyStandardGL", blnOK)

        InsertCompanyStandardGLRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a GeneralLedger row, logs its GL code, and on success stores the generated key in
    ''' PKGeneralLedger.
    ''' </summary>
    Public Function InsertGLRecord(ByRef robjGeneralLedger As DRADANIX.clsGeneralLedger) As Boolean
        '--------------------------------------------
        ' purpose: inserts a targetGL record
        '  params: robjGeneralLedger
        ' returns: boolean indicating success or failure
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertGLRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("GeneralLedger", robjGeneralLedger, lngPKValue)
        WriteToFile("Insert GeneralLedger", blnOK, "[" & robjGeneralLedger.GLCode & "]")

        If blnOK Then
            ' SelectTargetGLPK and similar lookups match on target GL keys, so this key must be
            ' set before such lookups run for this ledger.
            robjGeneralLedger.PKGeneralLedger = lngPKValue
        End If

        InsertGLRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts an AdditionDeduction row. The log text is the description followed by "(Addition)"
    ''' or "(Deduction)" with no space between them, and the new key goes into PKAdditionDeduction
    ''' on success.
    ''' </summary>
    Public Function InsertAddDedRecord(ByRef robjAdditionDeduction As DRADANIX.clsAdditionDeduction) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a AddDed record on the TARGET database
        ' created: 04/07/2003 15:10
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertAddDedRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long
        Dim strMessage As String

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("AdditionDeduction", robjAdditionDeduction, lngPKValue)

        strMessage = "[" & robjAdditionDeduction.Description
        ' Example: description "Bonus" with the Addition flag set is logged as
        ' "[Bonus(Addition)]"; any other flag value gives "(Deduction)".
        If robjAdditionDeduction.Addition = True Then
            strMessage = strMessage & "(Addition)"
        Else
            strMessage = strMessage & "(Deduction)"
        End If
        strMessage = strMessage & "]"

        WriteToFile("Insert AdditionDeduction", blnOK, strMessage)

        If blnOK Then robjAdditionDeduction.PKAdditionDeduction = lngPKValue

        ' exit gracefully
        InsertAddDedRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a PensionFund row, logs the fund name in brackets, and copies the new key into
    ''' PKPensionFund on success.
    ''' </summary>
    Public Function InsertPensionFundRecord(ByRef robjPensionFund As DRADANIX.clsPensionFund) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a PensionFund record on the TARGET database
        ' created: 21/05/2010 13:10
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertPensionFundRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long
        Dim strMessage As String

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("PensionFund", robjPensionFund, lngPKValue)

        strMessage = "[" & robjPensionFund.PensionFundName & "]"

        WriteToFile("Insert PensionFund", blnOK, strMessage)

        ' Employee pension fund rows refer to this fund, so it must be inserted and keyed before
        ' them.
        If blnOK Then robjPensionFund.PKPensionFund = lngPKValue

        ' exit gracefully
        InsertPensionFundRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts an Employee row. The log text comes from MakeTargetEmployeeIdentification applied to
    ''' the same object, and the new key goes into PKEmployee on success.
    ''' </summary>
    Public Function InsertEmployeeRecord(ByRef robjEmployee As DRADANIX.clsEmployee) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts an Employee record on the TARGET database
        ' created: 10/06/2010 10:10
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertEmployeeRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("Employee", robjEmployee, lngPKValue)

        WriteToFile("Insert Employee", blnOK, "[" & MakeTargetEmployeeIdentification(robjEmployee) & "]")

        ' The employee-level inserts that follow, such as pay frequency, pension fund or statutory
        ' pay rows, are separate calls; this key is what links them.
        If blnOK Then robjEmployee.PKEmployee = lngPKValue

        ' exit gracefully
        InsertEmployeeRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts the EmployeePayFrequencyBF row with no detail in the log and copies its key into
    ''' PKEmployeePayFrequencyBF on success.
    ''' </summary>
    Public Function InsertEmployeePayFrequencyBFRecord(ByRef robjEmployeePayFrequencyBF As DRADANIX.clsEmployeePayFrequencyBF) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a EmployeePayFrequencyBF record on the TARGET database
        ' created: Jun 2010
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertEmployeePayFrequencyBFRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("EmployeePayFrequencyBF", robjEmployeePayFrequencyBF, lngPKValue)

        WriteToFile("Insert EmployeePayFrequencyBF", blnOK)

        If blnOK Then robjEmployeePayFrequencyBF.PKEmployeePayFrequencyBF = lngPKValue

        ' exit gracefully
        InsertEmployeePayFrequencyBFRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts the EmployeePayFrequencyLast row; the log has no detail, and the key goes into
    ''' PKEmployeePayFrequencyLast only when the insert succeeds.
    ''' </summary>
    Public Function InsertEmployeePayFrequencyLastRecord(ByRef robjEmployeePayFrequencyLast As DRADANIX.clsEmployeePayFrequencyLast) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a EmployeePayFrequencyLast record on the TARGET database
        ' created: Jun 2010
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertEmployeePayFrequencyLastRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("EmployeePayFrequencyLast", robjEmployeePayFrequencyLast, lngPKValue)

        WriteToFile("Insert EmployeePayFrequencyLast", blnOK)

        If blnOK Then robjEmployeePayFrequencyLast.PKEmployeePayFrequencyLast = lngPKValue

        ' exit gracefully
        InsertEmployeePayFrequencyLastRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts the EmployeePayFrequencyCurr row in the same way, copying the generated key into
    ''' PKEmployeePayFrequencyCurr on success.
    ''' </summary>
    Public Function InsertEmployeePayFrequencyCurrRecord(ByRef robjEmployeePayFrequencyCurr As DRADANIX.clsEmployeePayFrequencyCurr) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a EmployeePayFrequencyCurr record on the TARGET database
        ' created: Jun 2010
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertEmployeePayFrequencyCurrRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("EmployeePayFrequencyCurr", robjEmployeePayFrequencyCurr, lngPKValue)

        WriteToFile("Insert EmployeePayFrequencyCurr", blnOK)

        If blnOK Then robjEmployeePayFrequencyCurr.PKEmployeePayFrequencyCurr = lngPKValue

        ' exit gracefully
        InsertEmployeePayFrequencyCurrRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts an EmployeePensionFund row, logs only the outcome, and stores the new key in
    ''' PKEmployeePensionFund on success.
    ''' </summary>
    Public Function InsertEmployeePensionFundRecord(ByRef robjEmployeePensionFund As DRADANIX.clsEmployeePensionFund) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a EmployeePensionFund record on the TARGET database
        ' created: 15/06/2010 16:10
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertEmployeePensionFundRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("EmployeePensionFund", robjEmployeePensionFund, lngPKValue)

        WriteToFile("Insert EmployeePensionFund", blnOK)

        If blnOK Then robjEmployeePensionFund.PKEmployeePensionFund = lngPKValue

        ' exit gracefully
        InsertEmployeePensionFundRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts an EmployeeAEO row; the log shows only success or failure, and the key is written to
    ''' PKEmployeeAEO only when the insert succeeds.
    ''' </summary>
    Public Function InsertEmployeeAEORecord(ByRef robjEmployeeAEO As DRADANIX.clsEmployeeAEO) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a EmployeeAEO record on the TARGET database
        ' created: 15/06/2010 16:10
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertEmployeeAEORecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("EmployeeAEO", robjEmployeeAEO, lngPKValue)

        WriteToFile("Insert Employee AEO", blnOK)

        If blnOK Then robjEmployeeAEO.PKEmployeeAEO = lngPKValue

        ' exit gracefully
        InsertEmployeeAEORecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts an EmployeeSMP row and copies the generated key into PKEmployeeSMP on success.
    ''' </summary>
    Public Function InsertEmployeeSMPRecord(ByRef robjEmployeeSMP As DRADANIX.clsEmployeeSMP) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a EmployeeSMP record on the TARGET database
        ' created: 15/06/2010 16:10
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertEmployeeSMPRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("EmployeeSMP", robjEmployeeSMP, lngPKValue)

        WriteToFile("Insert Employee SMP", blnOK)

        If blnOK Then robjEmployeeSMP.PKEmployeeSMP = lngPKValue

        ' exit gracefully
        InsertEmployeeSMPRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts an AutoEnrolHistory row. The function name refers to employees, but the table and
    ''' key property are AutoEnrolHistory; on success the key goes into PKAutoEnrolHistory.
    ''' </summary>
    Public Function InsertEmployeeAutoEnrolHistoryRecord(ByRef robjAutoEnrolHistory As DRADANIX.clsAutoEnrolHistory) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a AutoEnrolHistory record on the TARGET database
        ' created: 09/07/2012 15:28
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertAutoEnrolHistoryRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("AutoEnrolHistory", robjAutoEnrolHistory, lngPKValue)

        WriteToFile("Insert Auto Enrol History", blnOK)

        If blnOK Then robjAutoEnrolHistory.PKAutoEnrolHistory = lngPKValue

        ' exit gracefully
        InsertEmployeeAutoEnrolHistoryRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts an EmployeeSharedPL row and stores the new key in PKEmployeeSharedPL when the insert
    ''' reports success.
    ''' </summary>
    Public Function InsertEmployeeSharedPLRecord(ByRef robjEmployeeSharedPL As DRADANIX.clsEmployeeSharedPL) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a EmployeeSharedPL record on the TARGET database
        ' created: 15/06/2010 16:10
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertEmployeeSharedPLRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("EmployeeSharedPL", robjEmployeeSharedPL, lngPKValue)

        WriteToFile("Insert Employee SharedPL", blnOK)

        If blnOK Then robjEmployeeSharedPL.PKEmployeeSharedPL = lngPKValue

        ' exit gracefully
        InsertEmployeeSharedPLRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a PartnerDetails row and on success copies the generated key into PKPartnerDetails.
    ''' </summary>
    Public Function InsertPartnerDetailsRecord(ByRef robjPartnerDetails As DRADANIX.clsPartnerDetails) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a PartnerDetails record on the TARGET database
        ' created: 11/10/2010 15:02
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertPartnerDetailsRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("PartnerDetails", robjPartnerDetails, lngPKValue)

        WriteToFile("Insert Partner Details Record", blnOK)

        If blnOK Then robjPartnerDetails.PKPartnerDetails = lngPKValue

        ' exit gracefully
        InsertPartnerDetailsRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts an EmployeeSAP row; the new key goes into PKEmployeeSAP only when the insert
    ''' succeeds.
    ''' </summary>
    Public Function InsertEmployeeSAPRecord(ByRef robjEmployeeSAP As DRADANIX.clsEmployeeSAP) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a EmployeeSAP record on the TARGET database
        ' created: 15/06/2010 16:10
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertEmployeeSAPRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("EmployeeSAP", robjEmployeeSAP, lngPKValue)

        WriteToFile("Insert Employee SAP", blnOK)

        If blnOK Then robjEmployeeSAP.PKEmployeeSAP = lngPKValue

        ' exit gracefully
        InsertEmployeeSAPRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a LastYearPay row with a plain outcome log and copies the key into PKLastYearPay on
    ''' success.
    ''' </summary>
    Public Function InsertLastYearPayRecord(ByRef robjLastYearPay As DRADANIX.clsLastYearPay) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a LastYearPay record on the TARGET database
        ' created: 15/06/2010 16:10
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertLastYearPayRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("LastYearPay", robjLastYearPay, lngPKValue)

        WriteToFile("Insert Last Year Pay Record", blnOK)

        If blnOK Then robjLastYearPay.PKLastYearPay = lngPKValue

        ' exit gracefully
        InsertLastYearPayRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts an EmployeeSPP row and, on success, stores the generated key in PKEmployeeSPP.
    ''' </summary>
    Public Function InsertEmployeeSPPRecord(ByRef robjEmployeeSPP As DRADANIX.clsEmployeeSPP) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a EmployeeSPP record on the TARGET database
        ' created: 15/06/2010 16:10
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertEmployeeSPPRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("EmployeeSPP", robjEmployeeSPP, lngPKValue)

        WriteToFile("Insert Employee SPP", blnOK)

        If blnOK Then robjEmployeeSPP.PKEmployeeSPP = lngPKValue

        ' exit gracefully
        InsertEmployeeSPPRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts an EndOfYearPayAEO row; the key goes into PKEndOfYearPayAEO on success.
    ''' </summary>
    Public Function InsertEndOfYearPayAEORecord(ByRef robjEndOfYearPayAEO As DRADANIX.clsEndOfYearPayAEO) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a EndOfYearPayAEO record on the TARGET database
        ' created: 15/06/2010 16:10
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertEndOfYearPayAEORecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("EndOfYearPayAEO", robjEndOfYearPayAEO, lngPKValue)

        ' The log label is the same text used by InsertEmployeeAEORecord, so the two kinds of
        ' insert look alike in the log.
        WriteToFile("Insert Employee AEO", blnOK)

        If blnOK Then robjEndOfYearPayAEO.PKEndOfYearPayAEO = lngPKValue

        ' exit gracefully
        InsertEndOfYearPayAEORecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts an EmployeeAdditionDeduction row and copies its generated key into
    ''' PKEmployeeAdditionDeduction on success.
    ''' </summary>
    Public Function InsertEmployeeAddDedRecord(ByRef robjEmployeeAdditionDeduction As DRADANIX.clsEmployeeAdditionDeduction) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a EmployeeAdditionDeduction record on the TARGET database
        ' created: 17/062010
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertEmployeeAddDedRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("EmployeeAdditionDeduction", robjEmployeeAdditionDeduction, lngPKValue)

        WriteToFile("Insert EmployeeAdditionDeduction", blnOK)

        If blnOK Then robjEmployeeAdditionDeduction.PKEmployeeAdditionDeduction = lngPKValue

        ' exit gracefully
        InsertEmployeeAddDedRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a TaxCredit row. The log shows start and end dates and the day rate, and the new key
    ''' goes into PKTaxCredit on success.
    ''' </summary>
    Public Function InsertTaxCreditRecord(ByRef robjTaxCredit As DRADANIX.clsTaxCredit) As Boolean
        '--------------------------------------------
        'purpose:Inserts a tax credit record on the TARGET database
        'created:Apr 2011
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertTaxCreditRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("TaxCredit", robjTaxCredit, lngPKValue)

        ' The dates are turned into text by implicit conversion, so their layout follows the
        ' machine's regional settings. The rate is appended through VB6.Format with a two-decimal
        ' pattern.
        WriteToFile("Insert TaxCredit", blnOK, "[" & robjTaxCredit.StartDate & " - " & robjTaxCredit.EndDate & VB6.Format(robjTaxCredit.DayRate, ", £.00 per day") & "]")

        If blnOK Then robjTaxCredit.PKTaxCredit = lngPKValue

        InsertTaxCreditRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Inserts an ErrorLog row. The key variable is preset to -1 and never copied back, so the
    ''' object's key is unchanged after the call.
    ''' </summary>
    Public Function InsertErrorLogRecord(ByRef robjErrorLog As DRADANIX.clsErrorLog) As Boolean
        '--------------------------------------------
        ' purpose: inserts a ErrorLog record on the TARGET database
        ' returns: boolean indicating success or failure
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertErrorLogRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long = -1

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("ErrorLog", robjErrorLog, lngPKValue)
        WriteToFile("Insert ErrorLog", blnOK)

        InsertErrorLogRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a Printer row; as with the error log insert, the generated key is not copied back
    ''' onto the object.
    ''' </summary>
    Public Function InsertPrinterRecord(ByRef robjPrinter As DRADANIX.clsPrinter) As Boolean
        '--------------------------------------------
        ' purpose: inserts a Printer record on the TARGET database
        ' returns: boolean indicating success or failure
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertPrinterRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long = -1

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("Printer", robjPrinter, lngPKValue)
        WriteToFile("Insert Printer", blnOK)

        InsertPrinterRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts an AEGroup row without copying its key back. SelectTargetAEGroupRecords reads these
    ''' rows again by company when their keys are needed.
    ''' </summary>
    Public Function InsertAEGroupRecord(ByRef robjAEGroup As DRADANIX.clsAEGroup) As Boolean
        '--------------------------------------------
        ' purpose: inserts a AEGroup record on the TARGET database
        ' returns: boolean indicating success or failure
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertAEGroupRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long = -1

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("AEGroup", robjAEGroup, lngPKValue)
        ' The log label is the same text the CompanyAELetters insert uses.
        WriteToFile("Insert Company AE Letters", blnOK)

        InsertAEGroupRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a CompanyAELetters row; the key variable starts at -1 and the object's key is left
    ''' unchanged.
    ''' </summary>
    Public Function InsertCompanyAELettersRecord(ByRef robjCompanyAELetters As DRADANIX.clsCompanyAELetters) As Boolean
        '--------------------------------------------
        ' purpose: inserts a CompanyAELetters record on the TARGET database
        ' returns: boolean indicating success or failure
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertCompanyAELettersRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long = -1

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("CompanyAELetters", robjCompanyAELetters, lngPKValue)
        WriteToFile("Insert Company AE Letters", blnOK)

        InsertCompanyAELettersRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a PaymentSource row without copying its key back. SelectTargetPaymentSource can read
    ''' the stored rows again by company.
    ''' </summary>
    Public Function InsertPaymentSourceRecord(ByRef robjPaymentSource As DRADANIX.clsPaymentSource) As Boolean
        '--------------------------------------------
        ' purpose: inserts a PaymentSource record on the TARGET database
        ' returns: boolean indicating success or failure
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertPaymentSourceRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long = -1

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("PaymentSource", robjPaymentSource, lngPKValue)
        ' The log label is the same text the CompanyAELetters insert uses.
        WriteToFile("Insert Company AE Letters", blnOK)

        InsertPaymentSourceRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts an AEContact row, but hands the caller's own variable to the insert instead of a
    ''' local one. Whatever the library writes there reaches the caller whatever the outcome, unlike
    ''' the wrappers that copy the key only on success.
    ''' </summary>
    Public Function InsertAEContactRecord(ByRef robjAEContact As DRADANIX.clsAEContact, ByRef rlngPKAEContact As Integer) As Boolean
        '--------------------------------------------
        ' purpose: inserts a AEContact record on the TARGET database
        ' returns: boolean indicating success or failure
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertAEContactRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean

        ' The key variable is an Integer here, while most wrappers use a Long local for the key.
        blnOK = gobjQTACBLTarget.QGoldInsertEntity("AEContact", robjAEContact, rlngPKAEContact)
        WriteToFile("Insert AE Contact", blnOK)

        InsertAEContactRecord = blnOK

        Exit Function

ErrLabel:

        With Err()

            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a UserReportPrinter row; the key variable starts at -1 and is never copied back.
    ''' </summary>
    Public Function InsertUserReportPrinterRecord(ByRef robjUserReportPrinter As DRADANIX.clsUserReportPrinter) As Boolean
        '--------------------------------------------
        ' purpose: inserts a UserReportPrinter record on the TARGET database
        ' returns: boolean indicating success or failure
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertUserReportPrinterRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long = -1

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("UserReportPrinter", robjUserReportPrinter, lngPKValue)
        WriteToFile("Insert UserReportPrinter", blnOK)

        InsertUserReportPrinterRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a PrinterReport row in the same way, leaving the object's key unchanged.
    ''' </summary>
    Public Function InsertPrinterReportRecord(ByRef robjPrinterReport As DRADANIX.clsPrinterReport) As Boolean
        '--------------------------------------------
        ' purpose: inserts a PrinterReport record on the TARGET database
        ' returns: boolean indicating success or failure
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertPrinterReportRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long = -1

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("PrinterReport", robjPrinterReport, lngPKValue)
        WriteToFile("Insert PrinterReport", blnOK)

        InsertPrinterReportRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a LUVPDBName lookup row, logs the name, and stores the new key in PKLUVPDBName on
    ''' success.
    ''' </summary>
    Public Function InsertLUVPDBNameRecord(ByRef robjLUVPDBName As DRADANIX.clsLUVPDBName) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a LUVPDBName record on the TARGET database
        ' created: 22/06/2010 13:30
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertLUVPDBNameRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("LUVPDBName", robjLUVPDBName, lngPKValue)

        WriteToFile("Insert LUVPDBName", blnOK, "[" & robjLUVPDBName.VPDBName & "]")

        ' gobjGlobalData.TargetLUVPDBNames is not refreshed by this insert;
        ' SelectTargetLUVPDBNameRecords has to run again to include the new row.
        If blnOK Then robjLUVPDBName.PKLUVPDBName = lngPKValue

        ' exit gracefully
        InsertLUVPDBNameRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a LUTitle lookup row and copies its generated key into PKLUTitle on success.
    ''' </summary>
    Public Function InsertLUTitleRecord(ByRef robjLUTitle As DRADANIX.clsLUTitle) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a LUTitle record on the TARGET database
        ' created: Apr 2011
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertLUTitleRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("LUTitle", robjLUTitle, lngPKValue)

        WriteToFile("Insert LUTitle", blnOK)

        ' As with the other lookup inserts, gobjGlobalData.TargetLUTitles only reflects this row
        ' after SelectTargetLUTitleRecords runs again.
        If blnOK Then robjLUTitle.PKLUTitle = lngPKValue

        ' exit gracefully
        InsertLUTitleRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Refreshes gobjGlobalData.TargetPeriodMonths with the period months of one tax year, chosen
    ''' by its key.
    ''' </summary>
    Public Function SelectTargetCompanyMonths(ByVal vlngPKLUTaxYear As Integer) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: selects a target company month record from the database
        ' created: 20/10/2012
        ' changes:
        '----------------------------------------------------------------------------+
        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetCompanyMonths"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean


        ' An existing collection is cleared in place rather than replaced, so any code still
        ' holding a reference to it sees the new contents.
        If gobjGlobalData.TargetPeriodMonths IsNot Nothing Then
            gobjGlobalData.TargetPeriodMonths.Clear()
        Else
            gobjGlobalData.TargetPeriodMonths = New DRADANIX.clsPeriodMonths
        End If

        blnOK = gobjQTACBLTarget.QGoldSelectPeriodMonthsForTaxYear(vlngPKLUTaxYear, gobjGlobalData.TargetPeriodMonths)

        SelectTargetCompanyMonths = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Refreshes gobjGlobalData.TargetPeriodWeeks with the period weeks of one tax year, reusing
    ''' the existing collection when there is one.
    ''' </summary>
    Public Function SelectTargetCompanyWeeks(ByVal vlngPKLUTaxYear As Integer) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: selects a target company week record from the database
        ' created: 08/11/2012
        ' changes:
        '----------------------------------------------------------------------------+
        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetCompanyWeeks"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean


        If gobjGlobalData.TargetPeriodWeeks IsNot Nothing Then
            gobjGlobalData.TargetPeriodWeeks.Clear()
        Else
            gobjGlobalData.TargetPeriodWeeks = New DRADANIX.clsPeriodWeeks
        End If

        ' The filled collection stays on gobjGlobalData; the Boolean only reports whether the
        ' library call succeeded.
        blnOK = gobjQTACBLTarget.QGoldSelectPeriodWeeksForTaxYear(vlngPKLUTaxYear, gobjGlobalData.TargetPeriodWeeks)

        SelectTargetCompanyWeeks = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Maps a source general ledger key to the matching target key. The source row is read through
    ''' the source connection, gobjQTACBLSource, and IdentifyTargetGLRecordPK compares it against
    ''' the loaded source and target ledgers.
    ''' </summary>
    Public Function SelectTargetGLPK(ByVal vlngPKSourceGL As Integer, ByVal vcolTargetCompanyGLs As DRADANIX.clsGeneralLedgers) As Integer
        '--------------------------------------------
        ' purpose: returns the PK of the target GL record matching a source GL record
        '  params: vlngPKSourceGL: PK of the source GL record
        '          vcolTargetCompanyGLs: target GL records to search
        ' returns: the target GL PK
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetGLPK"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngNewTargetGLPK As Integer
        Dim objSourceCompanyGL As New DRADANIX.clsGeneralLedgers

        ' The result of the source read is not checked; an error or empty result surfaces at the
        ' indexing on the next line.
        blnOK = gobjQTACBLSource.QGoldSelectEntity("GeneralLedger", vlngPKSourceGL, objSourceCompanyGL)

        ' Takes the first row's key from the source read. gobjGlobalData.SourceCompanyGLs and the
        ' target collection passed in must both be loaded before this call.
        IdentifyTargetGLRecordPK(objSourceCompanyGL(1).PKGeneralLedger, gobjGlobalData.SourceCompanyGLs, vcolTargetCompanyGLs, lngNewTargetGLPK)

        'Return the Target PK
        SelectTargetGLPK = lngNewTargetGLPK
        ' If IdentifyTargetGLRecordPK does not assign the output variable, 0 is what this function
        ' returns.
        objSourceCompanyGL = Nothing

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads the target lookup tables used by later steps, in the order listed, and returns True
    ''' unless one of them raises.
    ''' </summary>
    Public Function SelectTargetLookupRecords() As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: selects target lookup tables from the database
        ' created: 20/05/2010 13:10
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetLookupRecords"

        On Error GoTo ErrLabel

        ' Each loader's own Boolean is ignored here, so a loader that reports failure without
        ' raising still lets this function return True.
        SelectTargetLUNICodeRecords()

        SelectTargetLUPayFrequencyRecords()

        SelectTargetLUPaymentMethodRecords()

        SelectTargetLUPayrollStatusRecords()
        SelectTargetLUPensionSchemeTypeRecords()
        ' Tax years must be loaded before either calendar builder runs, since both scan this list.
        SelectTargetLUTaxYearRecords()
        SelectTargetLUTitleRecords()
        SelectTargetLUBACSFileFormatRecords()
        SelectTargetLUVPDBNameRecords()

        SelectTargetLUAEOs()

        ' True is set only after all ten loaders have returned; an exception in any of them skips
        ' the rest and goes to ErrLabel.
        SelectTargetLookupRecords = True

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Refreshes gobjGlobalData.TargetLUNICodes from the target LUNICode table.
    ''' </summary>
    Public Function SelectTargetLUNICodeRecords() As Boolean
        '--------------------------------------------
        ' purpose: returns a list of the NICodes on the TARGET database

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetLUNICodeRecords"

        On Error GoTo ErrLabel

        'let's make sure the existing TargetNICodes object has been removed (necessary if the user has
        'cancelled the migration once, and selected it to run again (but they have selected a different database)
        If gobjGlobalData.TargetLUNICodes IsNot Nothing Then
            gobjGlobalData.TargetLUNICodes.Clear()
        Else
            gobjGlobalData.TargetLUNICodes = New DRADANIX.clsLUNICodes
        End If

        ' The refreshed collection is the same object as before when one existed, so earlier
        ' references to it stay valid and see the new rows.
        SelectTargetLUNICodeRecords = gobjQTACBLTarget.QGoldSelectEntitiesLookup("LUNICode", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetLUNICodes)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every target GeneralLedger row into gobjGlobalData.TargetCompanyGLs.
    ''' </summary>
    Public Function SelectTargetGLCodeRecords() As Boolean
        '--------------------------------------------
        ' purpose: returns a list of the GLCodes on the TARGET database
        ' created: April 2010
        ' returns: boolean indicating success or failure
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetGLCodeRecords"

        On Error GoTo ErrLabel

        ' A new collection always replaces the old one here rather than clearing it, so any
        ' reference taken before this call keeps the old rows.
        gobjGlobalData.TargetCompanyGLs = New DRADANIX.clsGeneralLedgers

        SelectTargetGLCodeRecords = gobjQTACBLTarget.QGoldSelectEntities("GeneralLedger", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetCompanyGLs)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function


    ''' <summary>
    ''' Refreshes gobjGlobalData.TargetLUPayFrequencys from the target LUPayFrequency table,
    ''' clearing an existing collection in place.
    ''' </summary>
    Public Function SelectTargetLUPayFrequencyRecords() As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: returns a list of the LUPayFrequencys on the target  database
        ' created: April 2010
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetLUPayFrequencyRecords"

        On Error GoTo ErrLabel

        If gobjGlobalData.TargetLUPayFrequencys IsNot Nothing Then
            gobjGlobalData.TargetLUPayFrequencys.Clear()
        Else
            gobjGlobalData.TargetLUPayFrequencys = New DRADANIX.clsLUPayFrequencys
        End If

        SelectTargetLUPayFrequencyRecords = gobjQTACBLTarget.QGoldSelectEntitiesLookup("LUPayFrequency", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetLUPayFrequencys)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Refreshes gobjGlobalData.TargetLUPaymentMethods from the target LUPaymentMethod table.
    ''' </summary>
    Public Function SelectTargetLUPaymentMethodRecords() As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: retrieve all the LUPaymentMethod records from the TARGET database
        ' created: 10/03/2010
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetLUPaymentMethodRecords"

        On Error GoTo ErrLabel

        'let's make sure the existing TargetLUPaymentMethods object has been removed (necessary if the user has
        'cancelled the migration once, and selected it to run again (but they have selected a different database)
        If gobjGlobalData.TargetLUPaymentMethods IsNot Nothing Then
            gobjGlobalData.TargetLUPaymentMethods.Clear()
        Else
            gobjGlobalData.TargetLUPaymentMethods = New DRADANIX.clsLUPaymentMethods
        End If

        SelectTargetLUPaymentMethodRecords = gobjQTACBLTarget.QGoldSelectEntitiesLookup("LUPaymentMethod", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetLUPaymentMethods)


        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Refreshes gobjGlobalData.TargetLUPayrollStatuss from the target LUPayrollStatus table,
    ''' reusing an existing collection when there is one.
    ''' </summary>
    Public Function SelectTargetLUPayrollStatusRecords() As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: returns a list of the LUPayrollStatuss on the target  database
        ' created: April 2010
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetLUPayrollStatusRecords"

        On Error GoTo ErrLabel

        If gobjGlobalData.TargetLUPayrollStatuss IsNot Nothing Then
            gobjGlobalData.TargetLUPayrollStatuss.Clear()
        Else
            gobjGlobalData.TargetLUPayrollStatuss = New DRADANIX.clsLUPayrollStatuss
        End If

        SelectTargetLUPayrollStatusRecords = gobjQTACBLTarget.QGoldSelectEntitiesLookup("LUPayrollStatus", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetLUPayrollStatuss)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Refreshes gobjGlobalData.TargetLUPensionSchemeTypes, ordered by sort order.
    ''' </summary>
    Public Function SelectTargetLUPensionSchemeTypeRecords() As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: returns a list of the LUPensionSchemeTypes on the target  database
        ' created: April 2010
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetLUPensionSchemeTypeRecords"

        On Error GoTo ErrLabel

        Dim colSortOrder As Collection
        Dim objSortOrder As DRADANIX.clsLUPensionSchemeType

        If gobjGlobalData.TargetLUPensionSchemeTypes IsNot Nothing Then
            gobjGlobalData.TargetLUPensionSchemeTypes.Clear()
        Else
            gobjGlobalData.TargetLUPensionSchemeTypes = New DRADANIX.clsLUPensionSchemeTypes
        End If

        objSortOrder = New DRADANIX.clsLUPensionSchemeType

        colSortOrder = New Collection
        ' The collection names the sort field; with the ascending flag in the select, rows come
        ' back ordered from the lowest lngSortOrder up.
        colSortOrder.Add("lngSortOrder")

        ' Uses QGoldSelectEntities with a sort list, unlike the other lookup loaders, which call
        ' QGoldSelectEntitiesLookup without ordering.
        SelectTargetLUPensionSchemeTypeRecords = gobjQTACBLTarget.QGoldSelectEntities("LUPensionSchemeType", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetLUPensionSchemeTypes, colSortOrder, DRADANIX.clsQTACBL.QGoldSortOrderEnum.gc_lngSortOrderIsAscending)

        objSortOrder = Nothing
        colSortOrder = Nothing

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Refreshes gobjGlobalData.TargetLUTaxYears, the list the calendar builders scan for the tax
    ''' year beginning with 2016.
    ''' </summary>
    Public Function SelectTargetLUTaxYearRecords() As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: returns a list of the LUTaxYears on the target  database
        ' created: 21 May 2010
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetLUTaxYearRecords"

        On Error GoTo ErrLabel

        If gobjGlobalData.TargetLUTaxYears IsNot Nothing Then
            gobjGlobalData.TargetLUTaxYears.Clear()
        Else
            gobjGlobalData.TargetLUTaxYears = New DRADANIX.clsLUTaxYears
        End If

        ' The collection is cleared before the select, so a select that returns no rows leaves the
        ' list empty and the calendar builders find no tax year key.
        SelectTargetLUTaxYearRecords = gobjQTACBLTarget.QGoldSelectEntitiesLookup("LUTaxYear", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetLUTaxYears)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Reads the target PaymentSource rows whose Company foreign key equals vlngPKCompany into the
    ''' caller's collection, creating one only when none was passed.
    ''' </summary>
    Public Function SelectTargetPaymentSource(ByVal vlngPKCompany As Long, ByRef rcolPaymentSources As DRADANIX.clsPaymentSources) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: selects target PaymentSource records from the database for the given Company
        ' created: 13/08/2012
        ' changes:
        '----------------------------------------------------------------------------+
        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceAEGroupRecords"

        On Error GoTo ErrLabel

        If rcolPaymentSources Is Nothing Then
            rcolPaymentSources = New DRADANIX.clsPaymentSources
        End If

        ' A collection passed in is not cleared here first, so calling again with the same
        ' collection may keep rows from the earlier call.
        SelectTargetPaymentSource = gobjQTACBLTarget.QGoldSelectEntityByFK("PaymentSource", "Company", vlngPKCompany, rcolPaymentSources)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Refreshes gobjGlobalData.TargetLUTitles from the target LUTitle table, reusing an existing
    ''' collection when there is one.
    ''' </summary>
    Public Function SelectTargetLUTitleRecords() As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: returns a list of the LUTitles on the target  database
        ' created: Apr 2011
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetLUTitleRecords"

        On Error GoTo ErrLabel

        If gobjGlobalData.TargetLUTitles IsNot Nothing Then
            gobjGlobalData.TargetLUTitles.Clear()
        Else
            gobjGlobalData.TargetLUTitles = New DRADANIX.clsLUTitles
        End If

        SelectTargetLUTitleRecords = gobjQTACBLTarget.QGoldSelectEntitiesLookup("LUTitle", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetLUTitles)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Refreshes gobjGlobalData.TargetFBIRegistration with every FBIRegistration row on the target.
    ''' </summary>
    Public Function SelectTargetFBIRegistrationRecords() As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: returns a list of the FBIRegistrations on the target  database
        ' created: June 2010
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetFBIRegistrationRecords"

        On Error GoTo ErrLabel



        If gobjGlobalData.TargetFBIRegistration IsNot Nothing Then
            gobjGlobalData.TargetFBIRegistration.Clear()
        Else
            gobjGlobalData.TargetFBIRegistration = New DRADANIX.clsFBIRegistrations
        End If

        ' Uses the general QGoldSelectEntities call, not the lookup variant, because this is a
        ' data table rather than an LU table.
        SelectTargetFBIRegistrationRecords = gobjQTACBLTarget.QGoldSelectEntities("FBIRegistration", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetFBIRegistration)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills the caller's Bureau data table through OBROTOR.clsBureau, creating the table only when
    ''' Nothing was passed.
    ''' </summary>
    Public Function SelectTargetBureauRecords(ByRef rdstBureaus As dstBureau.tblBureauDataTable) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: retrieves Bureau records on the target database
        ' created: 06/07/2010 13:30
        ' changes:
        '-----------------------------------------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetBureauRecords"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim objBureau As New OBROTOR.clsBureau

        ' Bureau, Account and Credential rows are read through OBROTOR classes rather than
        ' gobjQTACBLTarget. A table passed in is filled as it is.
        If rdstBureaus Is Nothing Then
            rdstBureaus = New dstBureau.tblBureauDataTable
        End If

        ' The returned Boolean is the OBROTOR call's own result; no log entry is written for this
        ' read.
        blnOK = objBureau.GetBureauRows(rdstBureaus)

        SelectTargetBureauRecords = blnOK

ExitFunction:

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills the caller's Account data table through OBROTOR.clsAccount, creating it when Nothing
    ''' was passed.
    ''' </summary>
    Public Function SelectTargetAccountRecords(ByRef rdstAccounts As dstAccount.tblAccountDataTable) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: retrieves Account records on the target database
        ' created: 06/07/2010 13:30
        ' changes:
        '-----------------------------------------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetAccountRecords"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim objAccount As New OBROTOR.clsAccount

        If rdstAccounts Is Nothing Then
            rdstAccounts = New dstAccount.tblAccountDataTable
        End If

        ' As with Bureau rows, a table passed in is filled as it is, with no clearing here.
        blnOK = objAccount.GetAccountRows(rdstAccounts)

        SelectTargetAccountRecords = blnOK

ExitFunction:

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills the caller's Credential data table through OBROTOR.clsCredential, creating the table
    ''' only when Nothing was passed.
    ''' </summary>
    Public Function SelectTargetCredentialRecords(ByRef rdstCredentials As dstCredential.tblCredentialDataTable) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: retrieves Credential records on the target database
        ' created: 13/10/2011 11:00
        ' changes:
        '-----------------------------------------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetCredentialRecords"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim objCredential As New OBROTOR.clsCredential

        If rdstCredentials Is Nothing Then
            rdstCredentials = New dstCredential.tblCredentialDataTable
        End If

        ' The OBROTOR call's result is returned as it is, and nothing is logged.
        blnOK = objCredential.GetCredentialRows(rdstCredentials)

        SelectTargetCredentialRecords = blnOK

ExitFunction:

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Refreshes gobjGlobalData.TargetContacts with every Contact row on the target.
    ''' </summary>
    Public Function SelectTargetContactRecords() As Boolean
        '--------------------------------------------
        ' purpose: retrieves a collection of contact records from the target database
        ' created: Jun 2010
        ' returns: boolean indicating success or failure
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetContactRecords"

        On Error GoTo ErrLabel

        ' Clearing rather than replacing keeps the same collection object across refreshes.
        If gobjGlobalData.TargetContacts IsNot Nothing Then
            gobjGlobalData.TargetContacts.Clear()
        Else
            gobjGlobalData.TargetContacts = New DRADANIX.clsContacts
        End If

        SelectTargetContactRecords = gobjQTACBLTarget.QGoldSelectEntities("Contact", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetContacts)


        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Returns the select's result but reads MigrationPath from the first Configuration row
    ''' whatever that result is; the path comes back through the ByRef string.
    ''' </summary>
    Public Function ReturnTargetMigrationPath(ByRef rstrMigrationPath As String) As Boolean
        '--------------------------------------------
        ' purpose: retrieves the migration path from the Configuration records of the target database

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetConfigurationRecords"

        On Error GoTo ErrLabel

        Dim objConfigurations As New DRADANIX.clsConfigurations
        Dim blnOK As Boolean

        blnOK = gobjQTACBLTarget.QGoldSelectEntities("Configuration", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, objConfigurations)

        ReturnTargetMigrationPath = blnOK
        ' Only the first row is read, so a target holding several Configuration rows returns the
        ' path of whichever the library lists first.
        rstrMigrationPath = objConfigurations(1).MigrationPath
        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Refreshes gobjGlobalData.TargetLUBACSFileFormats from the target LUBACSFileFormat table,
    ''' reusing an existing collection.
    ''' </summary>
    Public Function SelectTargetLUBACSFileFormatRecords() As Boolean
        '--------------------------------------------
        ' purpose: returns a list of the BACSFileFormats on the TARGET database

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetLUBACSFileFormatRecords"

        On Error GoTo ErrLabel

        If gobjGlobalData.TargetLUBACSFileFormats IsNot Nothing Then
            gobjGlobalData.TargetLUBACSFileFormats.Clear()
        Else
            gobjGlobalData.TargetLUBACSFileFormats = New DRADANIX.clsLUBACSFileFormats
        End If

        SelectTargetLUBACSFileFormatRecords = gobjQTACBLTarget.QGoldSelectEntitiesLookup("LUBACSFileFormat", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetLUBACSFileFormats)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Inserts a PayHistory row, logs only the outcome, and on success stores the generated key in
    ''' PKPayHistory.
    ''' </summary>
    Public Function InsertPayHistoryRecord(ByRef robjPayHistory As DRADANIX.clsPayHistory) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a PayHistory record on the TARGET database
        ' created: 15/08/2012 12:20
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertPayHistoryRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim lngPKValue As Long

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("PayHistory", robjPayHistory, lngPKValue)

        WriteToFile("Insert Pay History record", blnOK)

        If blnOK Then robjPayHistory.PKPayHistory = lngPKValue

        ' exit gracefully
        InsertPayHistoryRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Refreshes gobjGlobalData.TargetLUAEOs from the target LUAEO table; SelectTargetLookupRecords
    ''' calls it last.
    ''' </summary>
    Public Function SelectTargetLUAEOs() As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: returns a list of the LUAEOs on the target  database
        ' created: Jul 2012
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetLUAEOs"

        On Error GoTo ErrLabel

        If gobjGlobalData.TargetLUAEOs IsNot Nothing Then
            gobjGlobalData.TargetLUAEOs.Clear()
        Else
            gobjGlobalData.TargetLUAEOs = New DRADANIX.clsLUAEOs
        End If

        SelectTargetLUAEOs = gobjQTACBLTarget.QGoldSelectEntitiesLookup("LUAEO", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetLUAEOs)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Refreshes gobjGlobalData.TargetLUVPDBNames from the target LUVPDBName table.
    ''' </summary>
    Public Function SelectTargetLUVPDBNameRecords() As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: returns a list of the LUVPDBNames on the target  database
        ' created: June 2010
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetLUVPDBNameRecords"

        On Error GoTo ErrLabel


        If gobjGlobalData.TargetLUVPDBNames IsNot Nothing Then
            gobjGlobalData.TargetLUVPDBNames.Clear()
        Else
            gobjGlobalData.TargetLUVPDBNames = New DRADANIX.clsLUVPDBNames
        End If

        SelectTargetLUVPDBNameRecords = gobjQTACBLTarget.QGoldSelectEntitiesLookup("LUVPDBName", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetLUVPDBNames)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Refreshes gobjGlobalData.TargetReports with every Report row, clearing an existing
    ''' collection in place.
    ''' </summary>
    Public Function SelectTargetReportRecords() As Boolean
        '--------------------------------------------
        ' purpose: gets all the reports from the TARGET database
        ' created: Apr 2011
        ' modified: 20/08/2012
        '           gobjGlobalData.TargetReports initialization is updated
        ' returns: boolean indicating success or failure
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetReportRecords"

        On Error GoTo ErrLabel


        If gobjGlobalData.TargetReports IsNot Nothing Then
            gobjGlobalData.TargetReports.Clear()
        Else
            gobjGlobalData.TargetReports = New DRADANIX.clsReports
        End If

        SelectTargetReportRecords = gobjQTACBLTarget.QGoldSelectEntities("Report", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetReports)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Reads every target Variant row into the caller's collection, creating one only when Nothing
    ''' was passed.
    ''' </summary>
    Public Function SelectTargetVariantRecords(ByRef rcolVariants As DRADANIX.clsVariants) As Boolean
        '--------------------------------------------
        ' purpose: gets all the variants from the target  database

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetVariantRecords"

        On Error GoTo ErrLabel

        If rcolVariants Is Nothing Then
            rcolVariants = New DRADANIX.clsVariants
        End If

        ' This routine does not clear a collection passed in before the select.
        SelectTargetVariantRecords = gobjQTACBLTarget.QGoldSelectEntities("Variant", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, rcolVariants)

        Exit Function

ErrLabel:
        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Writes the changed Configuration object back to the target and logs the outcome. The object
    ''' is passed by value, but as a reference type its properties are the caller's own.
    ''' </summary>
    Public Function UpdateConfigurationRecord(ByVal vobjConfiguration As DRADANIX.clsConfiguration) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: updates a configuration record on the TARGET database
        ' created: Sep 2010
        ' changes: 
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".UpdateConfigurationRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean

        ' The update relies on the key already held by the object; no key is returned or changed
        ' here.
        blnOK = gobjQTACBLTarget.QGoldUpdateEntity("Configuration", vobjConfiguration)

        WriteToFile("Update Configuration", blnOK)

        ' exit gracefully
        UpdateConfigurationRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Contains no work at all and never assigns its result, so every call returns False.
    ''' </summary>
    Public Function FlushTargetCache() As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: kept for callers; the target database cache is no longer flushed
        ' created: Mar 2010
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".FlushTargetCache"

        On Error GoTo ErrLabel

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Reads the target AEGroup rows whose Company foreign key equals vlngPKCompany into the
    ''' caller's collection, creating one when Nothing was passed.
    ''' </summary>
    Public Function SelectTargetAEGroupRecords(ByVal vlngPKCompany As Long, ByRef rcolAEGroups As DRADANIX.clsAEGroups) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: selects target AEGroup records from the database for the given Company
        ' created: 22/08/2012
        ' changes:
        '----------------------------------------------------------------------------+
        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetAEGroupRecords"

        On Error GoTo ErrLabel

        If rcolAEGroups Is Nothing Then
            rcolAEGroups = New DRADANIX.clsAEGroups
        End If

        ' As with payment sources, a collection passed in is not cleared here before the select.
        SelectTargetAEGroupRecords = gobjQTACBLTarget.QGoldSelectEntityByFK("AEGroup", "Company", vlngPKCompany, rcolAEGroups)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Loads every target BankAccount row into gobjGlobalData.TargetBankAccounts.
    ''' </summary>
    Public Function SelectTargetBankAccounts() As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: returns a list of the BankAccounts on the target  database
        ' created: Jun 2010
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetBankAccounts"

        On Error GoTo ErrLabel

        ' Always replaces the collection, so references taken before this call keep the previous
        ' rows.
        gobjGlobalData.TargetBankAccounts = New DRADANIX.clsBankAccounts

        SelectTargetBankAccounts = gobjQTACBLTarget.QGoldSelectEntities("BankAccount", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetBankAccounts)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Writes twelve EOYTotal rows for a company, months 1 to 12. A month is flagged as already
    ''' sent when the company's last reported inactivity date lies inside the current tax year and
    ''' on or after that month's end. The returned value is the result of the month 12 insert only.
    ''' </summary>
    Public Function InsertEOYTotalRecord(ByVal vlngPKCompany As Integer, ByVal vdtmLastDateOfReportedInactivity As Date) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts an EOYTotal record on the TARGET database
        ' created: Jun 2010
        ' changes: Aug 2010 balanced the year into months
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertEOYTotalRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim objEOYTotal As DRADANIX.clsEOYTotal
        ' Used only to get the end date of each tax month for the flag test.
        Dim objPay As New OBROTOR.clsPay
        Dim dtmEndOfTaxMonth As Date
        Dim intMonth As Integer

        For intMonth = 1 To 12

            objEOYTotal = New DRADANIX.clsEOYTotal
            With objEOYTotal
                .FKCompany = vlngPKCompany
                .MonthNumber = intMonth
                ' The end date is fetched for each month in turn, so each month is tested against
                ' its own end.
                dtmEndOfTaxMonth = objPay.GetEndOfTaxMonth(intMonth, False)
                'Txn367.4 2011/10/13 Company reporting monthly after end of year not generating EOY fields in P35 file at year end
                If CDate2Julian(vdtmLastDateOfReportedInactivity) < CDate2Julian(DraleRix.Payroll.clsConstTaxYear.dtmTaxYearEnd) And _
                CDate2Julian(vdtmLastDateOfReportedInactivity) > CDate2Julian(DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart) And _
                CDate2Julian(vdtmLastDateOfReportedInactivity) >= CDate2Julian(dtmEndOfTaxMonth) Then
                    ' All three tests must hold: the date lies strictly between tax-year start and
                    ' end, and it is not before this month's end. Example: a date just after month
                    ' 3 ends flags months 1 to 3 and leaves 4 to 12 unflagged; a date on or
                    ' outside either boundary flags no month.
                    .AlreadySentByBacs = True
                End If

            End With 'objEOYTotal

            ' No key is read back, a failed month does not stop the later months, and nothing is
            ' logged for these inserts.
            blnOK = gobjQTACBLTarget.QGoldInsertEntity("EOYTotal", objEOYTotal)
        Next intMonth

        InsertEOYTotalRecord = blnOK


        Exit Function

' Months inserted before an error stay in the target; the routine does not remove them.
ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Refreshes gobjGlobalData.TargetSections with every Section row on the target, reusing an
    ''' existing collection.
    ''' </summary>
    Public Function SelectTargetSectionRecords() As Boolean
        '--------------------------------------------
        ' purpose: returns a list of the Sections on the target  database
        ' returns: boolean indicating success or failure
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetSectionRecords"

        On Error GoTo ErrLabel

        If gobjGlobalData.TargetSections IsNot Nothing Then
            gobjGlobalData.TargetSections.Clear()
        Else
            gobjGlobalData.TargetSections = New DRADANIX.clsSections
        End If

        SelectTargetSectionRecords = gobjQTACBLTarget.QGoldSelectEntities("Section", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetSections)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Builds a target CompanyExtension from the source one through
    ''' CopySourceToTargetCompanyExtension, then overrides the company key and two fields before a
    ''' single insert. Nothing is logged for this insert.
    ''' </summary>
    Public Function InsertCompanyExtensionRecord(ByVal vlngPKCompany As Integer, ByVal vobjSourceCompanyExtension As RALNOVEL.clsCompanyExtension) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: inserts a CompanyExtension record on the TARGET database
        ' created: 11/11/2010
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertCompanyExtensionRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        Dim objCompanyExtension As New DRADANIX.clsCompanyExtension

        CopySourceToTargetCompanyExtension(vobjSourceCompanyExtension, objCompanyExtension)
        ' Set after the copy so the target company key replaces whatever the copy brought across.
        objCompanyExtension.FKCompany = vlngPKCompany
        'Zero out CIS next due because of date change on 2014-04-06.
        If CDate2Julian(Date.FromOADate(objCompanyExtension.NextCISDue)) < CDate2Julian(#4/6/2016#) Then
            ' NextCISDue holds an OLE date number, and one that falls before 6 Apr 2016 is reset
            ' to 0. Example: a value for 19 Mar 2016 becomes 0, while one for 19 Apr 2016 is kept.
            objCompanyExtension.NextCISDue = 0
        End If
        'End of 20140106 Txn491.1 Report Launch Station

        'setting payment period to weekly for all companies while moving to the target database
        objCompanyExtension.AutoRepPayPeriod = 1
        ' The insert gets no key argument, so the object's own key is not set from it.
        blnOK = gobjQTACBLTarget.QGoldInsertEntity("CompanyExtension", objCompanyExtension)


        InsertCompanyExtensionRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts a Customer row, logs its code and name, and on success stores the generated key in
    ''' PKCustomer.
    ''' </summary>
    Public Function InsertTargetCustomerRecord(ByRef robjCustomer As DRADANIX.clsCustomer) As Boolean
        '----------------------------------------------------------------------------
        ' purpose: add a customer record into the target database
        ' created: Jun 2011
        '----------------------------------------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertCustomerRecord"

        On Error GoTo ErrLabel

        Dim strMessage As String
        Dim lngPKValue As Long
        Dim blnOK As Boolean

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("Customer", robjCustomer, lngPKValue)
        strMessage = "[" & robjCustomer.CustomerCode
        ' Code and name are joined with no separator. Example: code "C01" and name "North" are
        ' logged as "[C01North]".
        strMessage = strMessage & robjCustomer.CustomerName
        strMessage = strMessage & "]"

        WriteToFile("Insert Customer", blnOK, strMessage)

        If blnOK Then robjCustomer.PKCustomer = lngPKValue

        InsertTargetCustomerRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Inserts a BillingRate row, logs its rate code in brackets, and copies the new key into
    ''' PKBillingRate on success.
    ''' </summary>
    Public Function InsertBillingRateRecord(ByRef robjBillingRate As DRADANIX.clsBillingRate) As Boolean
        '----------------------------------------------------------------------------
        ' purpose: add a BillingRate record into the target database
        ' created: Jun 2011
        '----------------------------------------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".InsertBillingRateRecord"

        On Error GoTo ErrLabel

        Dim strMessage As String
        Dim lngPKValue As Long
        Dim blnOK As Boolean

        blnOK = gobjQTACBLTarget.QGoldInsertEntity("BillingRate", robjBillingRate, lngPKValue)
        strMessage = "[" & robjBillingRate.RateCode
        strMessage = strMessage & "]"

        WriteToFile("Insert BillingRate", blnOK, strMessage)

        ' A failed insert leaves PKBillingRate as the caller set it, so rows that refer to this
        ' rate must check the returned value first.
        If blnOK Then robjBillingRate.PKBillingRate = lngPKValue

        InsertBillingRateRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Writes the changed DefaultCompany object back to the target and logs the outcome; the
    ''' object's own key selects the row.
    ''' </summary>
    Public Function UpdateDefaultCompanyRecord(ByRef robjDefaultCompany As DRADANIX.clsDefaultCompany) As Boolean
        '-----------------------------------------------------------------------------
        ' purpose: updates the DefaultCompany record on the TARGET database
        ' created: 20110104
        ' changes:
        '----------------------------------------------------------------------------+

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".UpdateRegistrationRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean

        ' The update returns no key; the object is passed by reference, but nothing here assigns
        ' to it.
        blnOK = gobjQTACBLTarget.QGoldUpdateEntity("DefaultCompany", robjDefaultCompany)
        WriteToFile("Default Company", blnOK)

        UpdateDefaultCompanyRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Writes the changed Registration object back to the target and logs the outcome. The object
    ''' must already carry the key set by InsertRegistrationRecord or read from the target.
    ''' </summary>
    Public Function UpdateRegistrationRecord(ByRef robjRegistration As DRADANIX.clsRegistration) As Boolean
        '--------------------------------------------
        ' purpose: Update a Registration record on the TARGET database
        ' returns: boolean indicating success or failure
        '--------------------------------------------

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".UpdateRegistrationRecord"

        On Error GoTo ErrLabel

        Dim blnOK As Boolean

        ' Only the library's Boolean comes back; a failed update leaves the target row as it was
        ' and is reported only through the log and the returned value.
        blnOK = gobjQTACBLTarget.QGoldUpdateEntity("Registration", robjRegistration)
        WriteToFile("Update Registration", blnOK)

        UpdateRegistrationRecord = blnOK

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
End Module
