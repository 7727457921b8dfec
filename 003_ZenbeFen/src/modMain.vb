' Main runs the utility. It creates the shared main form, the gobjGlobalData settings object and
' two clsQTACBL data-access objects, then calls Initialise and shows the form modally. Initialise
' takes a product prefix from the configured database name, builds source and target names for
' fixed tax years, finds the data folders by probing disk paths and reading payroll.ini keys, and
' opens the log. The logging routines all work through gobjGlobalData: WriteToFile sends every
' event to the log and, on the first failure, creates the comments file and its header before
' appending to it, and Tidyup later closes whichever streams exist. The remaining helpers format
' names, dates and employee labels, fill company list boxes and check that the database files
' exist. Routines with a PROC_ERR handler tag Err.Source with their own name and re-raise, so
' Main's handler can report where a failure began.
Imports ZenbeFen.modGeneric
Imports ZenbeFen.modDeclarations
Imports ZenbeFen.modEnums
Imports System.IO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' Members share state only through gobjGlobalData, gfrmMainObject, gobjQTACBLSource and
''' gobjQTACBLTarget, which Main creates. Almost every routine here, including the error handlers,
''' uses gobjGlobalData, so none of them can run before Main has set it.
''' </summary>
Module modMain

    ''' <summary>
    ''' Joined with each routine's own mstrFUNCTION_NAME to build an Err.Source of the form
    ''' "modMain.&lt;routine&gt;" when a handler re-tags an error.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "modMain"

    '**********************************************************************************************
    '  This is the entry point for the application
    '**********************************************************************************************
    Public Sub Main()

        ' Main is the top of the call chain, so its handler does not re-raise. It shows the error,
        ' releases shared state through Tidyup and stops the process with End.
        Const mstrFUNCTION_NAME As String = "Main"
        On Error GoTo PROC_ERR

        Dim lstrAppTitle As String

        ' All four globals are created before Initialise runs. Initialise fills gobjGlobalData and
        ' finishes by setting QGoldDatabaseType on both clsQTACBL objects, and later routines read
        ' and write controls on the form.
        gfrmMainObject = New frmMain
        gobjGlobalData = New clsGlobalData
        gobjQTACBLSource = New RALNOVEL.clsQTACBL
        gobjQTACBLTarget = New DRADANIX.clsQTACBL

        With gobjGlobalData
            ' Initialise either returns True or raises an error; it has no path that returns
            ' False. On any failure control jumps to PROC_ERR below and the form is never shown.
            If Initialise() Then

                lstrAppTitle = "Year End Migration Utility"
                ' The caption combines both derived product names. For example, prefix ABC gives
                ' "Year End Migration Utility from ABC1516 to ABC1617". ApplicationTitle is stored
                ' only after Initialise has returned.
                gfrmMainObject.Text = lstrAppTitle & " from " & .SourceAppName & " to " & .TargetAppName
                gobjGlobalData.ApplicationTitle = lstrAppTitle

                Dim lstrTargetSourceFolder As String = ""

                OpenTargetConnection()
                ' ReturnTargetMigrationPath fills lstrTargetSourceFolder by reference, and an
                ' empty result means no path came back. It is called after OpenTargetConnection,
                ' in that order.
                ReturnTargetMigrationPath(lstrTargetSourceFolder)

                ' When a path came back, it replaces the folder that Initialise found by probing,
                ' in both the text box and SourceFolder. CheckFiles and the log headers then use
                ' it. Without one, the probed folder is only displayed.
                If lstrTargetSourceFolder.Length > 0 Then
                    gfrmMainObject.txtSourceFolder.Text = lstrTargetSourceFolder
                    .SourceFolder = lstrTargetSourceFolder
                Else
                    gfrmMainObject.txtSourceFolder.Text = .SourceFolder
                End If

                ' ShowDialog blocks here until the user closes the main form.
                gfrmMainObject.ShowDialog()

            End If
        End With

        Exit Sub

PROC_ERR:

        ' If the source still equals the title, it becomes "modMain.Main". A source already
        ' renamed by an inner routine is kept, so the innermost routine's name reaches
        ' DisplayErrorMessage.
        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        DisplayErrorMessage(Err)

        ' Tidyup runs under On Error Resume Next, so cleanup carries on even when parts of the
        ' shared state were never created. End then stops the application.
        Tidyup()
        End

    End Sub

    '**********************************************************************************************
    '   Initialise the application global settings
    '**********************************************************************************************
    Private Function Initialise() As Boolean

        Const mstrFUNCTION_NAME As String = "Initialise"
        On Error GoTo PROC_ERR

        Dim objTaxCodeGroups As Collection
        Dim blnSuccess As Boolean
        Dim lblnFoundTrading As Boolean
        Dim llngLength As Long
        Dim llngOneLength As Long
        Dim llngTwoLength As Long
        Dim lstrACCTradingName As String
        Dim lstrAuth As String
        Dim lstrDatabasePath As String
        Dim lstrDataSource As String
        Dim lstrConnectString As String
        Dim lstrUserID As String
        Dim lstrDriveLetter As String

        lblnFoundTrading = False
        lstrACCTradingName = ""
        lstrDataSource = ""
        lstrDatabasePath = ""
        lstrConnectString = ""
        lstrUserID = ""
        ' The first folder-search pass always probes drive C. If that pass finds nothing, the
        ' second pass switches to the drive the executable started from.
        lstrDriveLetter = "C"
        lstrAuth = ""

        With gobjGlobalData

            ' SQL Server authentication is the default. It is turned off only when the
            ' Authentication key read from the application's own datafiles payroll.ini contains
            ' WINDOWS, in any letter case.
            .UseSQLServerAuthentication = True

            .MigrationType = qgMigrationTypeEnum.qgMigrationCreate
            ' DatabaseName from the application's Datafiles\payroll.ini feeds both sides. Its
            ' prefix becomes AppVariant, and its part before the dot becomes the target file name.
            ' If the key cannot be read, the name stays empty and blnSuccess is False.
            blnSuccess = GetDatabaseName(lstrACCTradingName)

            'Determine where the name breaks at the suffix
            llngOneLength = lstrACCTradingName.IndexOf("0")
            ' The prefix ends at the first "0" or "1". For "ABC0910", 0 is at 3 and 1 is at 5;
            ' both are positive, so the smaller one, 3, is used and the prefix is "ABC". For
            ' "ABC1617.mdf" there is no 0 (-1) and 1 is at 3, so the Else branch takes the larger
            ' value, 3.
            llngTwoLength = lstrACCTradingName.IndexOf("1")

            ' A position of 0 fails this test just like "not found". So a name that starts with 0
            ' or 1 falls to the Else branch, which takes the larger of the two positions.
            If llngOneLength > 0 And llngTwoLength > 0 Then
                If llngOneLength < llngTwoLength Then
                    llngLength = llngOneLength
                Else
                    llngLength = llngTwoLength
                End If
            Else
                ' If neither digit occurs, both positions are -1 and llngLength becomes -1.
                ' Substring below then raises, and the error is re-raised to Main, which reports
                ' it and ends. An empty DatabaseName ends the same way.
                If llngOneLength > llngTwoLength Then
                    llngLength = llngOneLength
                Else
                    llngLength = llngTwoLength
                End If
            End If

            ' ToUpper makes the prefix upper case, so every name built from it (SourceAppName,
            ' TargetAppName and the folder probes) is upper case whatever the INI holds.
            .AppVariant = lstrACCTradingName.Substring(0, llngLength).ToUpper

            'Set the Source Hardcoded Section
            Dim lintCount As Integer = 1

            ' The selector is a constant, so only the Case 2015 arm runs. SourceAppName becomes
            ' AppVariant followed by "1516", for example "ABC1516", and SourceAppTaxYear below is
            ' set to the matching enum value.
            Select Case 2015
                Case 2001
                    .SourceAppName = .AppVariant & "0102"
                    .SourceAppName = .AppVariant & "0102"
                Case 2002
                    .SourceAppName = .AppVariant & "0203"
                Case 2003
                    .SourceAppName = .AppVariant & "0304"
                Case 2004
                    .SourceAppName = .AppVariant & "0405"
                Case 2005
                    .SourceAppName = .AppVariant & "0506"
                Case 2006
                    .SourceAppName = .AppVariant & "0607"
                Case 2007
                    .SourceAppName = .AppVariant & "0708"
                Case 2008
                    .SourceAppName = .AppVariant & "0809"
                Case 2009
                    .SourceAppName = .AppVariant & "0910"
                Case 2010
                    .SourceAppName = .AppVariant & "1011"
                Case 2011
                    .SourceAppName = .AppVariant & "1112"
                Case 2012
                    .SourceAppName = .AppVariant & "1213"
                Case 2013
                    .SourceAppName = .AppVariant & "1314"
                Case 2014
                    .SourceAppName = .AppVariant & "1415"
                Case 2015
                    .SourceAppName = .AppVariant & "1516"

            End Select

            'Set the Source Hardcoded Section
            .SourceAppTaxYear = qgTaxYearEnum.qgTaxYear1516
            ' The source database and log file names come from SourceAppName, for example
            ' "ABC1516.mdf" and "ABC1516_log.ldf". CheckFiles later tests only the .mdf file.
            .SourceDBFile = .SourceAppName & ".mdf"
            .SourceDBLockingFile = .SourceAppName & "_log.ldf"

            'Check the standard Default source folders

            For lintCount = 1 To 2
                ' Each pass tries four layouts in a fixed order: with and without "(x86)", and
                ' with and without the named subfolder under Program Files. The first layout whose
                ' product folder exists wins. The Datafiles subfolder itself is not checked, and
                ' each result ends in a backslash so file names can be appended directly.
                If System.IO.Directory.Exists(lstrDriveLetter & ":\Program Files (x86)\TALMEVIK\" & .SourceAppName) Then
                    .SourceFolder = lstrDriveLetter & ":\Program Files (x86)\TALMEVIK\" & .SourceAppName & "\Datafiles\"
                ElseIf System.IO.Directory.Exists(lstrDriveLetter & ":\Program Files\TALMEVIK\" & .SourceAppName) Then
                    .SourceFolder = lstrDriveLetter & ":\Program Files\TALMEVIK\" & .SourceAppName & "\Datafiles\"
                ElseIf System.IO.Directory.Exists(lstrDriveLetter & ":\Program Files (x86)\" & .SourceAppName) Then
                    .SourceFolder = lstrDriveLetter & ":\Program Files (x86)\" & .SourceAppName & "\Datafiles\"
                ElseIf System.IO.Directory.Exists(lstrDriveLetter & ":\Program Files\" & .SourceAppName) Then
                    .SourceFolder = lstrDriveLetter & ":\Program Files\" & .SourceAppName & "\Datafiles\"
                ElseIf System.IO.Directory.Exists(lstrDriveLetter & ":\Program Files (x86)\CALRIVIA1112") And lblnFoundTrading Then
                    .AppVariant = "CALRIVIA"
                    .SourceAppName = "CALRIVIA1112"
                    .SourceDBFile = "CALRIVIA1112.mdf"
                    .SourceDBLockingFile = "CALRIVIA1112_log.ldf"
                    .SourceFolder = lstrDriveLetter & ":\Program Files (x86)\" & "CALRIVIA1112" & "\Datafiles\"
                ElseIf System.IO.Directory.Exists(lstrDriveLetter & ":\Program Files\CALRIVIA1112") And lblnFoundTrading Then
                    .AppVariant = "CALRIVIA"
                    .SourceAppName = "CALRIVIA1112"
                    .SourceDBFile = "CALRIVIA1112.mdf"
                    .SourceDBLockingFile = "CALRIVIA1112_log.ldf"
                    .SourceFolder = lstrDriveLetter & ":\Program Files\" & "CALRIVIA1112" & "\Datafiles\"
                End If

                ' Nothing means no layout matched on this drive. The next pass repeats the search
                ' on the startup drive, and any match leaves the loop at once, so a folder on C
                ' wins over one on the startup drive. If the startup drive is C, the second pass
                ' repeats the first.
                If .SourceFolder Is Nothing Then
                    lstrDriveLetter = Application.StartupPath.Substring(0, 1)
                Else
                    Exit For
                End If
            Next lintCount

            ' If neither pass found a folder, pick a default under TALMEVIK on the last drive
            ' tried. Only the existence of Program Files (x86) is tested, not the product folder
            ' itself. A missing folder shows up later in CheckFiles.
            If .SourceFolder Is Nothing Then
                If System.IO.Directory.Exists(lstrDriveLetter & ":\Program Files (x86)") Then
                    .SourceFolder = lstrDriveLetter & ":\Program Files (x86)\TALMEVIK\" & .SourceAppName & "\Datafiles\"
                Else
                    .SourceFolder = lstrDriveLetter & ":\Program Files\TALMEVIK\" & .SourceAppName & "\Datafiles\"
                End If
            End If

            ' The source DataSource and ConnectString come from payroll.ini in the source folder.
            ' Each read runs only while every earlier read, starting with DatabaseName, has
            ' succeeded; a skipped read leaves its value empty.
            If blnSuccess Then
                blnSuccess = GetDataSource(lstrDataSource, "payroll.ini", .SourceFolder)
            End If

            If blnSuccess Then
                blnSuccess = GetConnectString(lstrConnectString, "payroll.ini", .SourceFolder)
            End If

            'Default Authentication to SQL Server
            blnSuccess = GetUserID(lstrUserID, "payroll.ini", .SourceFolder)
            .SourceUserID = lstrUserID

            ' At this point blnSuccess holds the result of the UserID read alone, because that
            ' call overwrote the earlier chain. The authentication key is therefore read whenever
            ' UserID was found.
            If blnSuccess Then
                ' An empty location makes GetAuthentication read from the application's own
                ' datafiles folder, not from the source folder.
                blnSuccess = GetAuthentication(lstrAuth, "payroll.ini", "")
                If lstrAuth.ToUpper.Contains("WINDOWS") Then
                    .UseSQLServerAuthentication = False
                End If
            End If

            .SourceDBPassword = "<DB_PASSWORD>"
            .SourceDataSource = lstrDataSource
            .SourceConnectionString = lstrConnectString
            .SourceDBProvider = "Microsoft.Jet.OLEDB.4.0"
            .SourceFiles = .SourceAppName
            .SourceFileCo = ""
            .SourceFileEmp = ""
            .SourceFilePay = ""
            .SourceFileUsr = ""
            .SourceFilePD = ""
            .SourceFilePF = ""
            .SourceFileGL = ""
            .SourceFileINI = ""

            .SourceDepartmentQty = -1
            .SourceDivisionQty = -1
            .SourceLocationQty = -1

            Dim lstrName As String

            'Set the Target Hardcoded Section
            Select Case 2016
                ' As on the source side, the selector is a constant, so only Case 2016 runs.
                ' TargetAppName becomes AppVariant followed by "1617", for example "ABC1617", and
                ' TargetAppTaxYear is set to match below.
                Case 2002
                    .TargetAppName = .AppVariant & "0203"
                Case 2003
                    .TargetAppName = .AppVariant & "0304"
                Case 2004
                    .TargetAppName = .AppVariant & "0405"
                Case 2005
                    .TargetAppName = .AppVariant & "0506"
                Case 2006
                    .TargetAppName = .AppVariant & "0607"
                Case 2007
                    .TargetAppName = .AppVariant & "0708"
                Case 2008
                    .TargetAppName = .AppVariant & "0809"
                Case 2009
                    .TargetAppName = .AppVariant & "0910"
                Case 2010
                    .TargetAppName = .AppVariant & "1011"
                Case 2011
                    .TargetAppName = .AppVariant & "1112"
                Case 2012
                    If .AppVariant = "CALRIVIA" Then
                        .TargetAppName = "TALMEVIK" & "1213" ' So that CALRIVIA invoices go out as TALMEVIK.
                    Else
                        .TargetAppName = .AppVariant & "1213"
                    End If
                Case 2013
                    .TargetAppName = .AppVariant & "1314"
                Case 2014
                    .TargetAppName = .AppVariant & "1415"
                Case 2015
                    .TargetAppName = .AppVariant & "1516"
                Case 2016
                    .TargetAppName = .AppVariant & "1617"
            End Select

            .TargetAppTaxYear = qgTaxYearEnum.qgTaxYear1617

            ' llngOneLength is reused here for the position of the dot, and the target file name
            ' is the configured name up to that dot. Example: "ABC1617.mdf" gives "ABC1617", so
            ' TargetDBFile is "ABC1617.mdf" and TargetDBLockingFile is "ABC1617_log.ldf". With no
            ' dot, IndexOf returns -1 and the whole configured name is used.
            llngOneLength = lstrACCTradingName.IndexOf(".")
            If llngOneLength < 0 Then
                lstrName = lstrACCTradingName
            Else
                lstrName = lstrACCTradingName.Substring(0, llngOneLength)
            End If

            ' The target file names come from the configured DatabaseName, not from TargetAppName.
            ' The two differ whenever the INI name does not equal the derived product name.
            .TargetDBFile = lstrName & ".mdf"
            .TargetDBLockingFile = lstrName & "_log.ldf"

            'Get the Data Source
            blnSuccess = GetDataSource(lstrDataSource, "payroll.ini", My.Application.Info.DirectoryPath & "\Datafiles\")

            ' With no location given, GetConnectString reads payroll.ini from the application
            ' folder itself. The target DataSource, database path and UserID are read from its
            ' Datafiles subfolder instead. None of these target reads is checked for success; a
            ' missing key leaves its value empty.
            blnSuccess = GetConnectString(lstrConnectString, "payroll.ini")

            'Get the database folder
            blnSuccess = GetDatabasePath(lstrDatabasePath, My.Application.Info.DirectoryPath & "\Datafiles\")
            ' GetDatabasePath returns an empty string when the key is missing, and a value ending
            ' in a backslash when it is present. Either way, TargetFolder can be joined directly
            ' to TargetDBFile.
            .TargetFolder = lstrDatabasePath

            ' No DatabasePath in payroll.ini means a default folder under TALMEVIK. The default
            ' uses the drive letter left by the source search, which may be the startup drive.
            If .TargetFolder Is Nothing Or .TargetFolder = "" Then
                If System.IO.Directory.Exists(lstrDriveLetter & ":\Program Files (x86)") Then
                    .TargetFolder = lstrDriveLetter & ":\Program Files (x86)\TALMEVIK\" & .TargetAppName & "\Datafiles\"
                Else
                    .TargetFolder = lstrDriveLetter & ":\Program Files\TALMEVIK\" & .TargetAppName & "\Datafiles\"
                End If
            End If

            blnSuccess = GetUserID(lstrUserID, "payroll.ini", My.Application.Info.DirectoryPath & "\Datafiles\")
            .TargetUserID = lstrUserID

            .TargetDBPassword = "<DB_PASSWORD>"
            .TargetDataSource = lstrDataSource
            .TargetConnectionString = lstrConnectString
            .TargetDBProvider = "Microsoft.Jet.OLEDB.4.0"
            .TargetFiles = .TargetAppName

            'Set up the tax code groups
            objTaxCodeGroups = New Collection

            ' The groups are stored in this order in a 1-based Collection, so item 1 is "L" and
            ' item 4 is the catch-all label.
            With objTaxCodeGroups
                .Add("L")
                .Add("M")
                .Add("N")
                .Add("All other codes")
            End With

            .TaxCodeGroups = objTaxCodeGroups
            objTaxCodeGroups = Nothing

            'Initialise file system object(s)
            .FileSystem_Renamed = New Scripting.FileSystemObjectClass

            'Initialise other global data items
            .ProblemCount = 0
            ' ProblemCount must start at zero. WriteToFile uses zero to recognise the first
            ' failure and create the comments file, and Tidyup closes that file only when the
            ' count is positive.
            .CompanyCount = 0
            .EmployeeCount = 0
            ' CreateLogFile, called next, must run after FileSystem_Renamed is created above,
            ' because it opens the log through that object. After that call, WriteToLogFile can
            ' write.
            .PayPeriodCount = 0

            'Create log file
            CreateLogFile()

        End With

        ' Both clsQTACBL objects receive the same database-type setting. This is why Main creates
        ' them before calling Initialise.
        gobjQTACBLSource.QGoldDatabaseType = 1
        gobjQTACBLTarget.QGoldDatabaseType = 1

        ' Reaching this line always yields True. Every failure goes through PROC_ERR and is
        ' re-raised instead of being returned as False.
        Return True

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    '***************************************************************************************************************
    ' Description: For TALMEVIK, on the Target side, we should be okay if the database exists. So we don't test for the
    '              log file.
    '***************************************************************************************************************
    Public Function CheckFiles(ByRef rstrFilesNotFoundMsg As String) As Boolean

        ' Both checks join folder and file with no separator, so SourceFolder and TargetFolder
        ' must already end in a backslash.
        Const mstrFUNCTION_NAME As String = "CheckFiles"
        On Error GoTo PROC_ERR

        Dim lobjFileSystem As Scripting.FileSystemObject
        Dim lobjTargetFileSystem As Scripting.FileSystemObject
        Dim lblnFileNotFound As Boolean
        Dim lstrProblemMessage As String
        Dim lstrActionMsg As String
        Dim lblnDBNotFound As Boolean
        Dim blnNoCheckFiles As Boolean

        lobjFileSystem = New Scripting.FileSystemObjectClass
        lobjTargetFileSystem = New Scripting.FileSystemObject

        ' A folder named SKIPCHECKFILES next to the executable skips every check. The function
        ' reports success and leaves rstrFilesNotFoundMsg untouched.
        If lobjTargetFileSystem.FolderExists(My.Application.Info.DirectoryPath & "\SKIPCHECKFILES") Then
            blnNoCheckFiles = True
        End If

        If blnNoCheckFiles Then
            CheckFiles = True
            Exit Function
        End If

        lstrActionMsg = "*  Check that you have specified the correct Source and Target Folders."
        lstrActionMsg = "*  Close all current " & gobjGlobalData.SourceAppName & " and " & gobjGlobalData.TargetAppName & " sessions."

        lstrProblemMessage = ""
        CheckFiles = False
        lblnDBNotFound = False
        lblnFileNotFound = False

        With gobjGlobalData

            'Check that source database exists
            If lobjTargetFileSystem.FolderExists(My.Application.Info.DirectoryPath & "\YEARENDMSG") Then
                ' A YEARENDMSG folder next to the executable turns on diagnostic message boxes
                ' that show each path before it is tested. They do not change the result.
                MsgBox("Check for Source file - " & .SourceFolder & .SourceDBFile, vbInformation, "In " & mstrFUNCTION_NAME)
            End If

            ' A missing source database starts the message, and a missing target database appends
            ' to it. When both are missing, the caller receives two paragraphs, each followed by a
            ' blank line.
            If Not lobjFileSystem.FileExists(.SourceFolder & .SourceDBFile) Then
                lblnDBNotFound = True
                lstrProblemMessage = _
                    "Can't find the Source Database (" & .SourceDBFile & ") in the Source Folder - " & .SourceFolder & vbCrLf & vbCrLf
            End If

            'Check that target database exists
            If lobjTargetFileSystem.FolderExists(My.Application.Info.DirectoryPath & "\YEARENDMSG") Then
                MsgBox("Check if Target database exists - " & .TargetFolder & .TargetDBFile, vbInformation, "In " & mstrFUNCTION_NAME)
            End If

            If Not lobjFileSystem.FileExists(.TargetFolder & .TargetDBFile) Then
                lblnDBNotFound = True
                lstrProblemMessage = _
                    lstrProblemMessage & _
                    "Can't find the Target Database (" & .TargetDBFile & ") in the Target Folder - " & .TargetFolder & vbCrLf & vbCrLf
            End If

        End With

        lobjFileSystem = Nothing

        If lobjTargetFileSystem.FolderExists(My.Application.Info.DirectoryPath & "\YEARENDMSG") Then
            MsgBox("blnDBNotFound = " & lblnDBNotFound, vbInformation, "In " & mstrFUNCTION_NAME)
        End If

        ' The caller always receives the accumulated text, which is empty when both databases were
        ' found.
        rstrFilesNotFoundMsg = lstrProblemMessage

        ' The result is False if either database is missing, and True only when both exist.
        If lblnDBNotFound Then
            CheckFiles = False
        Else
            CheckFiles = True
        End If

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    '************************************************************************************************************
    ' Description:  Make tax year string from tax year long
    '************************************************************************************************************
    Public Function MakeTaxYearString(ByVal vlngTaxYear As Integer) As String

        Const mstrFUNCTION_NAME As String = "MakeTaxYearString"
        On Error GoTo PROC_ERR

        ' The second year is computed by adding one, with no digits trimmed: 2015 gives
        ' "2015-2016" and 1999 gives "1999-2000".
        MakeTaxYearString = _
            CStr(vlngTaxYear) & "-" & _
            CStr(vlngTaxYear + 1)

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    '*******************************************************************************************************
    ' Description:  Required(?) because of the difference in tax year between Data and Payroll Years
    '*******************************************************************************************************
    Public Function MakeDateFromTaxPeriods( _
                    ByVal vlngTaxYear As Integer, _
                    ByVal vlngTaxMonth As Integer, _
                    ByVal vlngDate As Integer _
                    ) As Date

        Const mstrFUNCTION_NAME As String = "MakeDateFromTaxPeriods"
        On Error GoTo PROC_ERR

        Dim lintMonth As Integer
        Dim lintYear As Integer
        Dim ldtmDate As Date

        ' Tax months count from April. Months 1 to 9 map to April to December of the tax year, and
        ' months 10 to 12 map to January to March of the next year. For tax year Y, month 9 gives
        ' December of Y and month 10 gives January of Y+1.
        If vlngTaxMonth < 10 Then
            lintMonth = vlngTaxMonth + 3
            lintYear = vlngTaxYear
        Else
            lintMonth = vlngTaxMonth - 9
            lintYear = vlngTaxYear + 1
        End If

        ' DateSerial rolls a day that is too large into the next month. For example, day 31 in a
        ' 30-day month becomes the 1st of the following month.
        ldtmDate = DateSerial(lintYear, lintMonth, vlngDate)

        ' The loop steps the day back one at a time until the date falls in the intended month,
        ' which clamps it to that month's last day. For example, tax month 11 with day 31 builds
        ' February of Y+1, rolls into March, and stops at the 28th or 29th of February. The loop
        ' expects a day of 1 or more.
        Do Until Month(ldtmDate) = lintMonth
            vlngDate = vlngDate - 1
            ldtmDate = DateSerial(lintYear, lintMonth, vlngDate)
        Loop

        MakeDateFromTaxPeriods = ldtmDate

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    '******************************************************************************************************
    ' Description:  Compose a meaningful name for the error log file.
    '******************************************************************************************************
    Public Function MakeLogFileName() As String

        Const mstrFUNCTION_NAME As String = "MakeLogFileName"
        On Error GoTo PROC_ERR

        Dim lstrLogFileName As String

        ' Names have one-second resolution: "TalmevikMigrationLog On yyyyMMdd At HHmmss.txt". Two
        ' logs made in the same second get the same name, and CreateTextFile overwrites.
        lstrLogFileName = _
                    "TalmevikMigrationLog " & _
                    MakeStringFromDateTime() & _
                    ".txt"

        ' The bare file name, without a folder, is also stored in LogFileName. CreateLogFile adds
        ' the Datafiles folder in front of it.
        gobjGlobalData.LogFileName = lstrLogFileName

        MakeLogFileName = lstrLogFileName

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    '******************************************************************************************************
    ' Description:  Compose a meaningful name for the comments file.
    '******************************************************************************************************
    Public Function MakeCommentsFileName() As String

        Const mstrFUNCTION_NAME As String = "MakeCommentsFileName"
        On Error GoTo PROC_ERR

        Dim lstrLogFileName As String

        ' Uses the same timestamp scheme as the log file with a different prefix, so a log and a
        ' comments file created in the same second differ only by that prefix.
        lstrLogFileName = _
                    "TalmevikMigrationComments " & _
                    MakeStringFromDateTime() & _
                    ".txt"

        gobjGlobalData.LogFileName = lstrLogFileName

        MakeCommentsFileName = lstrLogFileName

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    '************************************************************************************************************
    ' Description:  Concatenate Employee Staff Number & Name into one string
    '************************************************************************************************************
    Public Function MakeSourceEmployeeIdentification(ByVal vobjEmployee As RALNOVEL.clsEmployee) _
                                                                               As String

        Const mstrFUNCTION_NAME As String = "MakeSourceEmployeeIdentification"
        On Error GoTo PROC_ERR

        Dim lintCounter As Integer
        Dim lstrResult As String
        Dim lstrForenamesInitials As String
        Dim lstrStaffNo As String
        Dim lstrCompanyName As String
        Dim lstrForenames As String
        Dim lstrSurname As String

        'Default values
        lstrStaffNo = ""
        lstrCompanyName = ""

        With vobjEmployee
            lstrSurname = Trim$(.Surname)
            lstrForenames = Trim$(.Forenames)
            ' The staff number and its " - " separator are added only when the trimmed number is
            ' not empty. The company prefix below follows the same rule.
            If Len(Trim$(.StaffNo)) > 0 Then
                lstrStaffNo = Trim$(.StaffNo) & " - "
            End If
        End With

        If Len(gobjGlobalData.CompanyName) > 0 Then
            lstrCompanyName = gobjGlobalData.CompanyName & " - "
        End If

        'Only do the forenames if there are any forenames
        If lstrForenames <> "" Then
            ' Initials are the first letter plus the letter after each space, each followed by a
            ' space. For example, "John Paul" gives "J P ".
            lstrForenamesInitials = Left$(lstrForenames, 1) & " "
            For lintCounter = 1 To Len(lstrForenames)
                If Mid$(lstrForenames, lintCounter, 1) = " " Then
                    lstrForenamesInitials = lstrForenamesInitials & Mid$(lstrForenames, lintCounter + 1, 1) & " "
                End If
            Next lintCounter
            ' For example, company "CO1", staff number "42", surname "Smith" and forenames "John
            ' Paul" give "CO1 - 42 - Smith, J P". Trim removes the space left after the last
            ' initial.
            lstrResult = lstrCompanyName & lstrStaffNo & lstrSurname & ", " & lstrForenamesInitials
            lstrResult = Trim$(lstrResult)
        Else
            ' With no forenames, only the surname is returned, without the company or staff number
            ' prefixes.
            lstrResult = lstrSurname
        End If

        MakeSourceEmployeeIdentification = lstrResult

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    '************************************************************************************************************
    ' Description:  Concatenate Employee Staff Number & Name into one string
    '************************************************************************************************************
    Public Function MakeTargetEmployeeIdentification(ByVal vobjEmployee As DRADANIX.clsEmployee) _
                                                                               As String

        Const mstrFUNCTION_NAME As String = "MakeTargetEmployeeIdentification"
        On Error GoTo PROC_ERR

        Dim lintCounter As Integer
        Dim lstrResult As String
        Dim lstrForenamesInitials As String
        Dim lstrForenames As String
        Dim lstrSurname As String

        With vobjEmployee
            lstrSurname = Trim$(.Surname)
            lstrForenames = Trim$(.Forenames)
        End With

        'Only do the forenames if there are any forenames
        If lstrForenames <> "" Then
            lstrForenamesInitials = Left$(lstrForenames, 1) & " "
            For lintCounter = 1 To Len(lstrForenames)
                If Mid$(lstrForenames, lintCounter, 1) = " " Then
                    lstrForenamesInitials = lstrForenamesInitials & Mid$(lstrForenames, lintCounter + 1, 1) & " "
                End If
            Next lintCounter
            ' Unlike the source version, there is no company or staff number prefix: surname
            ' "Smith" with forenames "John Paul" gives "Smith, J P".
            lstrResult = lstrSurname & ", " & lstrForenamesInitials
            lstrResult = Trim$(lstrResult)
        Else
            lstrResult = lstrSurname
        End If

        MakeTargetEmployeeIdentification = lstrResult

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    '************************************************************************************************************
    ' Description: Compose a meaningful date/time string
    '************************************************************************************************************
    Public Function MakeStringFromDateTime() As String

        Const mstrFUNCTION_NAME As String = "MakeStringFromDateTime"
        On Error GoTo PROC_ERR

        Dim lstrDateTime As String

        ' Each part is zero-padded to a fixed width: four digits for the year and two for month,
        ' day, hour, minute and second. Names built from it therefore sort in time order, and
        ' because Hour runs from 0 to 23, afternoon times never repeat morning ones.
        lstrDateTime = "On " _
                & VB6.Format(Year(Today), "0000") _
                & VB6.Format(Month(Today), "00") _
                & VB6.Format(Microsoft.VisualBasic.DateAndTime.Day(Today), "00") _
                & " At " _
                & VB6.Format(Hour(TimeOfDay), "00") _
                & VB6.Format(Minute(TimeOfDay), "00") _
                & VB6.Format(Second(TimeOfDay), "00")

        MakeStringFromDateTime = lstrDateTime

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    '************************************************************************************************************
    ' Description:  Populate the companies list box
    '************************************************************************************************************
    Public Function PopulateCompanyListBox( _
                    ByRef robjListBox As System.Windows.Forms.ListBox, _
                    ByVal vcolCompanys As RALNOVEL.clsCompanys, _
                    ByVal vblnListAll As Boolean, _
                    ByVal vlngSection As Long _
                    ) As Boolean

        Const mstrFUNCTION_NAME As String = "PopulateCompanyListBox"
        On Error GoTo PROC_ERR

        Dim llngCounter As Long
        Dim lobjCompany As RALNOVEL.clsCompany
        Dim vobjConfigurations As New RALNOVEL.clsConfigurations
        Dim vobjConfiguration As RALNOVEL.clsConfiguration
        Dim vblnSuccess As Boolean

        Dim lblnResult As Boolean
        Dim lstrTradingName As String

        ' Configuration entities are loaded through the source clsQTACBL, and only the first one,
        ' Item(1), is used. Its ClientCodeSet flag decides how company labels are built.
        vblnSuccess = gobjQTACBLSource.QGoldSelectEntities("Configuration", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, vobjConfigurations, , RALNOVEL.clsQTACBL.QGoldSortOrderEnum.qgNoOrder)
        vobjConfiguration = vobjConfigurations.Item(1)

        'Cache settings to avoid property procedure calls
        With robjListBox

            'Clear the list box
            .Items.Clear()

            If vcolCompanys.Count > 0 Then

                For llngCounter = 1 To vcolCompanys.Count
                    ' A section value of 999999 matches every company. Any other value keeps only
                    ' companies whose FKSection equals it.
                    If vcolCompanys.Item(llngCounter).FKSection = vlngSection Or vlngSection = 999999 Then

                        lobjCompany = vcolCompanys.Item(llngCounter)

                        If Len(lobjCompany.ClientNumber) > 0 Then
                            ' With ClientCodeSet, the label is the client number alone; without
                            ' it, the label is "number - name". A company with no client number
                            ' always shows just its name.
                            If vobjConfiguration.ClientCodeSet Then
                                lstrTradingName = lobjCompany.ClientNumber
                            Else
                                lstrTradingName = lobjCompany.ClientNumber & " - " & lobjCompany.CompanyName
                            End If
                        Else
                            lstrTradingName = lobjCompany.CompanyName
                        End If

                        'If company is the demo company, then do not add to list.
                        If lstrTradingName = "XXXXXXXXXXXXXXXXXXXX" Then
                            Continue For
                        End If

                        ' In ListAll mode every company is shown, with a migration note appended
                        ' where one applies. Otherwise only companies whose MigrationToNextTaxYear
                        ' is 0 are listed, and no note is added.
                        If vblnListAll Then

                            ' A company counts as migrated when MigrationToNextTaxYear is 2 or
                            ' PayFreqMigrated is not empty. A PayFreqMigrated of "ALL" (any case),
                            ' or empty, adds " (Migrated)". Any other value X adds " (X pay
                            ' frequencies Migrated)".
                            If lobjCompany.MigrationToNextTaxYear = 2 Or lobjCompany.PayFreqMigrated.Length > 0 Then
                                If UCase(lobjCompany.PayFreqMigrated) = "ALL" Or lobjCompany.PayFreqMigrated = "" Then
                                    lstrTradingName += " (Migrated)"
                                Else
                                    lstrTradingName += " (" & lobjCompany.PayFreqMigrated & " pay frequencies Migrated)"
                                End If
                            End If

                            .Items.Add(lstrTradingName)

                        Else

                            'Only add companies that haven't yet been migrated
                            If lobjCompany.MigrationToNextTaxYear = 0 Then
                                .Items.Add(lstrTradingName)
                            End If

                        End If
                    End If
                Next

                ' The first entry is selected when anything was added. The same "no companies"
                ' message also appears when the collection had companies but section, demo name or
                ' migration state filtered them all out.
                If robjListBox.Items.Count > 0 Then .SelectedIndex = 0 Else MsgBox("There are no companies in the selected section.")

            Else

                MsgBox("There are no companies in the selected section.")

            End If

        End With

        ' The result is True whenever no error occurs; failures are re-raised instead of returned.
        lblnResult = True

        PopulateCompanyListBox = lblnResult

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        PopulateCompanyListBox = lblnResult

    End Function

    '************************************************************************************************************
    ' Description:  Populate the companies list box
    '************************************************************************************************************
    Public Function PopulateCompanyListBoxOld( _
                    ByRef robjListBox As System.Windows.Forms.ListBox, _
                    ByVal vcolCompanys As RALNOVEL.clsCompanys, _
                    ByVal vblnListAll As Boolean _
                    ) As Boolean

        Const mstrFUNCTION_NAME As String = "PopulateCompanyListBoxOld"
        On Error GoTo PROC_ERR

        Dim llngCounter As Integer
        Dim lobjCompany As RALNOVEL.clsCompany
        Dim lblnResult As Boolean

        Dim lstrTradingName As String

        'Cache settings to avoid property procedure calls
        With robjListBox

            'Clear the list box
            .Items.Clear()

            If vcolCompanys.Count > 0 Then

                For llngCounter = 1 To vcolCompanys.Count

                    lobjCompany = vcolCompanys.Item(llngCounter)

                    ' The label is the client number alone when one exists, otherwise the company
                    ' name. There is no "number - name" form, no section filter and no
                    ' configuration lookup in this version.
                    If Len(lobjCompany.ClientNumber) > 0 Then
                        lstrTradingName = lobjCompany.ClientNumber
                    Else
                        lstrTradingName = lobjCompany.CompanyName
                    End If

                    'If company is the demo company, then do not add to list.
                    If lstrTradingName = "XXXXXXXXXXXXXXXXXXXX" Then
                        Continue For
                    End If

                    If vblnListAll Then

                        ' Here only a MigrationToNextTaxYear of 2 marks a company as migrated, and
                        ' the note has two spaces in front of it.
                        If lobjCompany.MigrationToNextTaxYear = 2 Then
                            lstrTradingName += "  (Migrated)"
                        End If

                        .Items.Add(lstrTradingName)

                    Else

                        'Only add companies that haven't yet been migrated
                        If lobjCompany.MigrationToNextTaxYear = 0 Then
                            .Items.Add(lstrTradingName)
                        End If

                    End If

                Next

                ' Unlike PopulateCompanyListBox, an empty result shows no message; the list is
                ' left empty with nothing selected.
                If .Items.Count > 0 Then .SelectedIndex = 0

            End If

        End With

        lblnResult = True

        PopulateCompanyListBoxOld = lblnResult

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        PopulateCompanyListBoxOld = lblnResult

    End Function

    '-----------------------------------------------------------------------------------------------------------
    'Description:  Create error log file
    '-----------------------------------------------------------------------------------------------------------
    Public Function CreateLogFile() As Boolean

        Const mstrFUNCTION_NAME As String = "CreateLogFile"
        On Error GoTo PROC_ERR

        Dim lblnResult As Boolean
        Dim lintResponse As Long
        Dim lstrFileNameTemp As String
        Dim lstrLogFileName As String
        Dim lstrPath As String
        Dim objDrive As DriveInfo

        lstrFileNameTemp = ""

        With gobjGlobalData

            ' TerminatePath guarantees exactly one trailing backslash on the application folder,
            ' so the log is written to that folder's Datafiles subfolder under the timestamped
            ' name.
            lstrPath = TerminatePath(My.Application.Info.DirectoryPath) & "Datafiles\"
            lstrLogFileName = lstrPath & MakeLogFileName()

            ' The C:\ test only decides whether the user is offered another drive. The log path
            ' itself starts with the application folder, whatever drive that is on.
            If System.IO.Directory.Exists("C:\") Then

                ' Overwrite is True, so an existing file with the same name is replaced. The
                ' stream stays open in LogFileTextStream until CloseLogFile.
                .LogFileTextStream = .FileSystem_Renamed.CreateTextFile(lstrLogFileName, True)

            Else

                ' Only fixed drives that are ready and have free space are offered, with one
                ' question per drive. The first Yes rewrites the "C:\" part of the path and stops
                ' the search.
                For Each objDrive In System.IO.DriveInfo.GetDrives()
                    If objDrive.DriveType = System.IO.DriveType.Fixed And Not objDrive.Name = "C" Then
                        If objDrive.IsReady And objDrive.TotalFreeSpace > 0 Then
                            lintResponse = CInt(MsgBox("There is no C:\ drive on this machine. Do you want to use " & objDrive.Name & " instead?", vbQuestion + vbYesNo, gobjGlobalData.ApplicationTitle))
                            If lintResponse = vbYes Then
                                lstrFileNameTemp = lstrLogFileName
                                lstrFileNameTemp = lstrFileNameTemp.Replace("C:\", objDrive.Name & ":\")
                                lstrLogFileName = lstrFileNameTemp
                                Exit For
                            End If
                        End If
                    End If
                Next

                ' If no drive qualifies or the user answers No to each one, the path is used
                ' unchanged.
                .LogFileTextStream = .FileSystem_Renamed.CreateTextFile(lstrLogFileName, True)

            End If

        End With

        lblnResult = True

        CreateLogFile = lblnResult

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        CreateLogFile = lblnResult

    End Function

    '-----------------------------------------------------------------------------------------------------------
    'Description:  Write log file header
    '-----------------------------------------------------------------------------------------------------------
    Public Function WriteLogFileHeader() As Boolean

        Const mstrFUNCTION_NAME As String = "WriteLogFileHeader"
        On Error GoTo PROC_ERR

        Dim lblnResult As Boolean
        Dim lstrLine As String

        With gobjGlobalData

            ' Rule lines are 79 dashes wide, the same as in the comments file header.
            lstrLine = New String("-", 79)
            .LogFileTextStream.WriteLine(lstrLine)
            lstrLine = gobjGlobalData.ApplicationTitle
            .LogFileTextStream.WriteLine(lstrLine)
            .LogFileTextStream.WriteBlankLines(1)
            ' With no AM/PM marker in the format, "hh:mm" shows the hour from 00 to 23.
            lstrLine = "Date/time    : " & VB6.Format(Today(), "dd MMM yyyy") & ", " & VB6.Format(TimeOfDay, "hh:mm")
            .LogFileTextStream.WriteLine(lstrLine)
            .LogFileTextStream.WriteBlankLines(1)
            lstrLine = "Data source  : " & .SourceAppName & " in " & .SourceFolder
            .LogFileTextStream.WriteLine(lstrLine)
            ' The company counts are copied as text from the form's labels. The header therefore
            ' shows whatever those labels hold at the time, so it should be written after they are
            ' filled.
            lstrLine = "             : " & gfrmMainObject.lblCompanyTotalQty.Text & " Company Records"
            .LogFileTextStream.WriteLine(lstrLine)
            lstrLine = "             : " & gfrmMainObject.lblCompanySelectionQty.Text & " Companies Selected"
            .LogFileTextStream.WriteLine(lstrLine)
            .LogFileTextStream.WriteBlankLines(1)
            lstrLine = "Data target  : " & .TargetAppName & " in " & .TargetFolder
            .LogFileTextStream.WriteLine(lstrLine)
            .LogFileTextStream.WriteBlankLines(1)
            lstrLine = New String("-", 79)
            .LogFileTextStream.WriteLine(lstrLine)
            ' The column heading lines up with WriteToLogFile's layout. "Time" plus its padding
            ' fills 12 characters, matching the 8-character time and 4 spaces. "Action" plus its
            ' padding fills 36, matching the banner width.
            lstrLine = "Time        Action                              Result"
            .LogFileTextStream.WriteLine(lstrLine)
            lstrLine = New String("-", 79)
            .LogFileTextStream.WriteLine(lstrLine)

            ' WriteToFile is called with its default success value, so this entry goes only to the
            ' log and never creates the comments file.
            WriteToFile("Start Application")

        End With

        lblnResult = True

        WriteLogFileHeader = lblnResult

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        WriteLogFileHeader = lblnResult

    End Function

    '-----------------------------------------------------------------------------------------------------------
    'Description:  Write log file footer
    '-----------------------------------------------------------------------------------------------------------
    Public Function WriteLogFileFooter() As Boolean

        Const mstrFUNCTION_NAME As String = "WriteLogFileFooter"
        On Error GoTo PROC_ERR

        Dim lblnResult As Boolean

        With gobjGlobalData
            ' This only appends the closing line; the stream stays open until CloseLogFile.
            .LogFileTextStream.WriteBlankLines(1)
            .LogFileTextStream.WriteLine("End of log file")
        End With

        lblnResult = True

        WriteLogFileFooter = lblnResult

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        WriteLogFileFooter = lblnResult

    End Function

    '************************************************************************************************************
    ' Description:  Write a detailed message  line to the log file and status file (if appropriate).
    '
    ' Parameters:
    '   vstrAction          The action/event
    '   vstrResult          The result of the action, might be nothing if successful
    '   vstrDetails         If a problem occurs, this parameter contains further relevant detail
    '************************************************************************************************************
    Public Function WriteToFile(ByVal vstrAction As String, Optional ByVal vblnSuccess As Boolean = True, Optional ByVal vstrDetails As String = "") As Boolean

        Const mstrFUNCTION_NAME As String = "WriteToFile"

        Dim objFileSystem As Scripting.FileSystemObject

        On Error GoTo PROC_ERR

        ' This object is used only to test for the YEARENDMSG folder. Here that folder is looked
        ' for under Datafiles, not next to the executable as in CheckFiles and CreateCommentsFile.
        objFileSystem = New Scripting.FileSystemObjectClass

        ' The message boxes in this routine appear only for the action "Employee is a Leaver", and
        ' only when that folder exists. They never change what is written.
        If vstrAction = "Employee is a Leaver" Then
            If objFileSystem.FolderExists(My.Application.Info.DirectoryPath & "\Datafiles\" & "YEARENDMSG") Then
                MsgBox("Before WriteToLogFile", vbInformation, "In " & mstrFUNCTION_NAME)
            End If
        End If

        ' Every call writes to the log, whether it succeeded or not.
        WriteToLogFile(vstrAction, vblnSuccess, vstrDetails)

        If vstrAction = "Employee is a Leaver" Then
            If objFileSystem.FolderExists(My.Application.Info.DirectoryPath & "\Datafiles\" & "YEARENDMSG") Then
                MsgBox("After WriteToLogFile", vbInformation, "In " & mstrFUNCTION_NAME)
            End If
        End If

        ' Failures are also copied to the comments file, which is created only when the first
        ' failure arrives.
        If Not vblnSuccess Then

            If vstrAction = "Employee is a Leaver" Then
                If objFileSystem.FolderExists(My.Application.Info.DirectoryPath & "\Datafiles\" & "YEARENDMSG") Then
                    MsgBox("vblnSuccess = False", vbInformation, "In " & mstrFUNCTION_NAME)
                End If
            End If

            ' A ProblemCount of 0 marks the first failure of the run. The comments file and its
            ' header are created at that point, and later failures append to the same stream.
            If gobjGlobalData.ProblemCount = 0 Then
                If vstrAction = "Employee is a Leaver" Then
                    If objFileSystem.FolderExists(My.Application.Info.DirectoryPath & "\Datafiles\" & "YEARENDMSG") Then
                        MsgBox("gobjGlobalData.ProblemCount = 0", vbInformation, "In " & mstrFUNCTION_NAME)
                    End If
                End If

                If vstrAction = "Employee is a Leaver" Then
                    If objFileSystem.FolderExists(My.Application.Info.DirectoryPath & "\Datafiles\" & "YEARENDMSG") Then
                        MsgBox("CreateCommentsFile", vbInformation, "In " & mstrFUNCTION_NAME)
                    End If
                End If

                CreateCommentsFile()

                If vstrAction = "Employee is a Leaver" Then
                    If objFileSystem.FolderExists(My.Application.Info.DirectoryPath & "\Datafiles\" & "YEARENDMSG") Then
                        MsgBox("WriteCommentsFileHeader", vbInformation, "In " & mstrFUNCTION_NAME)
                    End If
                End If

                WriteCommentsFileHeader()
            End If
            ' The count rises before the entry is written, so after the first failure it is at
            ' least 1 and the file is never created again. Tidyup relies on a positive count to
            ' know the comments stream exists.
            gobjGlobalData.ProblemCount += 1

            If vstrAction = "Employee is a Leaver" Then
                If objFileSystem.FolderExists(My.Application.Info.DirectoryPath & "\Datafiles\" & "YEARENDMSG") Then
                    MsgBox("WriteToCommentsFile", vbInformation, "In " & mstrFUNCTION_NAME)
                End If
            End If

            WriteToCommentsFile(vstrAction, vblnSuccess, vstrDetails)

        End If

        If vstrAction = "Employee is a Leaver" Then
            If objFileSystem.FolderExists(My.Application.Info.DirectoryPath & "\Datafiles\" & "YEARENDMSG") Then
                MsgBox("End of WriteToFile", vbInformation, "In " & mstrFUNCTION_NAME)
            End If
        End If

        ' The result is True whenever no error occurs, whatever vblnSuccess was; errors are
        ' re-raised.
        WriteToFile = True

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        WriteToFile = False

    End Function

    '-----------------------------------------------------------------------------------------------------------
    'Description:  Write a detailed message  line to the log file.
    'Parameters:
    '   vstrAction          The action/event
    '   vstrResult          The result of the action, might be nothing if successful
    '   vstrDetails         If a problem occurs, this parameter contains further relevant detail
    '---------------------------------------------------------------------------------------- -------------------
    Public Function WriteToLogFile( _
                    ByVal vstrAction As String, _
                    Optional ByVal vblnSuccess As Boolean = False, _
                    Optional ByVal vstrDetails As String = "" _
                    ) As Boolean

        Const mstrFUNCTION_NAME As String = "WriteToLogFile"
        On Error GoTo PROC_ERR

        Dim lblnResult As Boolean

        Dim lstrTime As String
        Dim lstrBanner As String

        ' An empty action writes a blank line. In this string comparison, both Nothing and ""
        ' match vbNullString.
        Select Case vstrAction

            Case vbNullString

                gobjGlobalData.LogFileTextStream.WriteBlankLines(1)

            Case Else

                ' The time column is hh:mm:ss followed by four spaces, 12 characters in all, to
                ' match the header.
                lstrTime = VB6.Format(Now, "hh:mm:ss") & "    "
                ' The "!" and the 36 "@" placeholders left-align the action in a 36-character
                ' column, padding short actions with spaces.
                lstrBanner = VB6.Format(vstrAction, "!" & New String("@", 36))

                ' Details get "OK " on success and "*** NOTE *** " on failure. Here the default
                ' vblnSuccess is False, unlike WriteToFile where it is True, so a direct call that
                ' omits it is written as a note.
                Select Case vblnSuccess

                    Case False
                        vstrDetails = "*** NOTE *** " & vstrDetails

                    Case True
                        vstrDetails = "OK " & vstrDetails

                End Select

                ' For example, action "Start Application" succeeding with no details gives the
                ' time, the action padded to 36 characters, and then "OK ".
                gobjGlobalData.LogFileTextStream.WriteLine(lstrTime & lstrBanner & vstrDetails)

        End Select

        lblnResult = True

        WriteToLogFile = lblnResult

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        WriteToLogFile = lblnResult

    End Function

    '***************************************************************************************************************
    ' Description:  Close log file
    '***************************************************************************************************************
    Public Function CloseLogFile() As Boolean

        Const mstrFUNCTION_NAME As String = "CloseLogFile"
        Dim lblnResult As Boolean

        On Error GoTo PROC_ERR

        With gobjGlobalData
            .LogFileTextStream.Close()
        End With

        lblnResult = True

        CloseLogFile = lblnResult

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        CloseLogFile = lblnResult

    End Function

    '-----------------------------------------------------------------------------------------------------------
    'Description:  Create comments file
    '-----------------------------------------------------------------------------------------------------------
    Public Function CreateCommentsFile() As Boolean

        Const mstrFUNCTION_NAME As String = "CreateCommentsFile"
        On Error GoTo PROC_ERR

        Dim objFileSystem As New Scripting.FileSystemObject
        Dim lblnResult As Boolean
        Dim lstrFileName As String
        Dim lstrPath As String

        ' A YEARENDMSG folder next to the executable turns on step-by-step message boxes; they
        ' only report progress.
        If objFileSystem.FolderExists(My.Application.Info.DirectoryPath & "\YEARENDMSG") Then
            MsgBox("Start of CreateCommentsFile", vbInformation, "In " & mstrFUNCTION_NAME)
        End If

        With gobjGlobalData

            If objFileSystem.FolderExists(My.Application.Info.DirectoryPath & "\YEARENDMSG") Then
                MsgBox("strPath = TerminatePath(.TargetFolder)", vbInformation, "In " & mstrFUNCTION_NAME)
            End If

            lstrPath = TerminatePath(.TargetFolder)
            lstrPath = My.Application.Info.DirectoryPath & "\"

            If objFileSystem.FolderExists(My.Application.Info.DirectoryPath & "\YEARENDMSG") Then
                MsgBox("strFileName = strPath & MakeCommentsFileName", vbInformation, "In " & mstrFUNCTION_NAME)
            End If

            ' The comments file goes into the application folder's Datafiles subfolder, the same
            ' place as the log, under a timestamped name.
            lstrFileName = lstrPath & "Datafiles\" & MakeCommentsFileName()

            If objFileSystem.FolderExists(My.Application.Info.DirectoryPath & "\YEARENDMSG") Then
                MsgBox("Set .ProblemsFileTextStream = .FileSystem.CreateTextFile(strFileName)", vbInformation, "In " & mstrFUNCTION_NAME)
                MsgBox("strFileName = " & lstrFileName, vbInformation, "In " & mstrFUNCTION_NAME)
            End If

            ' Overwrite is True. The stream stays in ProblemsFileTextStream until
            ' CloseCommentsFile, which Tidyup calls when ProblemCount is positive.
            .ProblemsFileTextStream = .FileSystem_Renamed.CreateTextFile(lstrFileName, True)

        End With

        ' The form label shows the full file path, and its colours are changed to mark that the
        ' run has comments.
        With gfrmMainObject.lblCommentsFile
            .ForeColor = System.Drawing.Color.Black
            .BackColor = System.Drawing.ColorTranslator.FromOle(&HC000)
            .Text = lstrFileName
        End With

        If objFileSystem.FolderExists(My.Application.Info.DirectoryPath & "\YEARENDMSG") Then
            MsgBox("End of CreateCommentsFile", vbInformation, "In " & mstrFUNCTION_NAME)
        End If

        lblnResult = True

        CreateCommentsFile = lblnResult

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        CreateCommentsFile = lblnResult

    End Function

    '-----------------------------------------------------------------------------------------------------------
    'Description:  Write comments file header
    '-----------------------------------------------------------------------------------------------------------
    Public Function WriteCommentsFileHeader() As Boolean

        Const mstrFUNCTION_NAME As String = "WriteCommentsFileHeader"
        On Error GoTo PROC_ERR

        Dim lblnResult As Boolean
        Dim lstrLine As String

        With gobjGlobalData

            ' Uses the same layout as the log header, plus a final blank line before the first
            ' entry. WriteToFile calls it once, right after CreateCommentsFile.
            lstrLine = New String("-", 79)
            .ProblemsFileTextStream.WriteLine(lstrLine)
            lstrLine = gobjGlobalData.ApplicationTitle
            .ProblemsFileTextStream.WriteLine(lstrLine)
            .ProblemsFileTextStream.WriteBlankLines(1)
            lstrLine = "Date/time    : " & VB6.Format(Today(), "dd MMM yyyy") & ", " & VB6.Format(TimeOfDay, "hh:mm")
            .ProblemsFileTextStream.WriteLine(lstrLine)
            .ProblemsFileTextStream.WriteBlankLines(1)
            lstrLine = "Data source  : " & .SourceAppName & " in " & .SourceFolder
            .ProblemsFileTextStream.WriteLine(lstrLine)
            lstrLine = "             : " & gfrmMainObject.lblCompanyTotalQty.Text & " Company Records"
            .ProblemsFileTextStream.WriteLine(lstrLine)
            lstrLine = "             : " & gfrmMainObject.lblCompanySelectionQty.Text & " Companies Selected"
            .ProblemsFileTextStream.WriteLine(lstrLine)
            .ProblemsFileTextStream.WriteBlankLines(1)
            lstrLine = "Data target  : " & .TargetAppName & " in " & .TargetFolder
            .ProblemsFileTextStream.WriteLine(lstrLine)
            .ProblemsFileTextStream.WriteBlankLines(1)
            lstrLine = New String("-", 79)
            .ProblemsFileTextStream.WriteLine(lstrLine)
            lstrLine = "Time        Action                              Result"
            .ProblemsFileTextStream.WriteLine(lstrLine)
            lstrLine = New String("-", 79)
            .ProblemsFileTextStream.WriteLine(lstrLine)
            .ProblemsFileTextStream.WriteBlankLines(1)

        End With

        lblnResult = True

        WriteCommentsFileHeader = lblnResult

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        WriteCommentsFileHeader = lblnResult

    End Function

    '-----------------------------------------------------------------------------------------------------------
    'Description:  Write comments file footer
    '-----------------------------------------------------------------------------------------------------------
    Public Function WriteCommentsFileFooter() As Boolean

        Const mstrFUNCTION_NAME As String = "WriteCommentsFileFooter"
        On Error GoTo PROC_ERR

        Dim lblnResult As Boolean
        Dim objTextStream As Scripting.TextStream

        With gobjGlobalData
            ' The closing line is written through a local reference. Releasing that reference does
            ' not close the stream, which remains open for CloseCommentsFile.
            objTextStream = .ProblemsFileTextStream
            objTextStream.WriteBlankLines(1)
            objTextStream.WriteLine("End of comments file")
            objTextStream = Nothing
        End With

        lblnResult = True

        WriteCommentsFileFooter = lblnResult

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        WriteCommentsFileFooter = lblnResult

    End Function

    '-----------------------------------------------------------------------------------------------------------
    'Description:  Write a detailed message  line to the comments file.
    'Parameters:
    '   vstrAction          The action/event
    '   vstrResult          The result of the action, might be nothing if successful
    '   vstrDetails         If a problem occurs, this parameter contains further relevant detail
    '---------------------------------------------------------------------------------------- -------------------
    Public Function WriteToCommentsFile( _
                    ByVal vstrAction As String, _
                    Optional ByVal vblnSuccess As Boolean = False, _
                    Optional ByVal vstrDetails As String = "" _
                    ) As Boolean

        Const mstrFUNCTION_NAME As String = "WriteToCommentsFile"
        On Error GoTo PROC_ERR

        Dim lblnResult As Boolean

        Dim lstrTime As String
        Dim lstrBanner As String

        ' The formatting is identical to WriteToLogFile, so the columns in the two files line up
        ' entry for entry.
        Select Case vstrAction

            Case vbNullString

                gobjGlobalData.ProblemsFileTextStream.WriteBlankLines(1)

            Case Else

                lstrTime = VB6.Format(Now, "hh:mm:ss") & "    "
                lstrBanner = VB6.Format(vstrAction, "!" & New String("@", 36))

                Select Case vblnSuccess

                    Case False
                        vstrDetails = "*** NOTE *** " & vstrDetails

                    Case True
                        vstrDetails = "OK " & vstrDetails

                End Select

                gobjGlobalData.ProblemsFileTextStream.WriteLine(lstrTime & lstrBanner & vstrDetails)

        End Select

        lblnResult = True

        WriteToCommentsFile = lblnResult

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        WriteToCommentsFile = lblnResult

    End Function

    '----------------------------------------------------------------------------------------------------------
    'Description: Close comments file
    '----------------------------------------------------------------------------------------------------------
    Public Function CloseCommentsFile() As Boolean

        Const mstrFUNCTION_NAME As String = "CloseCommentsFile"
        Dim lblnResult As Boolean

        On Error GoTo PROC_ERR

        With gobjGlobalData
            ' The comments file must already have been created. Tidyup guards this by calling it
            ' only when ProblemCount is above zero.
            .ProblemsFileTextStream.Close()
        End With

        lblnResult = True

        CloseCommentsFile = lblnResult

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        CloseCommentsFile = lblnResult

    End Function

    ''' <summary>
    ''' Releases the shared state at shutdown. Because of On Error Resume Next, each step runs even
    ''' if an earlier one fails, so it also works after a partial start-up.
    ''' </summary>
    Public Sub Tidyup()

        On Error Resume Next

        gfrmMainObject = Nothing
        ' The log is closed even if it was never opened; any resulting error is skipped by Resume
        ' Next.
        Call CloseLogFile()

        If Not gobjGlobalData Is Nothing Then

            With gobjGlobalData
                ' The comments stream exists only after WriteToFile has recorded a failure, which
                ' is also what makes ProblemCount positive.
                If .ProblemCount > 0 Then
                    Call CloseCommentsFile()
                End If
                .TempEntityNames = Nothing
                .AppEntityNames = Nothing
                .TaxYears = Nothing
                .LogFile = Nothing
                .LogFileTextStream = Nothing
                .FileSystem_Renamed = Nothing
            End With

            gobjGlobalData = Nothing

        End If

        If Not (gobjQTACBLTarget Is Nothing) Then
            gobjQTACBLTarget = Nothing
        End If

    End Sub


    ''' <summary>
    ''' Splits elapsed seconds into hours, minutes and seconds, and returns the TimeSerial value
    ''' converted to text.
    ''' </summary>
    Public Function HourMinSec(ByVal vsngElapsedSeconds As Single) As String

        Const mstrFUNCTION_NAME As String = "HourMinSec"
        On Error GoTo PROC_ERR

        Dim lintSeconds As Integer
        Dim lintMinutes As Integer
        Dim lintHours As Integer

        ' CInt rounds to the nearest whole number, with halves going to even, so minutes can round
        ' up and leave a negative seconds value. For example, 90 seconds gives 1.5, which rounds
        ' to 2 minutes, so seconds is 90 - 120 = -30.
        lintMinutes = CInt(vsngElapsedSeconds / 60)
        lintSeconds = CInt(vsngElapsedSeconds - lintMinutes * 60)

        ' Hours are rounded the same way. For example, 3599 seconds gives 60 minutes and -1
        ' second, which then becomes 1 hour and 0 minutes.
        lintHours = CInt(lintMinutes / 60)
        lintMinutes = lintMinutes - lintHours * 60

        ' TimeSerial carries negative parts into the larger units, so the examples come out right:
        ' (0, 2, -30) is 0:01:30 and (1, 0, -1) is 0:59:59.
        HourMinSec = TimeSerial(lintHours, lintMinutes, lintSeconds)

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    '************************************************************************************************************
    ' Description:  Take a path, trim it and ensure that it has a terminating backslash to allow filenames
    '               to be appended.
    '************************************************************************************************************
    Public Function TerminatePath(ByVal vstrPath As String) As String

        Const mstrFUNCTION_NAME As String = "TerminatePath"
        On Error GoTo PROC_ERR

        vstrPath = Trim$(vstrPath)

        ' An empty or all-blank path becomes "C:\".
        If vstrPath = "" Then
            vstrPath = "C:\"
        End If

        ' A backslash is added only when one is missing. For example, " D:\Data " becomes
        ' "D:\Data\", and "D:\Data\" is left unchanged.
        If Right$(vstrPath, 1) <> "\" Then
            vstrPath = vstrPath & "\"
        End If

        TerminatePath = vstrPath

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Reads DatabasePath from the [Database] section of payroll.ini in vstrINIPath, which must end
    ''' in a backslash because the file name is appended directly. If the key is not read, it
    ''' returns False and an empty path.
    ''' </summary>
    Public Function GetDatabasePath( _
                            ByRef rstrDatabasePath As String, _
                            ByVal vstrINIPath As String _
                            ) As Boolean

        Const mstrSECTION_NAME As String = "Database"

        Const mstrFUNCTION_NAME As String = "GetDatabasePath"

        Dim lblnResult As Boolean
        Dim lblnSuccess As Boolean
        Dim lstrTempResult As String = ""

        On Error GoTo PROC_ERR

        lblnResult = False
        rstrDatabasePath = ""

        If GetINIFileString(vstrINIPath & "payroll.ini", mstrSECTION_NAME, "DatabasePath", lstrTempResult) Then
            ' Adds a trailing backslash so callers can append a file name; for example, "D:\Data"
            ' becomes "D:\Data\".
            If Right$(lstrTempResult, 1) <> "\" Then
                lstrTempResult &= "\"
            End If
            rstrDatabasePath = lstrTempResult
            lblnResult = True
        End If

        GetDatabasePath = lblnResult

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        GetDatabasePath = lblnResult

    End Function

    ''' <summary>
    ''' Reads DatabaseName from the [Database] section of the application's Datafiles\payroll.ini.
    ''' The location is fixed and takes no parameter. The output is cleared first, so it is empty on
    ''' failure.
    ''' </summary>
    Public Function GetDatabaseName( _
                            ByRef rstrDatabaseName As String _
                            ) As Boolean

        Const mstrSECTION_NAME As String = "Database"

        Const mstrFUNCTION_NAME As String = "GetDatabaseName"

        Dim lblnResult As Boolean
        Dim lblnSuccess As Boolean
        Dim lstrTempResult As String = ""

        On Error GoTo PROC_ERR

        lblnResult = False
        rstrDatabaseName = ""

        If GetINIFileString(My.Application.Info.DirectoryPath & "\Datafiles\payroll.ini", mstrSECTION_NAME, "DatabaseName", lstrTempResult) Then
            rstrDatabaseName = lstrTempResult
            lblnResult = True
        End If

        GetDatabaseName = lblnResult

        Exit Function

PROC_ERR:

        ' These INI readers compare the source with My.Application.Info.Title, not
        ' gobjGlobalData.ApplicationTitle, so their handlers do not rely on the settings title.
        ' GetDatabaseName runs inside Initialise, before that title is stored.
        If UCase$(Err.Source) = UCase$(My.Application.Info.Title) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        GetDatabaseName = lblnResult

    End Function

    ''' <summary>
    ''' Reads the Datasource key from the [Database] section of the named INI file. If the key is
    ''' not read, the output is empty and the result is False.
    ''' </summary>
    Public Function GetDataSource( _
                    ByRef rstrDataSource As String, _
                    Optional ByVal vstrINIFileName As String = "payroll.ini", _
                    Optional ByVal vstrINIFileLocation As String = "" _
                    ) As Boolean

        Const mstrSECTION_NAME As String = "Database"

        Const mstrFUNCTION_NAME As String = "GetDataSource"

        Dim lblnResult As Boolean
        Dim lblnSuccess As Boolean
        Dim lstrTempResult As String = ""

        On Error GoTo PROC_ERR

        lblnResult = False
        rstrDataSource = ""

        ' An empty location means the application folder itself, with a trailing backslash.
        ' Callers that pass a folder must include the backslash themselves.
        If vstrINIFileLocation = "" Then
            vstrINIFileLocation = My.Application.Info.DirectoryPath & "\"
        End If

        If GetINIFileString(vstrINIFileLocation & vstrINIFileName, mstrSECTION_NAME, "Datasource", lstrTempResult) Then
            rstrDataSource = lstrTempResult
            lblnResult = True
        End If

        GetDataSource = lblnResult

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(My.Application.Info.Title) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        GetDataSource = lblnResult

    End Function

    Public Function GetConnectString( _
                    ByRef rstrConnectstring As String, _
                    Optional ByVal vstrINIFileName As String = "payroll.ini", _
                    Optional ByVal vstrINIFileLocation As String = "" _
                    ) As Boolean

        Const mstrSECTION_NAME As String = "Database"

        Const mstrFUNCTION_NAME As String = "GetConnectString"

        Dim lblnResult As Boolean
        Dim lblnSuccess As Boolean
        Dim lstrTempResult As String = ""

        On Error GoTo PROC_ERR

        lblnResult = False
        ' Follows the same default-location rule as GetDataSource: the application folder, not its
        ' Datafiles subfolder. Initialise relies on this default for the target connect string.
        If vstrINIFileLocation = "" Then
            vstrINIFileLocation = My.Application.Info.DirectoryPath & "\"
        End If

        rstrConnectstring = ""

        If GetINIFileString(vstrINIFileLocation & vstrINIFileName, mstrSECTION_NAME, "ConnectString", lstrTempResult) Then
            rstrConnectstring = lstrTempResult
            lblnResult = True
        End If

        GetConnectString = lblnResult

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(My.Application.Info.Title) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        GetConnectString = lblnResult

    End Function

    Public Function GetUserID( _
                    ByRef rstrUserID As String, _
                    Optional ByVal vstrINIFileName As String = "payroll.ini", _
                    Optional ByVal vstrINIFileLocation As String = "" _
                    ) As Boolean

        Const mstrSECTION_NAME As String = "Database"

        Const mstrFUNCTION_NAME As String = "GetUserID"

        Dim lblnResult As Boolean
        Dim lblnSuccess As Boolean
        Dim lstrTempResult As String = ""

        On Error GoTo PROC_ERR

        lblnResult = False
        rstrUserID = ""
        If vstrINIFileLocation = "" Then
            vstrINIFileLocation = My.Application.Info.DirectoryPath & "\"
        End If

        ' Initialise uses this for both sides: with the source folder, and with the application's
        ' Datafiles folder.
        If GetINIFileString(vstrINIFileLocation & vstrINIFileName, mstrSECTION_NAME, "UserID", lstrTempResult) Then
            rstrUserID = lstrTempResult
            lblnResult = True
        End If

        GetUserID = lblnResult

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(My.Application.Info.Title) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        GetUserID = lblnResult

    End Function

    Public Function GetAuthentication( _
                   ByRef rstrAuthentication As String, _
                   Optional ByVal vstrINIFileName As String = "payroll.ini", _
                   Optional ByVal vstrINIFileLocation As String = "" _
                   ) As Boolean

        Const mstrSECTION_NAME As String = "Database"

        Const mstrFUNCTION_NAME As String = "GetAuthentication"

        Dim lblnResult As Boolean
        Dim lblnSuccess As Boolean
        Dim lstrResult As String = ""

        On Error GoTo PROC_ERR

        'Function returns false if failed.
        lblnResult = False
        rstrAuthentication = ""

        If vstrINIFileLocation = "" Then
            ' Unlike the other readers, this one defaults to the application's datafiles subfolder
            ' rather than the application folder itself.
            vstrINIFileLocation = My.Application.Info.DirectoryPath & "\datafiles\"
        End If

        If GetINIFileString(vstrINIFileLocation & vstrINIFileName, mstrSECTION_NAME, "Authentication", lstrResult) Then
            rstrAuthentication = lstrResult
            lblnResult = True
        End If

        GetAuthentication = lblnResult

        Exit Function

PROC_ERR:

        If UCase$(Err.Source) = UCase$(My.Application.Info.Title) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

        GetAuthentication = lblnResult

    End Function

End Module
