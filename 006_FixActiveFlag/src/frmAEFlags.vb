' Finds employees whose auto-enrolment history calls for an active pension while their
' blnActiveAEPension is 0, lists them, and lets the user set that flag on the ones they select. A
' second routine, AEHistoryFix, rewrites history rows that carry one fixed type date and logs each
' change to a text file. PopulateList and AEHistoryFix each read the data source and database name
' from the ini file, open a new connection and keep it in mobjDRADANIX. FixAEFlags and the three
' helper functions use that connection, so FixAEFlags depends on PopulateList having run first,
' and that run is also what enables its button. FixAEFlags reads employee keys back out of the
' listbox text that PopulateList builds.
Option Explicit On
Imports DRADANIX
Imports ADODB
Imports DraleRix
Imports DraleRix.Generic.Constants
Imports DraleRix.Payroll

Public Class frmAEFlags
    ''' <summary>
    ''' All three ini readers look for this file name in the "datafiles" folder under the
    ''' application directory, not in the application directory itself.
    ''' </summary>
    Public Const gstr_INI_FILE_NAME As String = "payroll.ini"
    ''' <summary>
    ''' Connection object shared by every database call in the form. It is Nothing until
    ''' PopulateList or AEHistoryFix runs, and each of those replaces it with a new instance, so the
    ''' later helpers use whichever connection was opened last.
    ''' </summary>
    Private mobjDRADANIX As clsQTACBL

    ''' <summary>
    ''' The Boolean result of FixAEFlags is ignored here; outcomes are reported only through message
    ''' boxes.
    ''' </summary>
    Private Sub btnMainAction_Click(sender As Object, e As EventArgs) Handles btnMainAction.Click
        FixAEFlags()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets ActiveAEPension to True on each employee selected in the list. For each selection it
    ''' parses the key from the item text, loads that employee through mobjDRADANIX and writes it
    ''' back with the flag set. The progress bar advances only on successful updates.
    ''' </summary>
    Public Function FixAEFlags() As Boolean
        Try
            Dim lclsActiveFlagChangeEmps As clsEmployees
            Dim i, lngEmployee, lngHyphenIndex, lngUpdatedCount As Long
            Dim lstrFullEmp As String
            If lstAEEmployees.SelectedItems.Count > 0 Then
                prgEmployees.Visible = True
                ' The bar runs from 1 to the number of selected items, matching lngUpdatedCount
                ' after the first successful update; with every update succeeding it ends full.
                prgEmployees.Minimum = 1
                prgEmployees.Maximum = lstAEEmployees.SelectedItems.Count
                For i = 0 To lstAEEmployees.SelectedItems.Count - 1
                    lstrFullEmp = lstAEEmployees.SelectedItems(i)
                    ' PopulateList builds list entries as "PK - Company Surname , Forenames Staff
                    ' No: ...". The key is read from the text before the first hyphen.
                    lngHyphenIndex = lstrFullEmp.IndexOf("-")
                    ' Example: for the item "1234 - Co Smith , Jo Staff No: 7" the hyphen is at
                    ' index 5, so Substring(0, 4) gives "1234" and CLng gives 1234. If an item had
                    ' no hyphen, IndexOf returns -1 and Substring throws, which ends the whole
                    ' loop in the Catch.
                    lngEmployee = CLng(Trim(lstrFullEmp.Substring(0, lngHyphenIndex - 1)))
                    If IsNumeric(lngEmployee) Then
                        ' A new collection for each employee ensures Item(1) below is the record
                        ' just loaded and not one left from the previous iteration.
                        lclsActiveFlagChangeEmps = New clsEmployees
                        ' After a successful select, the code takes Item(1) as the single employee
                        ' matching the key.
                        If mobjDRADANIX.QGoldSelectEntity("Employee", lngEmployee, lclsActiveFlagChangeEmps) Then
                            lclsActiveFlagChangeEmps.Item(1).ActiveAEPension = True
                            If mobjDRADANIX.QGoldUpdateEntity("Employee", lclsActiveFlagChangeEmps.Item(1)) Then

                                ' Only updates that report success are counted; a failed select or
                                ' update is skipped silently and the loop moves on to the next
                                ' selection.
                                lngUpdatedCount += 1
                                prgEmployees.Value = lngUpdatedCount
                            End If
                        End If
                    End If
                Next i
                ' The figure is the number of successful updates, which can be lower than the
                ' number of items selected.
                MsgBox(lngUpdatedCount & " Employees Updated")
            Else
                MsgBox("No employees selected.")
            End If

        Catch ex As Exception
            ' An exception stops the loop at the current item, so this message appears instead of
            ' the count message.
            MsgBox(ex.Message)
        Finally
            ' Set in Finally, so the function returns True on every path, including after an
            ' exception.
            FixAEFlags = True
        End Try
    End Function

    ''' <summary>
    ''' Opens a connection and fills lstAEEmployees with employees who appear to need the active
    ''' pension flag. A SQL query picks candidates, and each candidate's history is then replayed in
    ''' date order to decide the flag. An AE pension fund whose end date falls after the deciding
    ''' history date excludes the employee. It finishes by enabling the main action button.
    ''' </summary>
    Public Function PopulateList() As Boolean
        Try
            'Variable Declatration
            Dim strDataBaseFrontEndName As String = "CYLENO"
            Dim lstringDataSource As String = ""
            Dim strPassword As String
            strPassword = "<database-password>"
            Dim lstMessage As String = ""
            Dim strEmployeeName As String = ""
            Dim lstrRecordsetOne As String = ""
            Dim strSQLHistorical As String = ""
            Dim strSQLChangeFlag As String
            Dim strPension As String = ""
            Dim strSQLEmployees As String = ""
            Dim blnChangeActiveFlag As Boolean = False
            ' 01/01/1800 is the "not set" marker. The history checks below compare against it by
            ' exact equality, so these variables must be reset to this value for each employee.
            Dim dtmPensionEndDate As Date = CDate("01/01/1800")
            Dim dtmFinalPensionDate As Date = CDate("01/01/1800")
            Dim dtmTypeDate As Date = CDate("01/01/1800")
            '
            'Checking if PayRoll.ini file exists (if so, then acts accordingly)
            If Not System.IO.File.Exists(My.Application.Info.DirectoryPath & "\" & "datafiles\" & gstr_INI_FILE_NAME) Then
                ' End stops the whole application at once; no later code in this method or form
                ' runs.
                MsgBox(My.Application.Info.DirectoryPath & "\Payroll.ini is missing")
                End
            End If
            '
            If GetDataSource(lstringDataSource) Then
                mobjDRADANIX = New clsQTACBL()
                mobjDRADANIX.QGoldDatabaseType = 1
                'Get database backend name
                GetDatabaseName(strDataBaseFrontEndName)
                ' The same database name is passed as both the first and second arguments; the
                ' rest of the call is made of literals and the data source read above.
                If mobjDRADANIX.QGoldOpenConnection(strDataBaseFrontEndName,
                                        strDataBaseFrontEndName,
                                       strPassword,
                                       "",
                                       lstringDataSource,
                                       "",
                                       "",
                                       "15",
                                       False) Then
                    'Get them in proper order in recordset object
                    Dim lrecsEmployee As New ADODB.Recordset
                    Dim lrecsPensionEndDate As ADODB.Recordset
                    Dim lrecsHistorical As ADODB.Recordset
                    Dim strPensionEndDate As String
                    ' Candidates are employees with at least one history row of type 0, 1, 2, 3,
                    ' 10 or 11 whose flag is still 0, with the stated already-paying date and
                    ' exclusion filters. This is a coarse filter; the per-employee history replay
                    ' below decides which of them are listed. The ORDER BY sets the order in which
                    ' entries appear in the list.
                    strSQLEmployees = "SELECT   tblEmployee.blnQualTransferToAE ,    tblEmployee.lngPKEmployee, tblEmployee.strSurname, tblEmployee.strForenames, tblEmployee.strStaffNo , tblCompany.strCompanyName, tblEmployee.blnActiveAEPension, tblEmployee.blnQualTransferToAE,   tblEmployee.blnAlreadyInQualifyingScheme, tblCompany.dtmDutyStart   FROM            tblEmployee INNER JOIN        tblCompany ON tblEmployee.lngFKCompany = tblCompany.lngPKCompany " & vbTab & vbTab & " where lngPKEmployee IN (select lngFKEmployee from tblAutoEnrolHistory where lngAutoEnrolType = 0  " & vbTab & vbTab & vbTab & " or  lngAutoEnrolType = 1 or lngAutoEnrolType = 2  or lngAutoEnrolType = 3 or  lngAutoEnrolType = 10 or  lngAutoEnrolType = 11) and  blnActiveAEPension = 0 and dtmBFAlreadyPayingIntoAEScheme <= '01/01/1901' and blnExludedFromAE = 0  order by strcompanyname, strsurname, strforenames"
                    ' Extended multi-selection lets the user pick several employees with Shift or
                    ' Ctrl, which FixAEFlags and the Select All and Deselect All buttons rely on.
                    lstAEEmployees.SelectionMode = SelectionMode.MultiExtended
                    Dim lstrEmployee As String
                    ' Pairs with the EndUpdate below. That call sits outside the nested Ifs, so a
                    ' failed connection or an empty result still ends the update.
                    lstAEEmployees.BeginUpdate()
                    ' If the query fails, nothing is added, but the list update is still closed
                    ' below.
                    If mobjDRADANIX.QGoldSelectRecordset(strSQLEmployees, lrecsEmployee, 1) Then
                        'Check whether the recordset is empty.
                        If Not (lrecsEmployee.BOF And lrecsEmployee.EOF) Then
                            'MoveFirst to sets the current record
                            lrecsEmployee.MoveFirst()
                            ' Each candidate employee is evaluated independently, which is why the
                            ' flag and all three marker dates are reset at the top of the loop.
                            Do Until lrecsEmployee.EOF
                                'reset variables for next employee
                                blnChangeActiveFlag = False
                                dtmTypeDate = CDate("01/01/1800")
                                dtmFinalPensionDate = CDate("01/01/1800")
                                dtmPensionEndDate = CDate("01/01/1800")
                                ' History rows are read oldest first, so a later row overrides
                                ' what an earlier row decided; the flag ends at whatever the last
                                ' relevant row set.
                                strSQLChangeFlag = "Select * from tblAutoEnrolHistory where lngfkemployee = " & lrecsEmployee.Fields("lngPKEmployee").Value & " order by dtmTypeDate"
                                lrecsHistorical = New ADODB.Recordset
                                If mobjDRADANIX.QGoldSelectRecordset(strSQLChangeFlag, lrecsHistorical, 1) Then
                                    Do Until lrecsHistorical.EOF
                                        ' A type 3 row counts as an enrolment only when the
                                        ' employee has blnQualTransferToAE set, and its date
                                        ' becomes the date the pension fund check compares
                                        ' against.
                                        If lrecsEmployee.Fields("blnQualTransferToAE").Value = True And lrecsHistorical.Fields("lngAutoEnrolType").Value = 3 Then
                                            blnChangeActiveFlag = True
                                            dtmTypeDate = lrecsHistorical.Fields("dtmTypeDate").Value
                                        Else
                                            ' Without the transfer flag, a type 3 row cancels any
                                            ' earlier decision to list the employee.
                                            If lrecsHistorical.Fields("lngAutoEnrolType").Value = 3 Then
                                                blnChangeActiveFlag = False
                                            Else
                                                If lrecsHistorical.Fields("lngAutoEnrolType").Value = 0 Or lrecsHistorical.Fields("lngAutoEnrolType").Value = 1 Or lrecsHistorical.Fields("lngAutoEnrolType").Value = 2 Or lrecsHistorical.Fields("lngAutoEnrolType").Value = 10 Or lrecsHistorical.Fields("lngAutoEnrolType").Value = 11 Then
                                                    ' Enrolment rows only switch the flag on while no
                                                    ' type 6 or type 7 row has been seen. Example: rows
                                                    ' of type 7 then type 0 leave the flag False,
                                                    ' because type 7 has already moved dtmPensionEndDate
                                                    ' off the marker; rows of type 0 then type 7 also
                                                    ' end False, because the type 7 row clears the flag.
                                                    If dtmFinalPensionDate = CDate("01/01/1800") And dtmPensionEndDate = CDate("01/01/1800") Then
                                                        blnChangeActiveFlag = True
                                                        dtmTypeDate = lrecsHistorical.Fields("dtmTypeDate").Value
                                                    End If
                                                Else
                                                    If lrecsHistorical.Fields("lngAutoEnrolType").Value = 6 Then
                                                        ' Records the date as a marker so that later
                                                        ' enrolment rows are ignored.
                                                        dtmFinalPensionDate = lrecsHistorical.Fields("dtmTypeDate").Value
                                                        blnChangeActiveFlag = False
                                                    Else
                                                        If lrecsHistorical.Fields("lngAutoEnrolType").Value = 7 Then
                                                            ' Like the type 6 marker, this date blocks any later
                                                            ' enrolment rows from setting the flag again.
                                                            dtmPensionEndDate = lrecsHistorical.Fields("dtmTypeDate").Value
                                                            blnChangeActiveFlag = False
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                        lrecsHistorical.MoveNext()
                                    Loop
                                End If
                                'check for pension between dates if found then do not change Active Flag
                                strPensionEndDate = "Select dtmPensionEndDate from tblemployeepensionfund where blnAEPension = 1 and lngFKEmployee = " & lrecsEmployee.Fields("lngPKEmployee").Value
                                lrecsPensionEndDate = New ADODB.Recordset
                                If mobjDRADANIX.QGoldSelectRecordset(strPensionEndDate, lrecsPensionEndDate, 1) Then
                                    If lrecsPensionEndDate.RecordCount > 0 Then
                                        lrecsPensionEndDate.MoveFirst()
                                        dtmFinalPensionDate = lrecsPensionEndDate.Fields("dtmPensionEndDate").Value
                                        ' Example: if the deciding history row is dated in April
                                        ' and the fund's end date is in May, the end date is
                                        ' later, so the employee is not listed.
                                        If dtmFinalPensionDate > dtmTypeDate Then
                                            blnChangeActiveFlag = False
                                        End If
                                    End If
                                End If
                                If blnChangeActiveFlag Then
                                    ' FixAEFlags parses the key back out of this text by taking
                                    ' what comes before the first hyphen, so the key must stay
                                    ' first and be followed by " - ". Changing this layout
                                    ' requires changing that parser as well.
                                    lstrEmployee = lrecsEmployee.Fields("lngPKEmployee").Value & " - " & lrecsEmployee.Fields("strCompanyName").Value & " " & lrecsEmployee.Fields("strSurname").Value & " , " & lrecsEmployee.Fields("strForenames").Value & " Staff No: " & lrecsEmployee.Fields("strStaffNo").Value
                                    lstAEEmployees.Items.Add(lstrEmployee)
                                    ' Tag is overwritten on each add, so after the loop it holds
                                    ' only the key of the last employee listed.
                                    lstAEEmployees.Tag = lrecsEmployee.Fields("lngPKEmployee").Value
                                End If
                                ' Without this step the Do Until loop would never reach EOF.
                                lrecsEmployee.MoveNext()
                            Loop
                        End If
                    End If
                End If
            End If
            lstAEEmployees.EndUpdate()
            ' The button is enabled even when the list stays empty or the connection failed;
            ' FixAEFlags then reports that no employees are selected.
            btnMainAction.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' As in FixAEFlags, the result is True on every path, errors included.
            PopulateList = True
        End Try
    End Function
    ''' <summary>
    ''' Returns the value of the first line that starts exactly with "Datasource=" (the match is
    ''' case-sensitive) in the ini file. The rest of that line is taken untrimmed. When the file or
    ''' the key is missing, the output is an empty string.
    ''' </summary>
    Public Function GetDataSource(ByRef rstrDataSource As String) As Boolean

        Dim lstrDataSource As String = ""
        Dim lobjStreamReader As System.IO.StreamReader = Nothing
        Dim lstrDataLineFromFile As String

        Try
            'Attempt to open the payroll.ini file.
            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\" & "datafiles\" & gstr_INI_FILE_NAME) Then
                lobjStreamReader = New System.IO.StreamReader(My.Application.Info.DirectoryPath & "\" & "datafiles\" & gstr_INI_FILE_NAME)

                ' Peek returns -1 at end of stream, so the loop stops after the last line even
                ' when no matching key was found.
                Do While lobjStreamReader.Peek() <> -1
                    lstrDataLineFromFile = lobjStreamReader.ReadLine()
                    'Check if the length is something that could potentially be the record.

                    If lstrDataLineFromFile.Length >= 11 Then
                        'Check if it's actually the record.
                        If lstrDataLineFromFile.Substring(0, 11) = "Datasource=" Then
                            ' Example: "Datasource=SRV01\SQL" yields "SRV01\SQL"; any spaces after
                            ' the value are kept.
                            lstrDataSource = lstrDataLineFromFile.Substring(11)
                            Exit Do
                        End If
                    End If
                Loop
            End If

        Catch ex As Exception
            Throw
        Finally
            'Close the file.
            lobjStreamReader.Dispose()
            lobjStreamReader.Close()
            lobjStreamReader = Nothing
            ' Assigning the output in Finally means the ByRef argument is set even when an
            ' exception is rethrown to the caller.
            rstrDataSource = lstrDataSource
            GetDataSource = True
        End Try

    End Function
    ''' <summary>
    ''' Same scan as GetDataSource, but for the first line starting with "DatabaseName=", with every
    ''' ".mdf" removed from the value. Unlike GetDataSource, the reader is created before the Try,
    ''' so a missing ini file raises from the StreamReader constructor straight to the caller.
    ''' </summary>
    Public Function GetDatabaseName(ByRef rstrDatabaseName As String) As Boolean

        Dim lstrDatabaseName As String = ""
        Dim lstrDataLineFromFile As String
        Dim lobjStreamReader As System.IO.StreamReader
        lobjStreamReader = New System.IO.StreamReader(My.Application.Info.DirectoryPath & "\" & "datafiles\" & gstr_INI_FILE_NAME)
        Try
            'Attempt to open the payroll.ini file.
            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\" & "datafiles\" & gstr_INI_FILE_NAME) Then

                Do While lobjStreamReader.Peek() <> -1
                    lstrDataLineFromFile = lobjStreamReader.ReadLine()
                    'Check if the length is something that could potentially be the record.
                    If lstrDataLineFromFile.Length >= 13 Then
                        'Check if it's actually the record.
                        If lstrDataLineFromFile.Substring(0, 13) = "DatabaseName=" Then
                            lstrDatabaseName = lstrDataLineFromFile.Substring(13)
                            ' Example: "DatabaseName=Payroll.mdf" gives "Payroll". Replace is
                            ' case-sensitive, so ".MDF" would be left in place.
                            lstrDatabaseName = lstrDatabaseName.Replace(".mdf", "")

                            Exit Do
                        End If
                    End If
                Loop
            End If
        Catch ex As Exception
            Throw
        Finally
            'Close the file.
            lobjStreamReader.Dispose()
            lobjStreamReader.Close()
            lobjStreamReader = Nothing
            rstrDatabaseName = lstrDatabaseName
            GetDatabaseName = True
        End Try

    End Function
    ''' <summary>
    ''' Each click opens a new connection and adds entries without clearing the list first, so a
    ''' second click lists the same employees again.
    ''' </summary>
    Private Sub btmPopulateList_Click(sender As Object, e As EventArgs) Handles btmPopulateList.Click
        PopulateList()
    End Sub

    ''' <summary>
    ''' Selects each item in turn; keeping all of them selected depends on the MultiExtended mode
    ''' that PopulateList sets.
    ''' </summary>
    Private Sub btnSelectAll_Click(sender As Object, e As EventArgs) Handles btnSelectAll.Click
        Dim i As Long
        For i = 0 To lstAEEmployees.Items.Count - 1
            lstAEEmployees.SetSelected(i, True)
        Next
    End Sub

    Private Sub btnDeselectAll_Click(sender As Object, e As EventArgs) Handles btnDeselectAll.Click
        Dim i As Long
        For i = 0 To lstAEEmployees.Items.Count - 1
            lstAEEmployees.SetSelected(i, False)
        Next
    End Sub

    ''' <summary>
    ''' The Boolean result is ignored; the outcome is the log file opened at the end of
    ''' AEHistoryFix.
    ''' </summary>
    Private Sub cmdAEHistoryFix_Click(sender As Object, e As EventArgs) Handles cmdAEHistoryFix.Click
        AEHistoryFix()
    End Sub
    ''' <summary>
    ''' Processes every history record dated 2016-04-01 that passes its query's filter. It deletes
    ''' and recreates records and sets flags as needed. Each change is logged to a timestamped text
    ''' file, which is opened at the end.
    ''' </summary>
    Public Function AEHistoryFix() As Boolean


        Try
            Dim blnEnrolmentRecordRemains As Boolean
            Dim strCreateMessage As String = ""


            Dim lclsAutoEnrolHistorys As clsAutoEnrolHistorys
            Dim lclsEmployees As clsEmployees
            Dim dtmTypeDate As Date
            Dim lstrMessage As String = ""
            Dim strChangeMessage As String = ""
            Dim dtmPensionStartDate As Date
            Dim dtmDutyStartdate As Date
            Dim dtmPensionEndDate As Date
            Dim lngCount As Long

            Dim lclsAutoEnrolHistory As clsAutoEnrolHistory
            Dim lclsEmployee As clsEmployee
            Dim recsAutoEnrolHistory As ADODB.Recordset
            Dim lstrDataSource As String
            Dim strDataBaseFrontEndName As String = "CYLENO"
            Dim strDataBaseBackEndName As String = ""
            Dim str_DatabasePassword As String
            str_DatabasePassword = "<database-password>"
            Dim strCompanyName As String = ""
            Dim strClientNumber As String = ""
            Dim strLastName As String = ""
            Dim strFirstNames As String = ""
            Dim strPensionEndDate As String = ""
            Dim recsPensionEndDate As ADODB.Recordset
            Dim strSQLAutoEnrolHistory As String = ""
            Dim blnBackToWork As Boolean

            Dim lngTotalNumberOfEmployees As Long = 0

            Dim blnChangeDate As Boolean = False
            Dim InPension As String = ""
            dtmPensionStartDate = CDate("01/01/1800")
            dtmPensionEndDate = CDate("01/01/1800")
            dtmDutyStartdate = CDate("01/01/1800")

            lclsAutoEnrolHistorys = New clsAutoEnrolHistorys
            lclsAutoEnrolHistory = New clsAutoEnrolHistory
            lclsEmployees = New clsEmployees
            lclsEmployee = New clsEmployee
            blnBackToWork = False


            Dim lstrMsg As String = ""
            Dim strFileName As String = ""

            ' The timestamp in the name gives each run its own log file in the application folder
            ' instead of overwriting an earlier one.
            strFileName = My.Application.Info.DirectoryPath & "\" & "AE History changes " & Format(Now, "dd_MM_yyyy hh_mm_ss") & " .txt"

            'Checking if PayRoll.ini file exists (if so, then acts accordingly)
            If Not System.IO.File.Exists(My.Application.Info.DirectoryPath & "\" & "datafiles\" & gstr_INI_FILE_NAME) Then
                MsgBox(My.Application.Info.DirectoryPath & "\Payroll.ini is missing")
                End
            End If
            '
            If GetDataSource(lstrDataSource) Then
                mobjDRADANIX = New clsQTACBL()
                mobjDRADANIX.QGoldDatabaseType = 1
                'Get database backend name
                GetDatabaseName(strDataBaseFrontEndName)
                If mobjDRADANIX.QGoldOpenConnection(strDataBaseFrontEndName,
                                        strDataBaseFrontEndName,
                                       str_DatabasePassword,
                                       "",
                                       lstrDataSource,
                                       "",
                                       "",
                                       "15",
                                       False) Then
                    recsAutoEnrolHistory = New ADODB.Recordset
                    ' Selects history rows with the fixed type date for employees who did not join
                    ' on that date, whose postponement dates are earlier, who have no opt-out
                    ' date, and whose last-year pay row has lngTaxWM 12. Because the WHERE clause
                    ' tests tblLastYearPay, employees without such a row are excluded despite the
                    ' LEFT OUTER JOIN. An employee can appear once per matching history row.
                    strSQLAutoEnrolHistory = "SELECT tblEmployee.dtmContractualEnrolment , tblEmployee.blnQualTransferToAE , tblAutoEnrolHistory.lngPKAutoEnrolHistory ,  tblEmployee.strSurname, tblEmployee.strForenames,  tblCompany.strCompanyName,  tblCompany.strClientNumber,  tblEmployee.dtmOptInEnrolment , tblLastYearPay.dblGrossPay,tblAutoEnrolHistory.dtmTypeDate, tblAutoEnrolHistory.lngFKEmployee, tblAutoEnrolHistory.lngAutoEnrolType,  tblEmployee.lngAECategory, tblEmployee.blnActiveAEPension,tblCompany.dtmDutyStart ,tblEmployee.dtmJoinDate ,tblEmployee.dtmWorkerPostponeDate ,  tblEmployee.dtmEJPostponementDate  , tblEmployee.blnExludedFromAE,tblEmployee.dtmJobholderOptOut , tblEmployee.dtmContractualEnrolment ,tblEmployee.dtmDOB ,   tblLastYearPay.lngTaxWM,tblEmployee.dtmOptInEnrolment   , blnPostponeAssessonStaging, lngMonthlyPostponement,tblLUPayFrequency.strPayFrequency, blnPostponeNewEmployees, lngMonthlyPostponementNewEmp ,lngMonthlyPostponementEJ , blnEnableEJPostponement     FROM            tblEmployee INNER JOIN   tblCompany ON tblEmployee.lngFKCompany = tblCompany.lngPKCompany INNER JOIN  tblAutoEnrolHistory ON tblEmployee.lngPKEmployee = tblAutoEnrolHistory.lngFKEmployee INNER JOIN  tblLUPayFrequency ON tblEmployee.lngFKLUPayFrequency = tblLUPayFrequency.lngPKLUPayFrequency LEFT OUTER JOIN  tblLastYearPay ON tblEmployee.lngPKEmployee = tblLastYearPay.lngFKEmployee WHERE       (tblAutoEnrolHistory.dtmTypeDate = '2016-04-01') AND (tblEmployee.dtmJoinDate <> '2016-04-01') AND (tblEmployee.dtmWorkerPostponeDate < '2016-03-31') AND    (tblEmployee.dtmEJPostponementDate < '2016-03-31') AND (tblEmployee.dtmJobholderOptOut = '01/01/1800') AND    (tblLastYearPay.lngTaxWM = 12)   ORDER BY strCompanyName, strsurname DESC"

                    If mobjDRADANIX.QGoldSelectRecordset(strSQLAutoEnrolHistory, recsAutoEnrolHistory, 1) Then
                        If Not (recsAutoEnrolHistory.BOF And recsAutoEnrolHistory.EOF) Then

                            prgEmployees.Visible = True
                            prgEmployees.Minimum = 0
                            ' Maximum is the number of history rows, and Value is set before the
                            ' counter increments, so the bar shows rows already finished.
                            prgEmployees.Maximum = recsAutoEnrolHistory.RecordCount
                            recsAutoEnrolHistory.MoveFirst()
                            Do Until recsAutoEnrolHistory.EOF
                                prgEmployees.Value = lngTotalNumberOfEmployees
                                ' DoEvents keeps the form repainting during the loop, but it also
                                ' lets queued clicks on the form's buttons run in the middle of
                                ' it.
                                System.Windows.Forms.Application.DoEvents()

                                ' Per-record state. blnChangeDate, blnBackToWork,
                                ' blnEnrolmentRecordRemains and dtmTypeDate must not carry over
                                ' from the previous history row.
                                lngCount = 0
                                blnChangeDate = False
                                blnBackToWork = False
                                blnEnrolmentRecordRemains = False
                                If recsAutoEnrolHistory.Fields("lngFKEmployee").Value = 1676 Then
                                    System.Windows.Forms.Application.DoEvents()
                                End If
                                dtmPensionStartDate = CDate("01/01/1800")
                                dtmPensionEndDate = CDate("01/01/1800")
                                ' The row's own date is the default for a recreated type 0 record;
                                ' the postponement rules further down can replace it.
                                dtmTypeDate = recsAutoEnrolHistory.Fields("dtmTypeDate").Value


                                ' A type 8 row is deleted and, unless the employee still has
                                ' another type 8 row, recreated at the company duty start date.
                                If recsAutoEnrolHistory.Fields("lngAutoEnrolType").Value = 8 Then
                                    ' Rows for these two employee keys are left in place, with no
                                    ' delete and no recreate.
                                    If recsAutoEnrolHistory.Fields("lngfkEmployee").Value = 2059 Or recsAutoEnrolHistory.Fields("lngfkEmployee").Value = 1998 Then


                                        blnChangeDate = True

                                    Else


                                        ' A new collection is made before each select so that
                                        ' Item(1) is the row just loaded by its key.
                                        lclsAutoEnrolHistorys = New clsAutoEnrolHistorys
                                        'delete the record
                                        If mobjDRADANIX.QGoldSelectEntity("AutoEnrolHistory", recsAutoEnrolHistory.Fields("lngPKAutoEnrolHistory").Value, lclsAutoEnrolHistorys) Then

                                            If mobjDRADANIX.QGoldDeleteEntity("AutoEnrolHistory", lclsAutoEnrolHistorys.Item(1)) Then


                                                ' This check runs after the delete, so the row just
                                                ' removed does not count as an existing type 8.
                                                If AutoEnrolHistoryTypeExistForEmployee(recsAutoEnrolHistory.Fields("lngFKEmployee").Value, 8) = False Then

                                                    ' Only a successful insert adds the "create historic
                                                    ' record" text; if the insert fails, the deletion is
                                                    ' not logged at all.
                                                    If CreateAutoEnrolHistory(recsAutoEnrolHistory.Fields("lngFKEmployee").Value, 8, recsAutoEnrolHistory.Fields("dtmDutyStart").Value) = True Then
                                                        strCreateMessage = strCreateMessage & recsAutoEnrolHistory.Fields("strcompanyname").Value & " - " & recsAutoEnrolHistory.Fields("strclientnumber").Value & " - " & recsAutoEnrolHistory.Fields("strsurname").Value & " , " & recsAutoEnrolHistory.Fields("strforenames").Value & " delete Month 1 Employee Assessed As Non Eligible Jobholder Record in AutoEnrol History and create historic record." & vbNewLine & vbNewLine
                                                    End If
                                                Else
                                                    strCreateMessage = strCreateMessage & recsAutoEnrolHistory.Fields("strcompanyname").Value & " - " & recsAutoEnrolHistory.Fields("strclientnumber").Value & " - " & recsAutoEnrolHistory.Fields("strsurname").Value & " , " & recsAutoEnrolHistory.Fields("strforenames").Value & " delete Month 1 Employee Assessed As Non Eligible Jobholder Record in AutoEnrol History" & vbNewLine & vbNewLine

                                                End If
                                            End If

                                        End If

                                    End If
                                    ' Type 8 rows therefore never reach the flag and recreate
                                    ' block below.
                                    blnChangeDate = False
                                Else
                                    ' Type 9 gets the same delete and recreate treatment as type
                                    ' 8, with no employees exempted.
                                    If recsAutoEnrolHistory.Fields("lngAutoEnrolType").Value = 9 Then
                                        lclsAutoEnrolHistorys = New clsAutoEnrolHistorys
                                        If mobjDRADANIX.QGoldSelectEntity("AutoEnrolHistory", recsAutoEnrolHistory.Fields("lngPKAutoEnrolHistory").Value, lclsAutoEnrolHistorys) Then
                                            If mobjDRADANIX.QGoldDeleteEntity("AutoEnrolHistory", lclsAutoEnrolHistorys.Item(1)) Then
                                                If AutoEnrolHistoryTypeExistForEmployee(recsAutoEnrolHistory.Fields("lngFKEmployee").Value, 9) = False Then

                                                    If CreateAutoEnrolHistory(recsAutoEnrolHistory.Fields("lngFKEmployee").Value, 9, recsAutoEnrolHistory.Fields("dtmDutyStart").Value) = True Then
                                                        strCreateMessage = strCreateMessage & recsAutoEnrolHistory.Fields("strcompanyname").Value & " - " & recsAutoEnrolHistory.Fields("strclientnumber").Value & " - " & recsAutoEnrolHistory.Fields("strsurname").Value & " , " & recsAutoEnrolHistory.Fields("strforenames").Value & " delete Month 1 Employee Assessed as Entitled Worker Record in AutoEnrol History and create historic record." & vbNewLine & vbNewLine
                                                    End If
                                                Else
                                                    strCreateMessage = strCreateMessage & recsAutoEnrolHistory.Fields("strcompanyname").Value & " - " & recsAutoEnrolHistory.Fields("strclientnumber").Value & " - " & recsAutoEnrolHistory.Fields("strsurname").Value & " , " & recsAutoEnrolHistory.Fields("strforenames").Value & " delete Month 1 Employee Assessed as Entitled Worker Record in AutoEnrol History" & vbNewLine & vbNewLine

                                                End If
                                            End If
                                        End If
                                        blnChangeDate = False
                                    Else

                                        'check if employee worker category so the flag is not changed for jobholders
                                        If recsAutoEnrolHistory.Fields("lngAutoEnrolType").Value = 10 Then
                                            blnChangeDate = True
                                        ElseIf recsAutoEnrolHistory.Fields("lngAutoEnrolType").Value = 3 Then
                                            blnChangeDate = True
                                            blnBackToWork = True
                                        Else
                                            If recsAutoEnrolHistory.Fields("lngAutoEnrolType").Value = 0 Then
                                                blnChangeDate = True
                                            Else
                                                If recsAutoEnrolHistory.Fields("lngAutoEnrolType").Value = 11 Then
                                                    blnChangeDate = True

                                                End If
                                            End If
                                        End If

                                    End If
                                End If
                                'check for pension between dates if found then do not change Active Flag
                                strPensionEndDate = "Select dtmPensionEndDate from tblemployeepensionfund where blnAEPension = 1 and lngFKEmployee = " & recsAutoEnrolHistory.Fields("lngFKEmployee").Value
                                recsPensionEndDate = New ADODB.Recordset
                                If mobjDRADANIX.QGoldSelectRecordset(strPensionEndDate, recsPensionEndDate, 1) Then
                                    If recsPensionEndDate.RecordCount > 0 Then
                                        recsPensionEndDate.MoveFirst()
                                        dtmPensionEndDate = recsPensionEndDate.Fields("dtmPensionEndDate").Value
                                        If dtmPensionEndDate > recsAutoEnrolHistory.Fields("dtmDutyStart").Value Then
                                            blnChangeDate = False
                                        End If
                                    End If
                                End If
                                ' The rewrite deletes the current history row and then rebuilds
                                ' the records and flag it implies, along one of two paths: back to
                                ' work for type 3, and enrolment for the other types.
                                If blnChangeDate Then
                                    lclsAutoEnrolHistorys = New clsAutoEnrolHistorys
                                    If mobjDRADANIX.QGoldSelectEntity("AutoEnrolHistory", recsAutoEnrolHistory.Fields("lngPKAutoEnrolHistory").Value, lclsAutoEnrolHistorys) Then


                                        If mobjDRADANIX.QGoldDeleteEntity("AutoEnrolHistory", lclsAutoEnrolHistorys.Item(1)) Then

                                            lclsAutoEnrolHistorys = New clsAutoEnrolHistorys
                                            ' Reloading the employee's history after the delete
                                            ' means the scan below sees only the rows that remain.
                                            If mobjDRADANIX.QGoldSelectEntityByFK("AutoEnrolHistory",
                                                                                "Employee",
                                                                                recsAutoEnrolHistory.Fields("lngFKEmployee").Value,
                                                                                lclsAutoEnrolHistorys,
                                                                                "") Then
                                                For Each lclsAutoEnrolHistory In lclsAutoEnrolHistorys.CollectionObj

                                                    ' blnEnrolmentRecordRemains means the employee still has
                                                    ' a type 0, 1 or 2 record, so no new type 0 is
                                                    ' created below.
                                                    If lclsAutoEnrolHistory.AutoEnrolType = 0 Or lclsAutoEnrolHistory.AutoEnrolType = 1 Or lclsAutoEnrolHistory.AutoEnrolType = 2 Then
                                                        blnEnrolmentRecordRemains = True
                                                    End If
                                                Next
                                            End If

                                            ' The type 3 path recreates a type 3 row at duty start
                                            ' if none is left, and sets the active flag only when
                                            ' blnQualTransferToAE is set.
                                            If blnBackToWork Then

                                                If AutoEnrolHistoryTypeExistForEmployee(recsAutoEnrolHistory.Fields("lngFKEmployee").Value, 3) = False Then

                                                    If CreateAutoEnrolHistory(recsAutoEnrolHistory.Fields("lngFKEmployee").Value, 3, recsAutoEnrolHistory.Fields("dtmDutyStart").Value) = True Then
                                                        strCreateMessage = strCreateMessage & recsAutoEnrolHistory.Fields("strcompanyname").Value & " - " & recsAutoEnrolHistory.Fields("strclientnumber").Value & " - " & recsAutoEnrolHistory.Fields("strsurname").Value & " , " & recsAutoEnrolHistory.Fields("strforenames").Value & " delete month 1 Emp In Qualifying Scheme Prior To Staging Record in AutoEnrol History and create historic record." & vbNewLine & vbNewLine
                                                    End If
                                                End If

                                                If recsAutoEnrolHistory.Fields("blnQualTransferToAE").Value = True Then
                                                    Call SetActiveFlagToTrue(recsAutoEnrolHistory.Fields("lngFKEmployee").Value, strCreateMessage, recsAutoEnrolHistory.Fields("strcompanyname").Value & " - " & recsAutoEnrolHistory.Fields("strclientnumber").Value & " - " & recsAutoEnrolHistory.Fields("strsurname").Value & " , " & recsAutoEnrolHistory.Fields("strforenames").Value & " set employee to active." & vbNewLine & vbNewLine)
                                                End If
                                            Else
                                                ' If duty start is after the join date, the type
                                                ' date is duty start plus lngMonthlyPostponement + 1
                                                ' months. Otherwise it is the join date plus
                                                ' lngMonthlyPostponementNewEmp + 1 months. A
                                                ' postponement of 2 adds 3 months. Both rules apply
                                                ' only to "Monthly" pay frequency; otherwise the date
                                                ' of the row being replaced stands.
                                                If recsAutoEnrolHistory.Fields("dtmDutyStart").Value > recsAutoEnrolHistory.Fields("dtmJoinDate").Value Then
                                                    If recsAutoEnrolHistory.Fields("blnPostponeAssessonStaging").Value = True And recsAutoEnrolHistory.Fields("strPayFrequency").Value = "Monthly" Then

                                                        dtmTypeDate = DateAdd(DateInterval.Month, (recsAutoEnrolHistory.Fields("lngMonthlyPostponement").Value + 1), recsAutoEnrolHistory.Fields("dtmDutyStart").Value)
                                                    End If
                                                Else
                                                    If recsAutoEnrolHistory.Fields("blnPostponeNewEmployees").Value = True And recsAutoEnrolHistory.Fields("strPayFrequency").Value = "Monthly" Then
                                                        dtmTypeDate = DateAdd(DateInterval.Month, (recsAutoEnrolHistory.Fields("lngMonthlyPostponementNewEmp").Value + 1), recsAutoEnrolHistory.Fields("dtmJoinDate").Value)
                                                    End If
                                                End If
                                                ' A new type 0 is created only when no type 0, 1 or
                                                ' 2 row remains and the contractual enrolment date
                                                ' is not later than the default date value, meaning
                                                ' none is recorded.
                                                If Not blnEnrolmentRecordRemains And recsAutoEnrolHistory.Fields("dtmContractualEnrolment").Value <= clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                                                    If CreateAutoEnrolHistory(recsAutoEnrolHistory.Fields("lngFKEmployee").Value, 0, dtmTypeDate) = True Then
                                                        strCreateMessage = strCreateMessage & recsAutoEnrolHistory.Fields("strcompanyname").Value & " - " & recsAutoEnrolHistory.Fields("strclientnumber").Value & " - " & recsAutoEnrolHistory.Fields("strsurname").Value & " , " & recsAutoEnrolHistory.Fields("strforenames").Value & " delete month 1 Employee Auto Enrolled Record in AutoEnrol History and create historic record." & vbNewLine
                                                    End If
                                                End If

                                                ' In the enrolment path the flag is set whether or
                                                ' not a type 0 was created above; the message is
                                                ' appended only if the update succeeds.
                                                Call SetActiveFlagToTrue(recsAutoEnrolHistory.Fields("lngFKEmployee").Value, strCreateMessage, recsAutoEnrolHistory.Fields("strcompanyname").Value & " - " & recsAutoEnrolHistory.Fields("strclientnumber").Value & " - " & recsAutoEnrolHistory.Fields("strsurname").Value & " , " & recsAutoEnrolHistory.Fields("strforenames").Value & " set employee to active." & vbNewLine & vbNewLine)

                                                ' When an opt-out date is recorded, a type 7 row
                                                ' dated on it is added unless the employee already
                                                ' has a type 7.
                                                If recsAutoEnrolHistory.Fields("dtmJobholderOptOut").Value > clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                                                    If AutoEnrolHistoryTypeExistForEmployee(recsAutoEnrolHistory.Fields("lngFKEmployee").Value, 7) = False Then

                                                        If CreateAutoEnrolHistory(recsAutoEnrolHistory.Fields("lngFKEmployee").Value, 7, recsAutoEnrolHistory.Fields("dtmJobholderOptOut").Value) = True Then
                                                            strCreateMessage = strCreateMessage & recsAutoEnrolHistory.Fields("strcompanyname").Value & " - " & recsAutoEnrolHistory.Fields("strclientnumber").Value & " - " & recsAutoEnrolHistory.Fields("strsurname").Value & " , " & recsAutoEnrolHistory.Fields("strforenames").Value & " create historic Employee Opted Out of AutoEnrolment record." & vbNewLine & vbNewLine
                                                        End If
                                                    End If
                                                End If

                                                ' A recorded worker postponement date likewise
                                                ' yields a type 5 row, unless one already exists.
                                                If recsAutoEnrolHistory.Fields("dtmWorkerPostponeDate").Value > clsDefaultColumnValues.dtm_DEFAULT_VALUE Then
                                                    If AutoEnrolHistoryTypeExistForEmployee(recsAutoEnrolHistory.Fields("lngFKEmployee").Value, 5) = False Then
                                                        If CreateAutoEnrolHistory(recsAutoEnrolHistory.Fields("lngFKEmployee").Value, 5, recsAutoEnrolHistory.Fields("dtmWorkerPostponeDate").Value) = True Then
                                                            strCreateMessage = strCreateMessage & recsAutoEnrolHistory.Fields("strcompanyname").Value & " - " & recsAutoEnrolHistory.Fields("strclientnumber").Value & " - " & recsAutoEnrolHistory.Fields("strsurname").Value & " , " & recsAutoEnrolHistory.Fields("strforenames").Value & " create historic Postponement Applied record." & vbNewLine & vbNewLine
                                                        End If
                                                    End If
                                                End If

                                                ' A contractual enrolment date that is set and falls
                                                ' before clsConstTaxYear.dtmTaxYearStart yields a
                                                ' type 10 row dated on it, unless one already
                                                ' exists.
                                                If recsAutoEnrolHistory.Fields("dtmContractualEnrolment").Value > clsDefaultColumnValues.dtm_DEFAULT_VALUE And recsAutoEnrolHistory.Fields("dtmContractualEnrolment").Value < clsConstTaxYear.dtmTaxYearStart Then

                                                    If AutoEnrolHistoryTypeExistForEmployee(recsAutoEnrolHistory.Fields("lngFKEmployee").Value, 10) = False Then
                                                        If CreateAutoEnrolHistory(recsAutoEnrolHistory.Fields("lngFKEmployee").Value, 10, recsAutoEnrolHistory.Fields("dtmContractualEnrolment").Value) = True Then
                                                            strCreateMessage = strCreateMessage & recsAutoEnrolHistory.Fields("strcompanyname").Value & " - " & recsAutoEnrolHistory.Fields("strclientnumber").Value & " - " & recsAutoEnrolHistory.Fields("strsurname").Value & " , " & recsAutoEnrolHistory.Fields("strforenames").Value & " create historic Contractual Enrolment record." & vbNewLine & vbNewLine
                                                        End If
                                                    End If
                                                End If

                                            End If


                                        End If
                                    End If
                                End If
                                ' This counts history rows processed, not distinct employees; an
                                ' employee with two matching rows advances it twice.
                                lngTotalNumberOfEmployees = lngTotalNumberOfEmployees + 1

                                recsAutoEnrolHistory.MoveNext()

                            Loop

                        End If

                    End If

                End If

            End If
            Dim objstreamwriter As System.IO.StreamWriter

            'choose the path to write in file
            objstreamwriter = New IO.StreamWriter(strFileName)
            ' An empty log still produces a file, so the user always gets a result to open.
            If strCreateMessage.Length = 0 Then
                strCreateMessage = "No records changed."
            End If
            objstreamwriter.Write(strCreateMessage)
            objstreamwriter.Close()
            ' Process.Start on a .txt path opens it with the shell's default handler for that file
            ' type.
            System.Diagnostics.Process.Start(strFileName) 'open the file

            ' The bar is hidden only on this success path; after an exception it stays visible.
            prgEmployees.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The result is True on every path, whether or not anything changed.
            AEHistoryFix = True
        End Try

    End Function
    ''' <summary>
    ''' Loads the employee with the given key, sets ActiveAEPension to True and saves it. The
    ''' caller's log text is extended with vstrTextforMessage only after a successful update, so the
    ''' log lists only changes that were written.
    ''' </summary>
    Public Function SetActiveFlagToTrue(vlngPKEmployee As Long,
                                        ByRef rstrMessage As String,
                                        vstrTextforMessage As String) As Boolean
        Dim lclsEmployees As New clsEmployees
        SetActiveFlagToTrue = False
        On Error GoTo ErrHand

        lclsEmployees = New clsEmployees


        ' The entity name comes from clsQTACBL.gcollEntityConstants, not from the literal
        ' "Employee" that FixAEFlags passes.
        If mobjDRADANIX.QGoldSelectEntity(clsQTACBL.gcollEntityConstants("Employee").Name, vlngPKEmployee, lclsEmployees) Then


            lclsEmployees(1).ActiveAEPension = True
            If mobjDRADANIX.QGoldUpdateEntity(clsQTACBL.gcollEntityConstants("Employee").Name, lclsEmployees(1)) Then
                rstrMessage = rstrMessage & vstrTextforMessage
            End If


        End If


        Exit Function

' Errors are raised again with their number, source and description, so AEHistoryFix sees them as
' an exception in its Catch.
ErrHand:
        lclsEmployees = Nothing
        With Err
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Loads every history row for the employee by foreign key and returns True if any of them has
    ''' the given type. If the select reports failure, the result stays False. AEHistoryFix calls
    ''' this after its deletes, so the answer reflects the rows left at that point.
    ''' </summary>
    Public Function AutoEnrolHistoryTypeExistForEmployee(vlngPKEmployee As Long,
                                                         vintAutoEnrolType As Integer) As Boolean
        AutoEnrolHistoryTypeExistForEmployee = False
        Dim lclsAutoEnrolHistory As clsAutoEnrolHistory
        On Error GoTo ErrHand


        Dim lclsAutoEnrolHistorys As New clsAutoEnrolHistorys

        If mobjDRADANIX.QGoldSelectEntityByFK(clsQTACBL.gcollEntityConstants("AutoEnrolHistory").Name,
                                                      clsQTACBL.gcollEntityConstants("Employee").Name,
                                                      vlngPKEmployee,
                                                      lclsAutoEnrolHistorys) Then

            ' The loop continues after a match; the result only ever goes from False to True, so
            ' later rows cannot reset it.
            For Each lclsAutoEnrolHistory In lclsAutoEnrolHistorys.CollectionObj

                If lclsAutoEnrolHistory.AutoEnrolType = vintAutoEnrolType Then

                    AutoEnrolHistoryTypeExistForEmployee = True
                End If
            Next
        End If

        Exit Function

ErrHand:

        With Err
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Builds a new history record for the employee with the given type and date and inserts it
    ''' through mobjDRADANIX. It returns True only when the insert reports success.
    ''' </summary>
    Public Function CreateAutoEnrolHistory(vlngPKEmployee As Long,
                                                    vintAutoEnrolType As Integer, vdtmDate As Date) As Boolean

        Dim lclsAutoEnrolHistory As clsAutoEnrolHistory
        CreateAutoEnrolHistory = False
        On Error GoTo ErrHand
        lclsAutoEnrolHistory = New clsAutoEnrolHistory


        With lclsAutoEnrolHistory
            .FKEmployee = vlngPKEmployee
            .FKpay = -1
            ' TypeDate and PertinentDate both take vdtmDate, so records created here carry the
            ' same date in both fields.
            .TypeDate = vdtmDate
            .AutoEnrolType = vintAutoEnrolType

            .PertinentDate = vdtmDate

            ' Created and Modified get the same moment, marking the record as never edited since
            ' insertion.
            .Created = Now()
            .Modified = Now()
            .enmSubmissionStatus = clsQTACBL.SubmissionStatus.NoFileCreated
            .enmLetterStatus = clsQTACBL.LetterStatus.NoLetterRequired

        End With

        ' Nothing is inserted when this call fails; the False result lets the callers in
        ' AEHistoryFix skip their log line.
        If mobjDRADANIX.QGoldInsertEntity(clsQTACBL.gcollEntityConstants("AutoEnrolHistory").Name, lclsAutoEnrolHistory) Then


            CreateAutoEnrolHistory = True

        End If

        lclsAutoEnrolHistory = Nothing
        Exit Function

' As in the other helpers, the error is raised again unchanged after the local object reference is
' cleared.
ErrHand:
        lclsAutoEnrolHistory = Nothing
        With Err
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
End Class
