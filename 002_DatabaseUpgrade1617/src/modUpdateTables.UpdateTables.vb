Imports System.Data.SqlClient
Imports System.IO

Partial Module modUpdateTables

  ''' <summary>
  ''' Runs each statement on the open connection passed in, one at a time and with no transaction,
  ''' so every statement commits as soon as it runs. Most statements check first whether their
  ''' change is already there, so the whole routine can run again on a database that stopped part
  ''' way through. Returns False only when a SqlException stops the run, and then every statement
  ''' after the failing one is skipped. Any other exception goes to DisplayError and the function
  ''' still returns True.
  ''' </summary>
  Public Function UpdateTables(ByRef rcnn As SqlClient.SqlConnection, _
                               ByVal vstrFileMajorPart As String, _
                               ByVal vstrFileMinorPart As String) As Boolean

    ' Holds the one command object used for every statement below. Each block replaces its
    ' CommandText before calling ExecuteNonQuery or ExecuteScalar, so no statement text carries
    ' over from the one before.
    Dim rcmd As SqlCommand
    ' Receives the folder of the running executable. It is used only to build the path of the
    ' folder that turns on the pause before the first statement.
    Dim strFullFilePath As String = ""
    ' Holds the SQL text of the statement about to run. Each block builds the whole text afresh
    ' and then copies it onto the command.
    Dim strQuery As String

    ' The same command object is reused for every statement. It runs plain SQL text and uses
    ' SqlCommand's default 30-second timeout, so a slow ALTER on a large table can end in a
    ' SqlException.
    rcmd = rcnn.CreateCommand
    ' A single text may hold more than one T-SQL statement, such as an IF test and the statement
    ' it guards, or a DECLARE, SELECT and UPDATE. SQL Server runs such a text as one batch.
    rcmd.CommandType = CommandType.Text

    ' Set before any work starts. Only the SqlException handler changes it.
    UpdateTables = True

    ' A single space placed before the Try. Every path below assigns the real text before the
    ' command uses it.
    strQuery = " "
    ' The two nested Try blocks further down catch every exception raised by their own statements.
    ' Errors there never reach the handlers of this outer Try, so the run carries on past them.
    Try
      ' DirectoryPath is the folder that holds the running executable, not the current working
      ' directory. The pause folder is therefore looked for beside the program, however the
      ' program was started.
      strFullFilePath = My.Application.Info.DirectoryPath

      ' This only builds a DirectoryInfo for a subfolder of that path and creates nothing on disk.
      ' The variable is not a local of this function, so it keeps this value after the function
      ' returns.
      mdirDebugMessages = New DirectoryInfo(strFullFilePath & "\talmevik dev msg")

      ' When this folder exists next to the executable, a message box pauses the run before the
      ' first statement.
      If mdirDebugMessages.Exists Then
        ' The message box is modal, so no statement runs until it is closed. The database is
        ' untouched while the box is showing.
        MsgBox("Before standard UPDATE command")
      End If

      ' Each table is renamed before its key column, because the column check that follows looks
      ' the column up under the new table name. If both the old and the new table names exist,
      ' sp_rename raises an error and the upgrade stops here.
      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLES where table_name = 'tblCredentialBureau') = 1 EXEC sp_rename tblCredentialBureau, tblAccountBureau"
      ' T-SQL's IF governs only the statement that follows it, so the EXEC runs only when the
      ' count is exactly 1. With no table of the old name the count is 0 and nothing happens. If
      ' the name exists in two schemas the count is 2, and the rename is skipped as well.
      rcmd.CommandText = strQuery
      ' sp_rename sends a caution that renaming can break scripts. That is an informational
      ' message, not an error, so SqlClient raises no exception and the run goes on. Views,
      ' procedures and stored SQL text that still name the old table are not rewritten by the
      ' rename.
      rcmd.ExecuteNonQuery()

      ' The column is renamed only while the old name is still present, so a rerun finds nothing
      ' to do.
      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblAccountBureau' AND COLUMN_NAME = 'lngPKCredentialBureau') = 1 EXEC sp_rename 'tblAccountBureau.lngPKCredentialBureau', 'lngPKAccountBureau', 'COLUMN'"
      ' The three-argument form renames a column. The first argument is 'table.column' under the
      ' table's new name, the second is the bare new column name, and 'COLUMN' tells sp_rename
      ' what kind of object it is renaming.
      rcmd.CommandText = strQuery
      ' The row count that ExecuteNonQuery returns is ignored here and throughout. A guarded
      ' statement whose IF is false, or an UPDATE that matches no rows, completes without error
      ' and the run continues.
      rcmd.ExecuteNonQuery()

      ' Second table of the same pattern. Suppose a run stopped between these two steps: the table
      ' already has its new name and the column still has its old one. On the rerun this check
      ' finds nothing to do, and the column step below still finds the column under the new table
      ' name.
      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLES where table_name = 'tblCredentialDB') = 1 EXEC sp_rename tblCredentialDB, tblAccountDB"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' The table name and the column name are compared as plain strings. Whether case matters
      ' depends on the database collation, so on a case-sensitive collation a name stored with
      ' different case would not be found.
      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblAccountDB' AND COLUMN_NAME = 'lngPKCredentialDB') = 1 EXEC sp_rename 'tblAccountDB.lngPKCredentialDB', 'lngPKAccountDB', 'COLUMN'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Third table of the pattern. Nothing else in this routine names these old or new tables.
      ' The six renames can therefore move as a block, as long as each column rename stays after
      ' its own table rename.
      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLES where table_name = 'tblCredentialCompany') = 1 EXEC sp_rename tblCredentialCompany, tblAccountCompany"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' When the column already has its new name the count is 0 and nothing runs. When neither
      ' name is present the count is also 0, so a table that lacks the column entirely passes
      ' without error.
      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblAccountCompany' AND COLUMN_NAME = 'lngPKCredentialCompany') = 1 EXEC sp_rename 'tblAccountCompany.lngPKCredentialCompany', 'lngPKAccountCompany', 'COLUMN'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Reports here are matched on lngReportNumber. The later report fixes match on lngPKReport,
      ' which is a separate column, so the same number can select different rows.
      strQuery = "UPDATE tblReport SET lngEnumReportEngine = 0, lngEnumReportType = '2', blnAutomatedReport = '1', lngenmReportCategory = '6' WHERE lngReportNumber = 61"
      ' The WHERE compares lngReportNumber with a plain numeric literal. Every row with that
      ' number gets these values, so two rows sharing the number are both changed. No matching row
      ' is not an error.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblReport SET lngEnumReportEngine = 0, lngEnumReportType = '2', blnAutomatedReport = '1', lngenmReportCategory = '6' WHERE lngReportNumber = 70"
      ' These three updates have no guard. They run on every upgrade and put these columns back to
      ' these values, even when they were changed after an earlier run.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblReport SET lngEnumReportEngine = 0, lngEnumReportType = '2', blnAutomatedReport = '1', lngenmReportCategory = '3' WHERE lngReportNumber = 87"
      ' This differs from the two updates above only in the category, 3 instead of 6. The
      ' blnAutomatedReport value set here is also set by the broad update further down, for any
      ' row whose type is above 0.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Adding a NOT NULL column together with a DEFAULT fills every existing row with the
      ' default. Without the DEFAULT, the ALTER fails on any table that already has rows.
      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPay' and column_name = 'lngenmContributionSubmissionMethod' ) = 0 " & _
                 " ALTER TABLE [tblPay] " & _
                 " ADD [lngenmContributionSubmissionMethod] [INT] DEFAULT 0 NOT NULL"
      ' The IF covers only the ALTER. If tblPay itself does not exist, the count is 0 and the
      ' ALTER fails on the missing table. The SqlException handler then ends the whole run with
      ' False.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblAutoEnrolHistory' and column_name = 'lngenmSubmissionMethod' ) = 0 " & _
                 " ALTER TABLE [tblAutoEnrolHistory] " & _
                 " ADD [lngenmSubmissionMethod] [INT] DEFAULT 0 NOT NULL"
      ' A DEFAULT given in ALTER TABLE ADD without a CONSTRAINT name gets a name that SQL Server
      ' generates. Dropping such a column later means finding and dropping that generated default
      ' constraint first.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblAutoEnrolHistory' and column_name = 'dtmSubmissionSent' ) = 0 " & _
                 " ALTER TABLE [tblAutoEnrolHistory] " & _
                 " ADD [dtmSubmissionSent] [DATETIME] DEFAULT 01/01/1900 NOT NULL"
      ' The unquoted 01/01/1900 is read as integer division, not as a date: 1/1 = 1 and 1/1900 =
      ' 0. The default is therefore the integer 0, which SQL Server converts to the DATETIME base
      ' value when it fills existing rows.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblAutoEnrolHistory' and column_name = 'dtmLetterSent' ) = 0 " & _
                 " ALTER TABLE [tblAutoEnrolHistory] " & _
                 " ADD [dtmLetterSent] [DATETIME] DEFAULT 01/01/1900 NOT NULL"
      ' This uses the same default form as the column above. Existing history rows, and any later
      ' insert that leaves these columns out, get the same DATETIME value in both new date
      ' columns.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblAutoEnrolHistory' and column_name = 'lngenmSubmissionStatus' ) = 0 " & _
                 " ALTER TABLE [tblAutoEnrolHistory] " & _
                 " ADD [lngenmSubmissionStatus] [INT] DEFAULT 0 NOT NULL"
      ' Because of the DEFAULT, every existing row starts at 0 in this new INT column. Code that
      ' reads the column sees 0, not NULL, for rows written before the upgrade.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPay' and column_name = 'lngenmContributionSubmissionStatus' ) = 0 " & _
                 " ALTER TABLE [tblPay] " & _
                 " ADD [lngenmContributionSubmissionStatus] [INT] DEFAULT 0 NOT NULL"
      ' Second new column on tblPay in this block. Each column has its own check, so a run that
      ' stopped after the first one adds only this one on the rerun.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPensionFund' and column_name = 'blnUsePensionProviderAPI' ) = 0 " & _
                 " ALTER TABLE [tblPensionFund] " & _
                 " ADD [blnUsePensionProviderAPI] [BIT] DEFAULT 0 NOT NULL"
      ' A BIT column holds 0 or 1. With DEFAULT 0, every existing pension fund row starts with
      ' this flag off.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPensionFund' and column_name = 'lngFKSchemeSetupSubmissionID' ) = 0 " & _
                 " ALTER TABLE [tblPensionFund] " & _
                 " ADD [lngFKSchemeSetupSubmissionID] [INT] DEFAULT 0 NOT NULL"
      ' A column of the same name is added to tblPayPensionFund a few statements below. The two
      ' are separate checks on separate tables, and either can exist without the other.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPensionFund' and column_name = 'lngenmPensionSchemeStatus' ) = 0 " & _
                 " ALTER TABLE [tblPensionFund] " & _
                 " ADD [lngenmPensionSchemeStatus] [INT] DEFAULT 0 NOT NULL"
      ' Like the other additions, this needs tblPensionFund to exist. The check looks only for the
      ' column, not for the table.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPayPensionFund' and column_name = 'lngFKSchemeSetupSubmissionID' ) = 0 " & _
                 " ALTER TABLE [tblPayPensionFund] " & _
                 " ADD [lngFKSchemeSetupSubmissionID] [INT] DEFAULT 0 NOT NULL"
      ' This mirrors the column of the same name added to tblPensionFund above, with the same type
      ' and default.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPayPensionFund' and column_name = 'lngenmPensionSchemeStatus' ) = 0 " & _
                 " ALTER TABLE [tblPayPensionFund] " & _
                 " ADD [lngenmPensionSchemeStatus] [INT] DEFAULT 0 NOT NULL"
      ' Second of the pair on tblPayPensionFund. Its check does not depend on the first one, so
      ' either column can be added on its own.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Checks whether the table exists by looking for its key column. The primary key is added by
      ' a separate guarded statement, so a table created without one gets the key on a later run.
      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblPensionSyncSubmissionPayLink' and column_name = 'lngPKPensionSyncSubmissionPayLink') = 0 " & _
                 " CREATE TABLE [dbo].[tblPensionSyncSubmissionPayLink](" & _
                 " [lngPKPensionSyncSubmissionPayLink][INT] IDENTITY(1,1) NOT NULL, " & _
                 " [lngFKPay] [INT] NOT NULL DEFAULT 0," & _
                 " [lngFKPensionSyncTransaction] [INT] NOT NULL DEFAULT 0," & _
                 ") ON [PRIMARY]"
      ' IDENTITY(1,1) makes SQL Server fill the key itself, starting at 1 and rising by 1, so
      ' inserts must leave that column out. The two link columns get 0 when an insert does not
      ' give them.
      rcmd.CommandText = strQuery
      ' SQL Server places the table on the PRIMARY filegroup, which every database has. SQL Server
      ' also accepts the comma after the last column before the closing bracket, so a new column
      ' can follow it.
      rcmd.ExecuteNonQuery()

      ' The constraint has the same name as its column. The check looks up that constraint name,
      ' so both the check and the constraint must keep the same name.
      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblPensionSyncSubmissionPayLink' and constraint_name = 'lngPKPensionSyncSubmissionPayLink') = 0 " & _
                 " ALTER TABLE [dbo].[tblPensionSyncSubmissionPayLink]" & _
                 " ADD CONSTRAINT lngPKPensionSyncSubmissionPayLink PRIMARY KEY(lngPKPensionSyncSubmissionPayLink)"
      ' The check counts constraints of this name on this table only. Constraint names must be
      ' unique within a schema, so a constraint with this name on another table makes the ALTER
      ' fail even though the count here is 0.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblEmployeeBFNI' and column_name = 'dblSecTToUELEarnings' ) = 0 " & _
                 " ALTER TABLE [tblEmployeeBFNI] " & _
                 " ADD [dblSecTToUELEarnings] [FLOAT] DEFAULT 0 NOT NULL"
      ' FLOAT stores an approximate binary value. An amount held in this column may not be an
      ' exact decimal such as 0.1.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblTempP14P60NI' and column_name = 'dblSecT2UEL1' ) = 0 " & _
                 " ALTER TABLE [tblTempP14P60NI] " & _
                 " ADD [dblSecT2UEL1] [FLOAT] DEFAULT 0 NOT NULL"
      ' The four dblSecT2UEL columns are added to tblTempP14P60NI one at a time, each with its own
      ' check. Their order in the table follows the order of these statements, or the order of the
      ' runs in which they were added.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblTempP14P60NI' and column_name = 'dblSecT2UEL2' ) = 0 " & _
                 " ALTER TABLE [tblTempP14P60NI] " & _
                 " ADD [dblSecT2UEL2] [FLOAT] DEFAULT 0 NOT NULL"
      ' Third of the four. On a table that already has it, the count is 1 and nothing changes.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblTempP14P60NI' and column_name = 'dblSecT2UEL3' ) = 0 " & _
                 " ALTER TABLE [tblTempP14P60NI] " & _
                 " ADD [dblSecT2UEL3] [FLOAT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblTempP14P60NI' and column_name = 'dblSecT2UEL4' ) = 0 " & _
                 " ALTER TABLE [tblTempP14P60NI] " & _
                 " ADD [dblSecT2UEL4] [FLOAT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblEYU' and column_name = 'dblSPP' ) = 0 " & _
                 " ALTER TABLE [tblEYU] " & _
                 " ADD [dblSPP] [FLOAT] DEFAULT 0 NOT NULL"
      ' Two FLOAT columns are added to tblEYU here. Two more are added to the same table further
      ' down, under separate checks.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblEYU' and column_name = 'dblShPP' ) = 0 " & _
                 " ALTER TABLE [tblEYU] " & _
                 " ADD [dblShPP] [FLOAT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Moves every row with NI code 12 to code 3. Once moved, no row has 12, so a rerun changes
      ' nothing.
      strQuery = " UPDATE [dbo].[tblEmployee]" & _
                 " SET [lngFKLUNICode] = 3 where lngFKLUNICode = 12"
      ' No IF is needed here. An UPDATE that finds no row with code 12 simply changes nothing.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " UPDATE [dbo].[tblEmployeeBFNI]" & _
                 " SET [lngFKLUNICode] = 3 where lngFKLUNICode = 12"
      ' Each table is updated in its own statement with no transaction. If this second update
      ' fails, tblEmployee keeps the change already made, and the rerun repeats only what is still
      ' needed.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblPastelMigratedCompany' and column_name = 'lngPKPastelMigratedCompany') = 0 " & _
                 " CREATE TABLE [dbo].[tblPastelMigratedCompany](" & _
                 " [lngPKPastelMigratedCompany][INT] IDENTITY(1,1) NOT NULL, " & _
                 " [lngFKCompany] [INT] NOT NULL DEFAULT 0," & _
                 " [strCompanyName] [NVARCHAR](160) NOT NULL DEFAULT ''," & _
                 " [strAccountsOfficeRef] [NVARCHAR](13) NOT NULL DEFAULT ''," & _
                 " [strTaxDistrictNo] [NVARCHAR](4) NOT NULL DEFAULT ''," & _
                 " [strPAYESchemeRef] [NVARCHAR](30) NOT NULL DEFAULT ''," & _
                 ") ON [PRIMARY]"
      ' The text columns are NVARCHAR with fixed limits. An insert of a longer value fails with a
      ' truncation error; it is not cut short. Each text column defaults to '' rather than NULL.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblPastelMigratedCompany' and constraint_name = 'lngPKPastelMigratedCompany') = 0 " & _
                 " ALTER TABLE [dbo].[tblPastelMigratedCompany]" & _
                 " ADD CONSTRAINT lngPKPastelMigratedCompany PRIMARY KEY(lngPKPastelMigratedCompany)"
      ' Same two-step key pattern as the other new tables. On a table created in an earlier run
      ' without its key, only this step runs.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblReport SET lngenmReportCategory = '1', lngenumReportType = '1', lngEnumReportEngine = '1' WHERE lngPKReport = '156'"
      ' The quoted '156' is converted to the key column's numeric type for the comparison. It
      ' matches the row whose key is 156.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblReport SET lngenmReportCategory = '6', lngenumReportType = '2', strReportName = 'Employee Costing Details' WHERE lngPKReport = '74'"
      ' This also renames the report. The update runs on every upgrade, so a name a user has
      ' changed is set back each time.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblReport SET lngenmReportCategory = '6', lngenumReportType = '2', lngEnumReportEngine = '0' WHERE lngPKReport = '67'"
      ' Reports 67, 84 and 93 get the same three settings, each in its own update. A key with no
      ' row is passed over without error.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblReport SET lngenmReportCategory = '6', lngenumReportType = '2', lngEnumReportEngine = '0' WHERE lngPKReport = '84'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblReport SET lngenmReportCategory = '6', lngenumReportType = '2', lngEnumReportEngine = '0' WHERE lngPKReport = '93'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblReport SET lngenmReportCategory = '5', lngenumReportType = '2', lngEnumReportEngine = '1' WHERE lngPKReport = '196'"
      ' Report 196 gets category 5 and engine 1, unlike the engine 0 given to the reports around
      ' it.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblReport SET lngenmReportCategory = '6', lngenumReportType = '2', lngEnumReportEngine = '0' WHERE lngPKReport = '71'"
      rcmd.CommandText = strQuery
      ' Report 71 is renamed further down. The two updates write different columns, so their order
      ' does not change the result.
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblReport SET lngenmReportCategory = '3', lngenumReportType = '1', lngEnumReportEngine = '0' WHERE lngPKReport = '130'"
      rcmd.CommandText = strQuery
      ' Report 130 is updated again further down with the same type and category plus
      ' blnAutomatedReport. Both statements leave it with these values.
      rcmd.ExecuteNonQuery()

      ' Runs after the single-report updates above so that it covers the types they assign. SQL
      ' Server converts 'True' to 1 for a BIT column. Quoted numbers elsewhere in these updates
      ' are converted to the column type in the same way.
      strQuery = "UPDATE tblReport SET blnAutomatedReport = 'True' WHERE lngEnumReportType > 0"

      rcmd.CommandText = strQuery
      ' Rows inserted further down in this run are not covered by this update until the next run.
      ' On that run it executes again and sets the flag on any of those rows whose type is above
      ' 0.
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblReport SET strReportName = 'Company Div/Dep/Loc' WHERE lngPKReport = 83"
      ' Renames by key. Like the other name updates below, it runs every time and restores this
      ' name if a user has changed it.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblReport SET strReportName = 'HMRC Remittance Advice' WHERE lngPKReport = 78"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblReport SET strReportName = 'Additions & Deductions Analysis' WHERE lngPKReport = 25"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblReport SET strReportName = 'Reconciliation Report' WHERE lngPKReport = 61"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblReport SET strReportName = 'Employee Costing Summary' WHERE lngPKReport = 71"
      ' Report 71 already got its type and category from the earlier update. This statement sets
      ' only its name.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblReport SET strReportName = 'Pension Summary' WHERE lngPKReport = 82"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblNestSubmissionPayLink' and columN_name = 'lngPKNestSubmissionPayLink') = 0 " & _
        " CREATE TABLE [dbo].[tblNestSubmissionPayLink] ( [lngPKNestSubmissionPayLink] [int] IDENTITY(1,1) NOT NULL, " & _
        "[lngFKNestTransaction]  [int] NOT NULL DEFAULT 0, " & _
        "[lngFKPay]  [int] NOT NULL DEFAULT 0, ) ON [PRIMARY]"
      ' Two INT link columns that default to 0. SQL Server fills the IDENTITY key, so an insert
      ' need give neither of the other columns.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'dtmNextThreeYearAnniversary' ) = 0 " &
           " ALTER TABLE [tblCompany] " &
           " ADD [dtmNextThreeYearAnniversary] [DATETIME] DEFAULT 01/01/1900 NOT NULL"
      rcmd.CommandText = strQuery
      ' Uses the same integer-division default as the other DATETIME columns, so existing
      ' companies get the base DATETIME value in this column.
      rcmd.ExecuteNonQuery()

      ' The cut-off compares against the local machine clock.
      If Now < #4/30/2016# Then
        ' Runs when at least one tblConfiguration row has an older version, unlike the exactly-one
        ' checks used elsewhere. For example, "16.42.0" gives "42" < "43".
        strQuery = "if (select count(*) from tblConfiguration where substring(strVersion,6,1)  = '.' and substring(strVersion,4,2) < '43') > 0 UPDATE tblCompany SET dblBFEmpAllowance = 0"
        ' Now is read once, where the If runs. VB date literals are always month/day/year whatever
        ' the regional settings, so the cut-off is the same on every machine; past it, both
        ' statements are skipped. substring(strVersion,4,2) takes two characters from the fourth
        ' on, so for text of the form xx.yy.z it takes yy. The count is over tblConfiguration, but
        ' the UPDATE has no WHERE and writes every company row.
        rcmd.CommandText = strQuery
        rcmd.ExecuteNonQuery()

        strQuery = "if (select count(*) from tblConfiguration where substring(strVersion,6,1)  = '.' and substring(strVersion,4,2) < '43') > 0 UPDATE tblCompany SET lngEABroughtForwardPeriod = 0"
        ' Repeats the same version test so that this statement stands on its own. It clears a
        ' different column on all company rows.
        rcmd.CommandText = strQuery
        rcmd.ExecuteNonQuery()
      End If

      ' Assigns the literal type key 5 rather than looking it up by name, as the two statements
      ' that follow do.
      strQuery = "UPDATE tblBeneficiary SET lngFKBeneficiaryType = '5' WHERE strBeneficiary = 'Standard Life'"
      ' Runs every time with no guard. If no beneficiary type has key 5, the row still gets 5
      ' unless a foreign key on that column refuses it.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' If no beneficiary type has this name, the variable stays NULL and the UPDATE assigns NULL,
      ' which succeeds only if the column accepts NULL.
      strQuery = "DECLARE @lngFKBeneficiaryType INT " &
                 "SELECT @lngFKBeneficiaryType = tblBeneficiaryType.lngPKBeneficiaryType " &
                 "FROM tblBeneficiaryType WHERE tblBeneficiaryType.strBeneficiaryType = 'Scottish Widows' " &
                 "UPDATE tblBeneficiary SET tblBeneficiary.lngFKBeneficiaryType = @lngFKBeneficiaryType WHERE tblBeneficiary.strBeneficiary = 'Scottish Widows' "
      ' If several type rows share the name, the variable ends with the value from whichever row
      ' SQL Server reads last, in no fixed order. The type row for this name may only be inserted
      ' further down, so on a first run this lookup can find nothing, and the key is set on a
      ' rerun. The beneficiary row itself may also only be inserted further down.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "DECLARE @lngFKBeneficiaryType INT " &
                 "SELECT @lngFKBeneficiaryType = tblBeneficiaryType.lngPKBeneficiaryType " &
                 "FROM tblBeneficiaryType WHERE tblBeneficiaryType.strBeneficiaryType = 'Legal & General' " &
                 "UPDATE tblBeneficiary SET tblBeneficiary.lngFKBeneficiaryType = @lngFKBeneficiaryType WHERE tblBeneficiary.strBeneficiary = 'Legal & General' "
      ' The & in the name is an ordinary character inside a T-SQL string literal and needs no
      ' escaping. The type row with this name is inserted further down, so the first-run effect is
      ' the same as in the statement above.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblReport SET blnAutomatedReport = '1', lngEnumReportType = '1', lngenmReportCategory = '1' WHERE lngPKReport = 167"
      ' These three updates come after the broad blnAutomatedReport update, so they set the flag
      ' themselves rather than relying on it.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblReport SET blnAutomatedReport = '1', lngEnumReportType = '2', lngenmReportCategory = '3' WHERE lngPKReport = 60"
      ' Report 60 gets type 2 and category 3, the same values the report-number updates near the
      ' top give report 87.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblReport SET blnAutomatedReport = '1', lngEnumReportType = '1', lngenmReportCategory = '3' WHERE lngPKReport = 130"
      ' Report 130 already has this type and category from higher up. This statement also sets its
      ' flag.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblEmployee' and column_name = 'lngenm3YearReenromentStatus' ) = 0 " & _
                 " ALTER TABLE [tblEmployee] " & _
                 " ADD [lngenm3YearReenromentStatus] [INT] DEFAULT 0 NOT NULL"
      ' Adds an INT status column to tblEmployee. Every existing employee starts at 0.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblEmployee' and column_name = 'lngWFKCompany' ) = 0 " & _
           " ALTER TABLE [tblEmployee] " & _
           " ADD [lngWFKCompany] [INT] DEFAULT 0 NOT NULL"
      ' INT holds values up to 2147483647, so a linked key above that would not fit in these lngW
      ' columns on tblEmployee and tblPay.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPay' and column_name = 'lngWFKEmployee' ) = 0 " & _
           " ALTER TABLE [tblPay] " & _
           " ADD [lngWFKEmployee] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngFKLUInvoiceFrequency' ) = 0 " &
                     " ALTER TABLE [tblCompany] " &
                     " ADD [lngFKLUInvoiceFrequency] [INT] DEFAULT 0 NOT NULL"
      ' First of six invoicing settings added to tblCompany, each under its own check. Existing
      ' companies get 0 in all of them, which in the two BIT columns below means off.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngenmInvoiceMethod' ) = 0 " &
                     " ALTER TABLE [tblCompany] " &
                     " ADD [lngenmInvoiceMethod] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngInvoiceDueDays' ) = 0 " &
                     " ALTER TABLE [tblCompany] " &
                     " ADD [lngInvoiceDueDays] [INT] DEFAULT 0 NOT NULL"
      ' Every existing company starts with 0 due days.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngenmAutoChaseLevel' ) = 0 " &
                     " ALTER TABLE [tblCompany] " &
                     " ADD [lngenmAutoChaseLevel] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'blnVATApplicable' ) = 0 " &
                     " ALTER TABLE [tblCompany] " &
                     " ADD [blnVATApplicable] [BIT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'blnEnableInvoicing' ) = 0 " &
                     " ALTER TABLE [tblCompany] " &
                     " ADD [blnEnableInvoicing] [BIT] DEFAULT 0 NOT NULL"
      ' Every company already in the table starts with this flag at 0.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblUser' and column_name = 'lngFKRole' ) = 0 " &
                     " ALTER TABLE [tblUser] " &
                     " ADD [lngFKRole] [INT] DEFAULT 0 NOT NULL"
      ' This statement adds no constraint linking the column to tblRole, which is created further
      ' down. SQL Server therefore accepts the two steps in either order.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblBureauBankAccount' and column_name = 'lngPKBureauBankAccount') = 0 " & _
                 " CREATE TABLE [dbo].[tblBureauBankAccount](" & _
                 " [lngPKBureauBankAccount][INT] IDENTITY(1,1) NOT NULL, " & _
                 " [lngFKBureau] [INT] NOT NULL DEFAULT 0," & _
                 " [lngFKBankAccount] [INT] NOT NULL DEFAULT 0," & _
                 ") ON [PRIMARY]"
      ' Same two-step pattern: the table is created with an IDENTITY key, and the primary key is
      ' added by the next statement if it is missing.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblBureauBankAccount' and constraint_name = 'lngPKBureauBankAccount') = 0 " &
                     " ALTER TABLE [dbo].[tblBureauBankAccount]" &
                     " ADD CONSTRAINT lngPKBureauBankAccount PRIMARY KEY(lngPKBureauBankAccount)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblCompanyRegularCharge' and column_name = 'lngPKCompanyRegularCharge') = 0 " &
                     " CREATE TABLE [dbo].[tblCompanyRegularCharge](" &
                     " [lngPKCompanyRegularCharge][INT] IDENTITY(1,1) NOT NULL, " &
                     " [lngFKCompany] [INT] NOT NULL DEFAULT 0," &
                     " [lngFKLURegularCharge] [INT] NOT NULL DEFAULT 0," &
                     " [dblRate] [FLOAT] NOT NULL DEFAULT 0," &
                     " [dblAmount] [FLOAT] NOT NULL DEFAULT 0," &
                     " [lngenmAmountType] [INT] NOT NULL DEFAULT 0," &
                     ") ON [PRIMARY]"
      ' dblRate and dblAmount are both FLOAT. lngenmAmountType defaults to 0 for any row that does
      ' not give it.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblCompanyRegularCharge' and constraint_name = 'lngPKCompanyRegularCharge') = 0 " &
                     " ALTER TABLE [dbo].[tblCompanyRegularCharge]" &
                     " ADD CONSTRAINT lngPKCompanyRegularCharge PRIMARY KEY(lngPKCompanyRegularCharge)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      Try
        ' Drops tblInvoice only when exactly one tblConfiguration row has an older version string,
        ' so the table can be rebuilt below with the current layout. For example "16.53.0" has '.'
        ' in position 6 and "53" < "54" in positions 4-5, and "16.9.0" has '.' in position 5 and
        ' "9" <= "9" in position 4. These are string comparisons, not numeric ones. Any error
        ' here, such as a missing table or a table still referenced, is ignored and the upgrade
        ' carries on.
        strQuery = "if (select count(*) from tblConfiguration where (substring(strVersion,6,1)  = '.' and substring(strVersion,4,2) < '54') OR (substring(strVersion,5,1)  = '.' and substring(strVersion,4,1) <= '9')) = 1 DROP TABLE tblInvoice"
        rcmd.CommandText = strQuery
        rcmd.ExecuteNonQuery()
      Catch ex As System.Exception

      End Try

      ' Drops tblInvoiceDetail whenever it exists. No version check applies, and the table is not
      ' recreated in this routine.
      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblInvoiceDetail' and column_name = 'lngPKInvoiceDetail') = 1 DROP TABLE tblInvoiceDetail"
      ' This drop is outside the error-ignoring block above. A failure here, such as the table
      ' still being referenced by a foreign key, stops the upgrade through the SqlException
      ' handler.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Recreated here after the version-gated drop above. Columns added later by ALTER, such as
      ' lngFKCompany and the prefix and suffix columns, must stay after this CREATE.
      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblInvoice' and column_name = 'lngPKInvoice') = 0 " &
                     " CREATE TABLE [dbo].[tblInvoice](" &
                     " [lngPKInvoice][INT] IDENTITY(1,1) NOT NULL, " &
                     " [strInvoiceNumber] [NVARCHAR](50) NOT NULL DEFAULT ''," &
                     " [dblVATRate] [FLOAT] NOT NULL DEFAULT 0," &
                     " [dblVAT] [FLOAT] NOT NULL DEFAULT 0," &
                     " [dblDiscountAmount] [FLOAT] NOT NULL DEFAULT 0," &
                     " [dblTotalGross] [FLOAT] NOT NULL DEFAULT 0," &
                     " [dblTotalNet] [FLOAT] NOT NULL DEFAULT 0," &
                     " [dtmInvoiceDate] [DATETIME] NOT NULL DEFAULT 01/01/1900," &
                     " [dtmPaymentDueDate] [DATETIME] NOT NULL DEFAULT 01/01/1900," &
                     " [dtmDateSent] [DATETIME] NOT NULL DEFAULT 01/01/1900," &
                     " [lngenmStatus] [INT] NOT NULL DEFAULT 0," &
                     " [lngenmSendMethod] [INT] NOT NULL DEFAULT 0," &
                     " [lngenmInvoiceType] [INT] NOT NULL DEFAULT 0," &
                     " [strInvoiceMessage] [NVARCHAR](50) NOT NULL DEFAULT ''," &
                     " [strCreditedInvoiceNumber] [NVARCHAR](50) NOT NULL DEFAULT ''," &
                     ") ON [PRIMARY]"
      ' The check looks for the key column. After the version-gated drop it finds nothing and the
      ' table is rebuilt. When the drop was skipped or failed, the existing table is kept, and the
      ' ALTERs further down add any columns it lacks.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Errors while adding the tblInvoice primary key are ignored here. The foreign key added
      ' further down needs that key and raises a SqlException without it.
      Try
        strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblInvoice' and constraint_name = 'lngPKInvoice') = 0 " &
                       " ALTER TABLE [dbo].[tblInvoice]" &
                       " ADD CONSTRAINT lngPKInvoice PRIMARY KEY(lngPKInvoice)"
        rcmd.CommandText = strQuery
        ' Errors are swallowed here, so the function's return value does not show whether the key
        ' was added. The first sign comes at the foreign key step further down.
        rcmd.ExecuteNonQuery()
      Catch ex As System.Exception

      End Try

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblInvoiceItem' and column_name = 'lngPKInvoiceItem') = 0 " &
                     " CREATE TABLE [dbo].[tblInvoiceItem](" &
                     " [lngPKInvoiceItem][INT] IDENTITY(1,1) NOT NULL, " &
                     " [lngFKInvoice] [INT] NOT NULL DEFAULT 0," &
                     " [strName] [NVARCHAR](50) NOT NULL DEFAULT ''," &
                     " [dblVATRate] [FLOAT] NOT NULL DEFAULT 0," &
                     " [dblRate] [FLOAT] NOT NULL DEFAULT 0," &
                     " [dblQuantity] [FLOAT] NOT NULL DEFAULT 0," &
                     " [dblAmount] [FLOAT] NOT NULL DEFAULT 0," &
                     " [lngenmAmountType] [INT] NOT NULL DEFAULT 0," &
                     " [dblSubTotal] [FLOAT] NOT NULL DEFAULT 0," &
                     " [dblVAT] [FLOAT] NOT NULL DEFAULT 0," &
                     ") ON [PRIMARY]"
      ' dblSubTotal and dblVAT are stored columns with default 0. Nothing in this routine
      ' calculates them.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblInvoiceItem' and constraint_name = 'lngPKInvoiceItem') = 0 " &
                     " ALTER TABLE [dbo].[tblInvoiceItem]" &
                     " ADD CONSTRAINT lngPKInvoiceItem PRIMARY KEY(lngPKInvoiceItem)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblLURegularCharge' and column_name = 'lngPKLURegularCharge') = 0 " &
                     " CREATE TABLE [dbo].[tblLURegularCharge](" &
                     " [lngPKLURegularCharge][INT] IDENTITY(1,1) NOT NULL, " &
                     " [strName] [NVARCHAR](50) NOT NULL DEFAULT ''," &
                     " [blnDeletable] [BIT] NOT NULL DEFAULT 0," &
                     " [dblAmount] [FLOAT] NOT NULL DEFAULT 0," &
                     " [lngenmAmountType] [INT] NOT NULL DEFAULT 0," &
                     " [lngenmRegularChargeType] [INT] NOT NULL DEFAULT 0," &
                     ") ON [PRIMARY]"
      ' The seeding statements further down look for rows of a given name with blnDeletable 0.
      ' This column therefore decides whether a seeded row is inserted again.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblLURegularCharge' and constraint_name = 'lngPKLURegularCharge') = 0 " &
                     " ALTER TABLE [dbo].[tblLURegularCharge]" &
                     " ADD CONSTRAINT lngPKLURegularCharge PRIMARY KEY(lngPKLURegularCharge)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblPaymentMethod' and column_name = 'lngPKPaymentMethod') = 0 " &
                     " CREATE TABLE [dbo].[tblPaymentMethod](" &
                     " [lngPKPaymentMethod][INT] IDENTITY(1,1) NOT NULL, " &
                     " [lngFKInvoice] [INT] NOT NULL DEFAULT 0," &
                     " [dtmPaymentDate] [DATETIME] NOT NULL DEFAULT 01/01/1900," &
                     " [lngenmPaymentMethod] [INT] NOT NULL DEFAULT 0," &
                     " [strNotes] [NVARCHAR](1000) NOT NULL DEFAULT ''," &
                     ") ON [PRIMARY]"
      ' strNotes takes up to 1000 characters, stored as NVARCHAR so that any Unicode text fits.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblPaymentMethod' and constraint_name = 'lngPKPaymentMethod') = 0 " &
                     " ALTER TABLE [dbo].[tblPaymentMethod]" &
                     " ADD CONSTRAINT lngPKPaymentMethod PRIMARY KEY(lngPKPaymentMethod)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblRole' and column_name = 'lngPKRole') = 0 " &
                     " CREATE TABLE [dbo].[tblRole](" &
                     " [lngPKRole][INT] IDENTITY(1,1) NOT NULL, " &
                     " [strRole] [NVARCHAR](50) NOT NULL DEFAULT ''," &
                     " [lngenmInvoicingPermissions] [INT] NOT NULL DEFAULT 0," &
                     " [blnDeletable] [BIT] NOT NULL DEFAULT 0," &
                     ") ON [PRIMARY]"
      ' Same create-then-key pattern. tblUser gets its lngFKRole column further up, independently
      ' of this table.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblRole' and constraint_name = 'lngPKRole') = 0 " &
                     " ALTER TABLE [dbo].[tblRole]" &
                     " ADD CONSTRAINT lngPKRole PRIMARY KEY(lngPKRole)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'strInvoicePrefix' ) = 0 " &
                     " ALTER TABLE [tblCompany] " &
                     " ADD [strInvoicePrefix] [NVARCHAR](50) DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      ' tblCompany gets an invoice prefix, suffix and number seed here. tblInvoice and tblContact
      ' get columns of the same names further down, each under its own check.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'strInvoiceSuffix' ) = 0 " &
                     " ALTER TABLE [tblCompany] " &
                     " ADD [strInvoiceSuffix] [NVARCHAR](50) DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngInvoiceNumberSeed' ) = 0 " &
                     " ALTER TABLE [tblCompany] " &
                     " ADD [lngInvoiceNumberSeed] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' The check looks for a non-deletable row of the same name, so a deletable row with that
      ' name does not stop the insert. SQL Server converts 'false' to BIT 0.
      strQuery = "if (select count(*) from tblLURegularCharge where strName = 'Payroll Processing (Monthly)' AND blnDeletable = 'false') = 0 " &
                 " INSERT INTO [dbo].[tblLURegularCharge] (strName, blnDeletable, lngenmAmountType) VALUES " &
                 "    ('Payroll Processing (Monthly)', 0, 3) "
      rcmd.CommandText = strQuery
      ' The seven processing-charge rows get lngenmAmountType 3, and the four rows after them get
      ' 1. Other columns take the table defaults, so dblAmount is 0 when the table was created by
      ' the CREATE above.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from tblLURegularCharge where strName = 'Payroll Processing (Weekly)' AND blnDeletable = 'false') = 0 " &
               " INSERT INTO [dbo].[tblLURegularCharge] (strName, blnDeletable, lngenmAmountType) VALUES " &
               "    ('Payroll Processing (Weekly)', 0, 3) "
      rcmd.CommandText = strQuery
      ' Same check and insert for the next frequency name. The check counts only rows with
      ' blnDeletable 0.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from tblLURegularCharge where strName = 'Payroll Processing (Two Weekly)' AND blnDeletable = 'false') = 0 " &
               " INSERT INTO [dbo].[tblLURegularCharge] (strName, blnDeletable, lngenmAmountType) VALUES " &
               "    ('Payroll Processing (Two Weekly)', 0, 3) "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from tblLURegularCharge where strName = 'Payroll Processing (Four Weekly)' AND blnDeletable = 'false') = 0 " &
               " INSERT INTO [dbo].[tblLURegularCharge] (strName, blnDeletable, lngenmAmountType) VALUES " &
               "    ('Payroll Processing (Four Weekly)', 0, 3) "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from tblLURegularCharge where strName = 'Payroll Processing (Quarterly)' AND blnDeletable = 'false') = 0 " &
               " INSERT INTO [dbo].[tblLURegularCharge] (strName, blnDeletable, lngenmAmountType) VALUES " &
               "    ('Payroll Processing (Quarterly)', 0, 3) "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from tblLURegularCharge where strName = 'Payroll Processing (Half Yearly)' AND blnDeletable = 'false') = 0 " &
               " INSERT INTO [dbo].[tblLURegularCharge] (strName, blnDeletable, lngenmAmountType) VALUES " &
               "    ('Payroll Processing (Half Yearly)', 0, 3) "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from tblLURegularCharge where strName = 'Payroll Processing (Annual)' AND blnDeletable = 'false') = 0 " &
               " INSERT INTO [dbo].[tblLURegularCharge] (strName, blnDeletable, lngenmAmountType) VALUES " &
               "    ('Payroll Processing (Annual)', 0, 3) "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from tblLURegularCharge where strName = 'BACS Charge' AND blnDeletable = 'false') = 0 " &
               " INSERT INTO [dbo].[tblLURegularCharge] (strName, blnDeletable, lngenmAmountType) VALUES " &
               "    ('BACS Charge', 0, 1) "
      rcmd.CommandText = strQuery
      ' BACS Charge and the three rows after it use amount type 1, not the 3 used for the
      ' processing rows.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from tblLURegularCharge where strName = 'Re-processing Fee' AND blnDeletable = 'false') = 0 " &
               " INSERT INTO [dbo].[tblLURegularCharge] (strName, blnDeletable, lngenmAmountType) VALUES " &
               "    ('Re-processing Fee', 0, 1) "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from tblLURegularCharge where strName = 'Postage' AND blnDeletable = 'false') = 0 " &
               " INSERT INTO [dbo].[tblLURegularCharge] (strName, blnDeletable, lngenmAmountType) VALUES " &
               "    ('Postage', 0, 1) "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from tblLURegularCharge where strName = 'Nil Returns' AND blnDeletable = 'false') = 0 " &
               " INSERT INTO [dbo].[tblLURegularCharge] (strName, blnDeletable, lngenmAmountType) VALUES " &
               "    ('Nil Returns', 0, 1) "
      rcmd.CommandText = strQuery
      ' Last of the seeded charge names. Of these, only the seven processing rows also match the
      ' DELETE patterns near the end of the routine.
      rcmd.ExecuteNonQuery()

      ' Each report row is inserted once, keyed on lngReportNumber. The quoted number is converted
      ' to the column's type for the comparison.
      strQuery = " if (select count(*) from tblReport where tblReport.lngReportNumber = '197') = 0" &
                  " INSERT INTO [dbo].[tblReport]" &
                  " ([lngReportNumber] " &
                  " ,[strReportName] " &
                  " ,[blnUserDefinableOffsets] " &
                  " ,[blnPayslipReport]" &
                  " ,[strPrinterName] " &
                  " ,[lngPaperSize] " &
                  " ,[lngPaperBin] " &
                  " ,[lngDuplex])" &
                  " VALUES" &
                  "     (197, 'SMP Forecast', 0, 0, '', 0,0,0) "
      ' The quoted '197' in the check is converted to the column's numeric type, so it matches the
      ' 197 inserted here. Columns not in the list take the table's defaults.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblReport where tblReport.lngReportNumber = '200') = 0" &
                  " INSERT INTO [dbo].[tblReport]" &
                  " ([lngReportNumber] " &
                  " ,[strReportName] " &
                  " ,[blnUserDefinableOffsets] " &
                  " ,[blnPayslipReport]" &
                  " ,[strPrinterName] " &
                  " ,[lngPaperSize] " &
                  " ,[lngPaperBin] " &
                  " ,[lngDuplex])" &
                  " VALUES" &
                  "     (200, 'EYU Report', 0, 0, '', 0,0,0) "
      rcmd.CommandText = strQuery
      ' Like the report above, this row is found again by its number on a rerun, so renaming the
      ' report does not lead to a second insert.
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblReport where tblReport.lngReportNumber = '201') = 0" &
                  " INSERT INTO [dbo].[tblReport]" &
                  " ([lngReportNumber] " &
                  " ,[strReportName] " &
                  " ,[blnUserDefinableOffsets] " &
                  " ,[blnPayslipReport]" &
                  " ,[strPrinterName] " &
                  " ,[lngPaperSize] " &
                  " ,[lngPaperBin] " &
                  " ,[lngDuplex])" &
                  " VALUES" &
                  "     (201, 'Irregular Payment Report', 0, 0, '', 0,0,0) "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblReport where tblReport.lngReportNumber = '202') = 0" &
                  " INSERT INTO [dbo].[tblReport]" &
                  " ([lngReportNumber] " &
                  " ,[strReportName] " &
                  " ,[blnUserDefinableOffsets] " &
                  " ,[blnPayslipReport]" &
                  " ,[strPrinterName] " &
                  " ,[lngPaperSize] " &
                  " ,[lngPaperBin] " &
                  " ,[lngDuplex])" &
                  " VALUES" &
                  "     (202, 'Enrolment Staging List', 0, 0, '', 0,0,0) "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblReport where tblReport.lngReportNumber = '203') = 0" &
                  " INSERT INTO [dbo].[tblReport]" &
                  " ([lngReportNumber] " &
                  " ,[strReportName] " &
                  " ,[blnUserDefinableOffsets] " &
                  " ,[blnPayslipReport]" &
                  " ,[strPrinterName] " &
                  " ,[lngPaperSize] " &
                  " ,[lngPaperBin] " &
                  " ,[lngDuplex])" &
                  " VALUES" &
                  "     (203, 'Enrolment Employee Assessment', 0, 0, '', 0,0,0) "
      rcmd.CommandText = strQuery
      ' Last of the five report inserts in this group, each keyed on its own number.
      rcmd.ExecuteNonQuery()

      ' Widens only a column of exactly 400 characters. The later nvarchar(800) step checks for a
      ' length below 800, so a column widened here to varchar(800) is left alone by it. For
      ' example, 400 becomes varchar(800) here and is then skipped, while 255 is skipped here and
      ' becomes nvarchar(800) later.
      strQuery = "if (select character_maximum_length from information_schema.columns where table_name = 'tblReportPayAnomaly' AND column_name = 'strAnomaly') = 400" &
            " ALTER TABLE tblReportPayAnomaly" &
            " ALTER COLUMN strAnomaly varchar(800)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' This status correction and the two after it run only when exactly one tblConfiguration row
      ' matches the older version test, the same test used for the tblInvoice drop. Each one
      ' covers a different pairing of lngTaxWM with pay frequency: 1 with 1 or 2, 2 with 3, and 4
      ' with 4. Only pay rows at status 1 whose employee's last status is 3 are changed.
      strQuery = "if (select count(*) from tblConfiguration where (substring(strVersion,6,1)  = '.' and substring(strVersion,4,2) < '66') OR (substring(strVersion,5,1)  = '.' and substring(strVersion,4,1) <= '9')) = 1 " &
                 " UPDATE tblPay" &
                 " SET lngPayStatus = 3" &
                 " FROM tblPay INNER JOIN" &
                 " tblEmployee ON tblPay.lngFKEmployee = tblEmployee.lngPKEmployee" &
                 " WHERE lngPayStatus <> lngLastPayStatus AND lngPayStatus <> 4 AND lngPayStatus = 1 AND tblEmployee.lngLastPayStatus = 3 AND tblPay.lngTaxWM = 1 AND tblEmployee.lngLastTaxWM = 1 AND ((tblEmployee.lngFKLUPayFrequency = 1 OR tblPay.lngFKLUPayFrequency = 1) OR (tblEmployee.lngFKLUPayFrequency = 2 OR tblPay.lngFKLUPayFrequency = 2))"
      ' The frequency test passes when either the employee or the pay row has frequency 1 or 2.
      ' For example, an employee on 1 with a pay row on 2 still qualifies, as long as both
      ' lngTaxWM values are 1.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from tblConfiguration where (substring(strVersion,6,1)  = '.' and substring(strVersion,4,2) < '66') OR (substring(strVersion,5,1)  = '.' and substring(strVersion,4,1) <= '9')) = 1 " &
                 " UPDATE tblPay" &
                 " SET lngPayStatus = 3" &
                 " FROM tblPay INNER JOIN" &
                 " tblEmployee ON tblPay.lngFKEmployee = tblEmployee.lngPKEmployee" &
                 " WHERE lngPayStatus <> lngLastPayStatus AND lngPayStatus <> 4 AND lngPayStatus = 1 AND tblEmployee.lngLastPayStatus = 3 AND tblPay.lngTaxWM = 2 AND tblEmployee.lngLastTaxWM = 2 AND (tblEmployee.lngFKLUPayFrequency = 3 OR tblPay.lngFKLUPayFrequency = 3)"
      ' Here only frequency 3 qualifies, on either the employee or the pay row, and both lngTaxWM
      ' values must be 2.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from tblConfiguration where (substring(strVersion,6,1)  = '.' and substring(strVersion,4,2) < '66') OR (substring(strVersion,5,1)  = '.' and substring(strVersion,4,1) <= '9')) = 1 " &
                 " UPDATE tblPay" &
                 " SET lngPayStatus = 3" &
                 " FROM tblPay INNER JOIN" &
                 " tblEmployee ON tblPay.lngFKEmployee = tblEmployee.lngPKEmployee" &
                 " WHERE lngPayStatus <> lngLastPayStatus AND lngPayStatus <> 4 AND lngPayStatus = 1 AND tblEmployee.lngLastPayStatus = 3 AND tblPay.lngTaxWM = 4 AND tblEmployee.lngLastTaxWM = 4 AND (tblEmployee.lngFKLUPayFrequency = 4 OR tblPay.lngFKLUPayFrequency = 4)"
      ' Frequency 4 on either side, with both lngTaxWM values 4. A pay row meeting none of the
      ' three pairings keeps status 1.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblInvoice' and column_name = 'lngFKCompany' ) = 0 " &
                     " ALTER TABLE [tblInvoice] " &
                     " ADD [lngFKCompany] [INT] DEFAULT 0 NOT NULL"
      ' Must come after the tblInvoice CREATE above, whose column list does not include
      ' lngFKCompany. On a table rebuilt in this run, the column is added to an empty table.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPay' and column_name = 'lngenmInvoiceStatus' ) = 0 " &
                     " ALTER TABLE [tblPay] " &
                     " ADD [lngenmInvoiceStatus] [INT] DEFAULT 0 NOT NULL"
      ' Every existing pay row starts with invoice status 0.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Deleting a tblInvoice row now also deletes its tblInvoiceItem rows. The constraint is
      ' checked against existing data, so any item whose lngFKInvoice has no matching
      ' lngPKInvoice, including the default 0, makes this ALTER fail. It also depends on the
      ' primary key on tblInvoice being in place.
      strQuery = "if (select count(*) from INFORMATION_SCHEMA.REFERENTIAL_CONSTRAINTS WHERE CONSTRAINT_NAME ='FK_Invoice_Cascade') = 0" &
                 " ALTER TABLE tblInvoiceItem" &
                 " ADD CONSTRAINT FK_Invoice_Cascade" &
                 " FOREIGN KEY (lngFKInvoice) REFERENCES dbo.tblInvoice(lngPKInvoice) ON DELETE CASCADE"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblInvoice' and column_name = 'strInvoicePrefix' ) = 0 " &
               " ALTER TABLE [tblInvoice] " &
               " ADD [strInvoicePrefix] [NVARCHAR](50) DEFAULT '' NOT NULL"
      ' Same type and empty-string default as the prefix column on tblCompany.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblInvoice' and column_name = 'strInvoiceSuffix' ) = 0 " &
                       " ALTER TABLE [tblInvoice] " &
                       " ADD [strInvoiceSuffix] [NVARCHAR](50) DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblExecutionLog' and column_name = 'lngPKExecutionLog') = 0 " &
               " CREATE TABLE [dbo].[tblExecutionLog](" &
       " [lngPKExecutionLog][INT] IDENTITY(1,1) NOT NULL, " &
       " [strExecutionCode] [NVARCHAR](50) NOT NULL DEFAULT ''," &
       " [dtmCreated] [DATETIME] NOT NULL DEFAULT 01/01/1900," &
       " [lngFKUser] [INT] NOT NULL DEFAULT 0," &
       ") ON [PRIMARY]"
      ' The marker checks further down read tblExecutionLog. This table must exist before the
      ' first of them, or that check fails with a missing-table error and the run stops.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblExecutionLog' and constraint_name = 'lngPKExecutionLog') = 0 " &
               " ALTER TABLE [dbo].[tblExecutionLog]" &
               " ADD CONSTRAINT lngPKExecutionLog PRIMARY KEY(lngPKExecutionLog)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblConfiguration' and column_name = 'lngenmUIStyle' ) = 0 " &
               " ALTER TABLE [tblConfiguration] " &
               " ADD [lngenmUIStyle] [INT] DEFAULT 0 NOT NULL"
      ' Every existing configuration row starts with UI style 0.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblEYU' and column_name = 'dblEePenContsPaidUnderNPA' ) = 0 " &
               " ALTER TABLE [tblEYU] " &
               " ADD [dblEePenContsPaidUnderNPA] [FLOAT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblEYU' and column_name = 'dblEePenContsNotPaidUnderNPA' ) = 0 " &
               " ALTER TABLE [tblEYU] " &
               " ADD [dblEePenContsNotPaidUnderNPA] [FLOAT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblLUActivityType' and column_name = 'lngenmDefaultAction' ) = 0 " &
               " ALTER TABLE [tblLUActivityType] " &
               " ADD [lngenmDefaultAction] [INT] DEFAULT 0 NOT NULL"
      ' Every existing activity type starts at 0 in this column until the marker-gated updates set
      ' it.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPensionFund' and column_name = 'lngenmEmployeeReferenceTypeForComms' ) = 0 " &
               " ALTER TABLE [tblPensionFund] " &
               " ADD [lngenmEmployeeReferenceTypeForComms] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblActivity' and column_name = 'lngenmDayOfWeek' ) = 0 " &
               " ALTER TABLE [tblActivity] " &
               " ADD [lngenmDayOfWeek] [INT] DEFAULT 0 NOT NULL"
      ' Six columns are added to tblActivity, each under its own check. Existing activities start
      ' at 0, at the base DATETIME value, or at '' depending on the type.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblActivity' and column_name = 'lngenmWeekInMonth' ) = 0 " &
               " ALTER TABLE [tblActivity] " &
               " ADD [lngenmWeekInMonth] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblActivity' and column_name = 'lngDayInMonth' ) = 0 " &
               " ALTER TABLE [tblActivity] " &
               " ADD [lngDayInMonth] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblActivity' and column_name = 'lngPayWM' ) = 0 " &
               " ALTER TABLE [tblActivity] " &
               " ADD [lngPayWM] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblActivity' and column_name = 'dtmPayslipDate' ) = 0 " &
               " ALTER TABLE [tblActivity] " &
               " ADD [dtmPayslipDate] [DATETIME] DEFAULT 01/01/1900 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblActivity' and column_name = 'strTaxYear' ) = 0 " &
               " ALTER TABLE [tblActivity] " &
               " ADD [strTaxYear] [NVARCHAR](10) DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      ' strTaxYear holds up to 10 characters and defaults to ''.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngenmMonthlyPayslipDateSetting' ) = 0 " &
               " ALTER TABLE [tblCompany] " &
               " ADD [lngenmMonthlyPayslipDateSetting] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      ' lngenmWeekInMonth and lngenmDayOfWeek are added to tblCompany with the same names, types
      ' and defaults as on tblActivity above. They are separate columns on separate tables.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngDayOfMonth' ) = 0 " &
               " ALTER TABLE [tblCompany] " &
               " ADD [lngDayOfMonth] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngenmWeekInMonth' ) = 0 " &
               " ALTER TABLE [tblCompany] " &
               " ADD [lngenmWeekInMonth] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngenmDayOfWeek' ) = 0 " &
               " ALTER TABLE [tblCompany] " &
               " ADD [lngenmDayOfWeek] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblActivityDetail' and column_name = 'lngenmProgress' ) = 0 " &
               " ALTER TABLE [tblActivityDetail] " &
               " ADD [lngenmProgress] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblBeneficiaryType' and column_name = 'blnPensionSync' ) = 0 " &
               " ALTER TABLE [tblBeneficiaryType] " &
               " ADD [blnPensionSync] [BIT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      ' Existing beneficiary types start with sync off. Later inserts and updates in this routine
      ' turn it on for particular names.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPensionFund' and column_name = 'blnPensionSyncScopeSubmitted' ) = 0 " &
               " ALTER TABLE [tblPensionFund] " &
               " ADD [blnPensionSyncScopeSubmitted] [BIT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' When strSubmissionFileName already exists it is resized to nvarchar(255). The next
      ' statement adds the column only when it is missing. Exactly one of the two steps applies to
      ' any database.
      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblNestTransaction' and column_name = 'strSubmissionFileName' ) = 1 " &
               " ALTER TABLE tblNestTransaction" &
               " ALTER COLUMN strSubmissionFileName nvarchar(255) "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblNestTransaction' and column_name = 'strSubmissionFileName' ) = 0 " &
                  " ALTER TABLE [tblNestTransaction] " &
                  " ADD [strSubmissionFileName] [NVARCHAR](255) DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'strAutoEnrolmentNotes' ) = 0 " &
               " ALTER TABLE [tblCompany] " &
               " ADD [strAutoEnrolmentNotes] [NTEXT] DEFAULT '' NOT NULL"
      ' NTEXT with a default of '' means existing company rows start with empty text, not NULL.
      rcmd.CommandText = strQuery
      ' NTEXT cannot be compared with = in T-SQL, so any later filter on these text columns needs
      ' LIKE or a cast to another type.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPayNI' and column_name = 'dblSecT2UEL' ) = 0 " &
               " ALTER TABLE [tblPayNI] " &
               " ADD [dblSecT2UEL] [FLOAT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      ' Two FLOAT columns are added to tblPayNI under separate checks. Existing pay rows start at
      ' 0 in both.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPayNI' and column_name = 'dblBFSecT2UEL' ) = 0 " &
               " ALTER TABLE [tblPayNI] " &
               " ADD [dblBFSecT2UEL] [FLOAT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblEmployee' and column_name = 'dtmApprenticeshipEndDate' ) = 0 " &
               " ALTER TABLE [tblEmployee] " &
               " ADD [dtmApprenticeshipEndDate] [DATETIME] DEFAULT 01/01/1900 NOT NULL"
      rcmd.CommandText = strQuery
      ' Existing employees get the base DATETIME value, from the integer-division default, in this
      ' new date column.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngenmPayPeriodPRPType' ) = 0 " &
               " ALTER TABLE [tblCompany] " &
               " ADD [lngenmPayPeriodPRPType] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'strAutoEnrolmentLetter' ) = 0 " &
               " ALTER TABLE [tblCompany] " &
               " ADD [strAutoEnrolmentLetter] [NTEXT] DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'strAutoEnrolmentInsert' ) = 0 " &
               " ALTER TABLE [tblCompany] " &
               " ADD [strAutoEnrolmentInsert] [NTEXT] DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'strNonEnrolmentLetter' ) = 0 " &
               " ALTER TABLE [tblCompany] " &
               " ADD [strNonEnrolmentLetter] [NTEXT] DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'strPostponementLetter' ) = 0 " &
               " ALTER TABLE [tblCompany] " &
               " ADD [strPostponementLetter] [NTEXT] DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblDefaultCompany' and column_name = 'strAutoEnrolmentLetter' ) = 0 " &
               " ALTER TABLE [tblDefaultCompany] " &
               " ADD [strAutoEnrolmentLetter] [NTEXT] DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      ' tblDefaultCompany gets this column just before the default text is written into it. The
      ' UPDATE below would fail if the column were added after it.
      rcmd.ExecuteNonQuery()

      ' Fills the default letter only while no '#db_tblDefaultCompany1' marker exists in
      ' tblExecutionLog, so later edits to the letter survive a rerun. The UPDATE has no WHERE
      ' clause and writes to every tblDefaultCompany row. In the text, '' is an apostrophe escaped
      ' for T-SQL and "" is a quote escaped for VB, so any edit must keep both doublings.
      ' Bracketed tokens are stored as literal text.
      strQuery = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#db_tblDefaultCompany1' ) = 0" &
          " UPDATE [tblDefaultCompany]" &
          " SET [strAutoEnrolmentLetter] = '<DIV STYLE=""text-align:Left;font-family:Segoe UI;font-style:normal;font-weight:normal;font-size:12;color:#000000;""><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeTitle] [EmployeeForename] [EmployeeSurname]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress1]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress2]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress3]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress4]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeePostCode]</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[DateLetterGenerated]</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[CompanyName]''s pension scheme - A change in the law that affects you</SPAN></SPAN></P><P /><P /><P /><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>Dear [EmployeeForename]</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>To help people save more for their retirement, all employers are now required by law to provide a workplace pension scheme for certain staff and pay money into it. We therefore enrolled you or will enrol you on [EnrolmentDate] into our pension scheme in this pay period because you met all of the following criteria:</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You earn over £[AutoEnrolmentTriggerWeekly] per week (or £[AutoEnrolmentTriggerMonthly] per month)</SPAN></SPAN></P><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You are aged 22 or over and </SPAN></SPAN></P><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You are under state pension age. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You can opt out of the pension scheme if you want to, but if you stay in you will have your own personal pension when you retire. Your pension will belong to you, even if you leave us in the future. Both you and we will pay contributions into it every pay period, and the government will also contribute through tax relief.</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>The enclosed information will tell you everything you need to know about automatic enrolment. You will also receive a starter pack of information from the pension scheme. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:segoe;margin:0 0 0 0;""><SPAN STYLE=""font-family:Microsoft Sans Serif;font-size:14.666666666666666;""><SPAN>Yours sincerely,</SPAN></SPAN></P><P /></DIV>'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblDefaultCompany' and column_name = 'strAutoEnrolmentInsert' ) = 0 " &
               " ALTER TABLE [tblDefaultCompany] " &
               " ADD [strAutoEnrolmentInsert] [NTEXT] DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Uses the same marker as the other default letters. It must stay ahead of the marker insert
      ' further down, or it never runs.
      strQuery = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#db_tblDefaultCompany1' ) = 0" &
        " UPDATE [tblDefaultCompany]" &
        " SET [strAutoEnrolmentInsert] = '<DIV STYLE=""text-align:Left;font-family:Segoe UI;font-style:normal;font-weight:normal;font-size:12;color:#000000;""><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN STYLE=""font-family:Segoe UI;font-weight:bold;font-size:16;""><SPAN>Your workplace pension questions answered </SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>Why have I been put into a pension scheme?</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- All employers now have to put their workers into a pension scheme if they earn over [AutoEnrolmentTriggerAnnual] per year, are aged 22 or over and are under state pension age. This is the law, because the government wants to get more people to have another income in addition to the state pension when they retire.</SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>What if I don''t want to join the scheme?</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- If you don''t want to join the scheme, you need to ask to leave it. You can choose to leave the scheme in the one month period starting on either the date of this letter or the date you were put in, whichever is the latest. You do this by completing the form available from our pension provider, [PensionProviderName] and following their instructions.</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- You will need to sign the form, or if you send it electronically it will need to include confirmation that you are submitting it personally. </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- The pension provider will also be able to tell you when the one month period started, if you aren''t sure. </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- If you leave the scheme during this period any money you have already paid into your pension will be refunded and you won''t have become a member of the scheme on this occasion. </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- If you want to stop paying into your pension after the end of this one month period you can. The money you have already put in may be refunded but this will depend on the pension scheme we are using and how long you have been paying into it.</SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>What if I ask to leave the scheme but then change my mind in the future?</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- You can ask to rejoin the scheme by contacting us in writing by sending a letter which has to be signed by you. Or if you send it electronically, it has to contain the phrase, ''I confirm I personally submitted this notice to join a workplace pension scheme.'' </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- If you earn more than £[AutoEnrolmentTriggerWeekly] a week (£[AutoEnrolmentTriggerMonthly] a month) we will pay into the pension scheme as well. </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- You can only re-join once in any 12 month period.</SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>If I ask to leave the scheme, what happens after that?</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- Anyone who asks to leave, or stops paying into, the scheme will be put back into it at a later date (usually every three years if they meet certain criteria). This is because your circumstances may have changed and it may be the right time for you to start saving. We will contact you when this happens and you can ask to leave the scheme.</SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>If I want to stay in the scheme do I have to pay in? </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- You will pay in [AutoEnrolmentEEPercentage]% of your earnings each pay period. This will be taken directly from your pay and may include tax relief from the government. We will also pay in [AutoEnrolmentERPercentage]% of your earnings each pay period. Therefore, the total amount put into your pension pot will be 2% of your earnings.</SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>Will this amount change? </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>- As the money you pay in is a percentage of your pay, the amounts will automatically go up or down if your earnings do. Also, we are going to increase the percentage being paid into your pension over the next few years in line with the government''s minimum standards. From *6 April 2018 you will pay 3% of your earnings each pay period and we will pay 2%. And then from *6 April 2019, you will pay 5% and we will pay 3%. (* Subject to Parliament approval)</SPAN></SPAN></P></DIV>'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblDefaultCompany' and column_name = 'strNonEnrolmentLetter' ) = 0 " &
               " ALTER TABLE [tblDefaultCompany] " &
               " ADD [strNonEnrolmentLetter] [NTEXT] DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Uses the same marker as the other default letters. It must stay ahead of the marker insert
      ' further down, or it never runs.
      strQuery = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#db_tblDefaultCompany1' ) = 0" &
              " UPDATE [tblDefaultCompany]" &
              " SET [strNonEnrolmentLetter] = '<DIV STYLE=""text-align:Left;font-family:Segoe UI;font-style:normal;font-weight:normal;font-size:12;color:#000000;""><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeTitle] [EmployeeForename] [EmployeeSurname]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress1]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress2]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress3]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress4]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeePostCode]</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[DateLetterGenerated]</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[CompanyName]''s pension scheme - A change in the law that affects you </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>Dear [EmployeeForename] </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>To help people save more for their retirement, all employers are now required by law to provide a workplace pension scheme for certain staff and pay money into it. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>We must enrol any of our staff who meet all of the following criteria: </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You earn over £[AutoEnrolmentTriggerWeekly] per week (or £[AutoEnrolmentTriggerMonthly] per month)</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You are aged 22 or over and </SPAN></SPAN></P><UL STYLE=""margin:0 0 0 0;padding:0 0 0 0;""><LI STYLE=""margin:0 0 0 24;""><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You are under state pension age. </SPAN></SPAN></P></LI></UL><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>Because you did not meet these criteria, you have not become a member of the scheme automatically, but you can ask to join it if you want to. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>If you do join, each month you will put money into the pension directly from your pay and the government will also contribute through tax relief. If you earn over £[AutoEnrolmentLowerThresholdWeekly] a week (or £[AutoEnrolmentLowerThresholdMonthly] a month), the minimum amount you will put into the scheme each pay period will be 1% of your earnings. If you earn over £[AutoEnrolmentLowerThresholdWeekly] when you ask to join, we will also contribute to the pension scheme on your behalf. If you earn less than £[AutoEnrolmentLowerThresholdWeekly] a week we are not obliged to contribute to the scheme as well. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>If you want to join the pension scheme, tell us in writing by sending a letter which has to be signed by you. Or if you send it electronically, please include the phrase, ''I confirm I personally submitted this notice to join a workplace pension scheme.'' In the future if you earn more than £[AutoEnrolmentTriggerWeekly] per week (or £[AutoEnrolmentTriggerMonthly] per month) or turn 22, and you have not joined the scheme, we will automatically enrol you and tell you we have done this. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>Yours sincerely,</SPAN></SPAN></P></DIV>'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblDefaultCompany' and column_name = 'strPostponementLetter' ) = 0 " &
               " ALTER TABLE [tblDefaultCompany] " &
               " ADD [strPostponementLetter] [NTEXT] DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Uses the same marker as the other default letters. It must stay ahead of the marker insert
      ' further down, or it never runs.
      strQuery = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#db_tblDefaultCompany1' ) = 0" &
        " UPDATE [tblDefaultCompany]" &
        " SET [strPostponementLetter] = '<DIV STYLE=""text-align:Left;font-family:Segoe UI;font-style:normal;font-weight:normal;font-size:12;color:#000000;""><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeTitle] [EmployeeForename] [EmployeeSurname]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress1]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress2]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress3]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeeAddress4]</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[EmployeePostCode]</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[DateLetterGenerated]</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>[CompanyName]''s pension scheme - A change in the law that affects you </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>Dear [EmployeeForename] </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>To help people save more for their retirement, all employers are now required by law to provide a workplace pension scheme for certain staff and pay money into it. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>We must enrol any of our staff who meet all of the following criteria: </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You earn over £[AutoEnrolmentTriggerWeekly] per week (or £[AutoEnrolmentTriggerMonthly] per month)</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You are aged 22 or over and </SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You are under state pension age.</SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>If you meet these criteria on [DeferralDate] you will be automatically enrolled into our workplace pension scheme. We will write to you again if this happens. </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>You can join the scheme before this date if you wish (see How to join below). If you don''t meet the criteria, you won''t become a member of the scheme automatically but if in the future you earn more than £[AutoEnrolmentTriggerWeekly] per week (or £[AutoEnrolmentTriggerMonthly] per month), or turn 22, we will enrol you into the scheme and let you know. If you don''t meet the criteria you can also ask to join the scheme now or in the future. If you ask to join you will put money into the pension each month directly from your pay, and the government will also contribute through tax relief. If you earn over £[AutoEnrolmentLowerThresholdWeekly] a week (or £[AutoEnrolmentLowerThresholdMonthly] a month), when you ask to join, the minimum amount you will put into the scheme will be 1% of your earnings. We will also contribute to the pension on your behalf. If you earn less than £[AutoEnrolmentLowerThresholdWeekly] a week when you ask to join we are not obliged to contribute. </SPAN></SPAN></P><P /><P /><P STYLE=""font-size:16;margin:0 0 0 0;""><SPAN STYLE=""font-weight:bold;""><SPAN>How to join</SPAN></SPAN></P><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>To join the scheme, now or in the future, tell us in writing by sending a letter which has to be signed by you. Or if you send us an email, please include the phrase, ''I confirm I personally submitted this notice to join a workplace pension scheme.'' </SPAN></SPAN></P><P /><P /><P STYLE=""font-family:microsoft sans serif;font-size:14.666666666666666;margin:0 0 0 0;""><SPAN><SPAN>Yours sincerely,</SPAN></SPAN></P></DIV>'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Writes the marker only after all four letter updates above, so those updates run once per
      ' database. If the run fails before this line, all four letters are written again on the
      ' next run. The VALUES list has no column names, so it depends on the column order
      ' strExecutionCode, dtmCreated, lngFKUser, with the identity column skipped.
      strQuery = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#db_tblDefaultCompany1' ) = 0" &
            " INSERT INTO tblExecutionLog VALUES" &
            " ('#db_tblDefaultCompany1', GETDATE(), 0)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'strAutoEnrolmentLetter' ) = 0 " &
               " ALTER TABLE [tblCompany] " &
               " ADD [strAutoEnrolmentLetter] [NTEXT] DEFAULT '' NOT NULL"
      ' These four checks repeat the ones higher up for the same tblCompany columns. On any run
      ' where those ran, the count here is 1 and nothing happens.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'strAutoEnrolmentInsert' ) = 0 " &
               " ALTER TABLE [tblCompany] " &
               " ADD [strAutoEnrolmentInsert] [NTEXT] DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'strNonEnrolmentLetter' ) = 0 " &
               " ALTER TABLE [tblCompany] " &
               " ADD [strNonEnrolmentLetter] [NTEXT] DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'strPostponementLetter' ) = 0 " &
               " ALTER TABLE [tblCompany] " &
               " ADD [strPostponementLetter] [NTEXT] DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblReport' and column_name = 'strReportFileName' ) = 0 " &
               " ALTER TABLE [tblReport] " &
               " ADD [strReportFileName] [NVARCHAR](100) DEFAULT '' NOT NULL"
      ' The report insert near the end of the routine names strReportFileName and strQueryName, so
      ' these columns must be added before it runs.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblReport' and column_name = 'strQueryName' ) = 0 " &
               " ALTER TABLE [tblReport] " &
               " ADD [strQueryName] [NVARCHAR](100) DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblReport' and column_name = 'strReportDescription' ) = 0 " &
         " ALTER TABLE [tblReport] " &
         " ADD [strReportDescription] [NVARCHAR](500) DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblReport' and column_name = 'strWidth' ) = 0 " &
          " ALTER TABLE [tblReport] " &
          " ADD [strWidth] [NVARCHAR](10) DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      ' The four position columns are text, NVARCHAR(10), not numbers. The report insert further
      ' down passes the integer 0 for each, which SQL Server stores as the text '0'.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblReport' and column_name = 'strHeight' ) = 0 " &
           " ALTER TABLE [tblReport] " &
           " ADD [strHeight] [NVARCHAR](10) DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblReport' and column_name = 'strLeft' ) = 0 " &
           " ALTER TABLE [tblReport] " &
           " ADD [strLeft] [NVARCHAR](10) DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblReport' and column_name = 'strTop' ) = 0 " &
           " ALTER TABLE [tblReport] " &
           " ADD [strTop] [NVARCHAR](10) DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblPerson' and column_name = 'lngPKPerson') = 0 " &
           " CREATE TABLE [dbo].[tblPerson](" &
           " [lngPKPerson][INT] IDENTITY(1,1) NOT NULL, " &
           " [lngFKCompany] [INT] NOT NULL DEFAULT 0," &
           " [lngFKLUTitle] [INT] NOT NULL DEFAULT 0," &
           " [strForenames] [NVARCHAR](50) NOT NULL DEFAULT ''," &
           " [strSurname] [NVARCHAR](50) NOT NULL DEFAULT ''," &
           " [strAddress1] [NVARCHAR](50) NOT NULL DEFAULT ''," &
           " [strAddress2] [NVARCHAR](50) NOT NULL DEFAULT ''," &
           " [strAddress3] [NVARCHAR](50) NOT NULL DEFAULT ''," &
           " [strAddress4] [NVARCHAR](50) NOT NULL DEFAULT ''," &
           " [strPostCode] [NVARCHAR](9) NOT NULL DEFAULT ''," &
           " [strCountry] [NVARCHAR](50) NOT NULL DEFAULT ''," &
           " [strTelephoneNumber] [NVARCHAR](20) NOT NULL DEFAULT ''," &
           " [strMobileNumber] [NVARCHAR](20) NOT NULL DEFAULT ''," &
           " [strHomeEmailAddress] [NVARCHAR](255) NOT NULL DEFAULT ''," &
           " [strWorkEmailAddress] [NVARCHAR](255) NOT NULL DEFAULT ''," &
           ") ON [PRIMARY]"
      ' strPostCode takes 9 characters and each email column 255. A longer value fails on insert
      ' with a truncation error.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblPerson' and constraint_name = 'lngPKPerson') = 0 " &
        " ALTER TABLE [dbo].[tblPerson]" &
        " ADD CONSTRAINT lngPKPerson PRIMARY KEY(lngPKPerson)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Created with the same two-step pattern: the table is created if missing, then its primary
      ' key is added if missing.
      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblContactType' and column_name = 'lngPKContactType') = 0 " &
        " CREATE TABLE [dbo].[tblContactType](" &
        " [lngPKContactType][INT] IDENTITY(1,1) NOT NULL, " &
        " [lngFKContact] [INT] NOT NULL DEFAULT 0," &
        " [lngenmContactType] [INT] NOT NULL DEFAULT 0," &
        ") ON [PRIMARY]"
      rcmd.CommandText = strQuery
      ' Two INT columns with default 0, plus the IDENTITY key that SQL Server fills.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblContactType' and constraint_name = 'lngPKContactType') = 0 " &
        " ALTER TABLE [dbo].[tblContactType]" &
        " ADD CONSTRAINT lngPKContactType PRIMARY KEY(lngPKContactType)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblEmployee' and column_name = 'strAutoEnrolmentNotes' ) = 0 " &
               " ALTER TABLE [tblEmployee] " &
               " ADD [strAutoEnrolmentNotes] [NTEXT] DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      ' Each existing employee gets '' in this NTEXT column, not NULL.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPensionSyncTransaction' and column_name = 'lngFKLUPayFrequency' ) = 0 " &
               " ALTER TABLE [tblPensionSyncTransaction] " &
               " ADD [lngFKLUPayFrequency] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      ' Three columns are added to tblPensionSyncTransaction under separate checks. Existing rows
      ' start at 0 or ''.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPensionSyncTransaction' and column_name = 'lngenmMessageType' ) = 0 " &
               " ALTER TABLE [tblPensionSyncTransaction] " &
               " ADD [lngenmMessageType] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPensionSyncTransaction' and column_name = 'strXMLPath' ) = 0 " &
               " ALTER TABLE [tblPensionSyncTransaction] " &
               " ADD [strXMLPath] [NVARCHAR](255) DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblEmployee' and column_name = 'blnNoPostponement' ) = 0 " &
               " ALTER TABLE [tblEmployee] " &
               " ADD [blnNoPostponement] [BIT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblBeneficiaryType where strBeneficiaryType = 'Standard Life') = 0" & _
        " INSERT INTO [dbo].[tblBeneficiaryType] (strBeneficiaryType) VALUES " & _
        "    ('Standard Life') "
      ' The type row is added with only its name, so blnPensionSync takes its default of 0. Its
      ' key comes from the table's identity.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' The beneficiary type key is written as a literal 5, not looked up. It matches only when
      ' the type rows were created with those keys.
      strQuery = " if (select count(*) from tblBeneficiary where strBeneficiary = 'Standard Life') = 0" &
        " INSERT INTO[dbo].[tblBeneficiary] " &
        "([lngFKBankAccount] ,[blnPensions],[strBeneficiary],[strAddress1],[strAddress2],[strAddress3],[strAddress4],[strPostcode],[strPhoneNumber],[strEmail],[blnDefaultRecord],[strNOWScheme],[strNOWSchemeCategory],[strNOWPayPointCode],[strNOWEmployerIdentifier],[strNOWSchemeIndicator],[strNESTEmployerRef],[lngFKBeneficiaryType],[lngWPKBeneficiary],[lngenmPortalRowStatus],[blnLocked])  " &
        " VALUES    " &
        " (1,1,'Standard Life','Dundas House','20 Brandon Street','Edinburgh','','EH3 5PP','0800 634 7479','',0,'','','','','','',5,0,0,1) "
      ' Every column is named in the insert. The check counts rows with this name, so a row
      ' renamed by a user leads to a second insert on the next run.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblBeneficiaryType where strBeneficiaryType = 'Scottish Widows') = 0" & _
        " INSERT INTO [dbo].[tblBeneficiaryType] (strBeneficiaryType) VALUES " & _
        "    ('Scottish Widows') "
      rcmd.CommandText = strQuery
      ' This type is also added with sync left at 0, unlike the two type inserts further down that
      ' give blnPensionSync as 1.
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblBeneficiary where strBeneficiary = 'Scottish Widows') = 0" &
        " INSERT INTO[dbo].[tblBeneficiary] " &
        "([lngFKBankAccount] ,[blnPensions],[strBeneficiary],[strAddress1],[strAddress2],[strAddress3],[strAddress4],[strPostcode],[strPhoneNumber],[strEmail],[blnDefaultRecord],[strNOWScheme],[strNOWSchemeCategory],[strNOWPayPointCode],[strNOWEmployerIdentifier],[strNOWSchemeIndicator],[strNESTEmployerRef],[lngFKBeneficiaryType],[lngWPKBeneficiary],[lngenmPortalRowStatus],[blnLocked])  " &
        " VALUES    " &
        " (1,1,'Scottish Widows','PO Box 17036','69 Morrison Street','Edinburgh','','EH3 8YF','0131 655 6000','',0,'','','','','','',6,0,0,1) "
      ' Type key 6 is written as a literal. On a later run, the name lookup near the top of the
      ' routine replaces it with the key of the type row of that name, if one exists.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblBeneficiary where strBeneficiary = 'Legal & General') = 0" &
      " INSERT INTO[dbo].[tblBeneficiary] " &
      "([lngFKBankAccount] ,[blnPensions],[strBeneficiary],[strAddress1],[strAddress2],[strAddress3],[strAddress4],[strPostcode],[strPhoneNumber],[strEmail],[blnDefaultRecord],[strNOWScheme],[strNOWSchemeCategory],[strNOWPayPointCode],[strNOWEmployerIdentifier],[strNOWSchemeIndicator],[strNESTEmployerRef],[lngFKBeneficiaryType],[lngWPKBeneficiary],[lngenmPortalRowStatus],[blnLocked])  " &
      " VALUES    " &
      " (1,1,'Legal & General','City Park','The Droveway','Hove','East Sussex','BN3 7PY','0345 993 2584','',0,'','','','','','',7,0,0,1) "
      ' Type key 7 is written as a literal. As above, the name lookup near the top replaces it on
      ' a later run.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' blnPensionSync is added further up, and that must stay ahead of this insert.
      strQuery = " if (select count(*) from tblBeneficiaryType where strBeneficiaryType = 'Legal & General') = 0" & _
        " INSERT INTO [dbo].[tblBeneficiaryType] (strBeneficiaryType, blnPensionSync) VALUES " & _
        "    ('Legal & General', 1) "
      ' This insert names blnPensionSync and sets it to 1. Types inserted earlier by name alone
      ' keep the default of 0.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' The '' inside the name is an escaped apostrophe in T-SQL. Only rows still at 0 are
      ' updated.
      strQuery = "UPDATE tblBeneficiaryType SET blnPensionSync = 1 WHERE blnPensionSync = 0 AND strBeneficiaryType = 'People''s Pension'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'dtmLastSyncedWithPensionProvider' ) = 0 " &
                " ALTER TABLE [tblCompany] " &
                " ADD [dtmLastSyncedWithPensionProvider] [DATETIME] DEFAULT 01/01/1900 NOT NULL"
      rcmd.CommandText = strQuery
      ' Existing companies get the base DATETIME value in this column.
      rcmd.ExecuteNonQuery()

      ' Moves only default end dates that still hold the old value, so a rerun, or a value the
      ' user has already changed, is left alone.
      strQuery = "if (select count(*) from tblConfiguration where substring(strVersion,6,1)  = '.' and substring(strVersion,4,2) < '32') > 0" &
           " UPDATE tblDefaultCompany SET dtmFirstWeeklyPayPeriodEndDate = '2016-04-08 00:00:00.000'" &
           " WHERE dtmFirstWeeklyPayPeriodEndDate = '2016-04-15 00:00:00.000'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from tblConfiguration where substring(strVersion,6,1)  = '.' and substring(strVersion,4,2) < '32' ) > 0" &
           " UPDATE tblDefaultCompany SET [dtmFirstTwoWeeklyPayPeriodEndDate] = '2016-04-15 00:00:00.000'" &
           " WHERE [dtmFirstTwoWeeklyPayPeriodEndDate] = '2016-04-29 00:00:00.000'"
      ' Each of the three end dates is moved only from its own old value. The three statements do
      ' not depend on one another.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from tblConfiguration where substring(strVersion,6,1)  = '.' and substring(strVersion,4,2) < '32') > 0" &
           " UPDATE tblDefaultCompany SET [dtmFirstFourWeeklyPayPeriodEndDate] = '2016-04-29 00:00:00.000'" &
           " WHERE [dtmFirstFourWeeklyPayPeriodEndDate] = '2015-05-01 00:00:00.000'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Adds the variant row only while no row of lngVariantType 3 exists. All columns are given
      ' explicitly.
      strQuery = " if (select count(*) from tblVariant where lngVariantType = 3) = 0" & _
        " INSERT INTO [dbo].[tblVariant] ([lngVariantType], [strApplicationTitle],[blnEnableVPLink],[strVPFileLocation],[blnVPImportLocked],[blnBatchImportLocked], [strBatchLockedUser],[strBatchPath],[strImportFilePath],[strPaySSFilePath],[strCSVEmployeeImportPath],[strCSVCompanyExportPath],[strCompanyName],[strTelephoneNumber], [strRenewWebsite],[strOrderformWebsite],[strBulletinWebsite])" & _
        " VALUES (3, 'Pastel Payroll',0,'',0,0,'','','','','','','','','','','') "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'dtmReEnrolmentDate' ) = 0 " &
              " ALTER TABLE [tblCompany] " &
              " ADD [dtmReEnrolmentDate] [DATETIME] DEFAULT 01/01/1900 NOT NULL"
      rcmd.CommandText = strQuery
      ' Companies already in the table get the base DATETIME value here.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'strCompaniesHouseNumber' ) = 0 " &
              " ALTER TABLE [tblCompany] " &
              " ADD [strCompaniesHouseNumber] [NVARCHAR](10) DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'strPensionsRegulatorLetterCode' ) = 0 " &
              " ALTER TABLE [tblCompany] " &
              " ADD [strPensionsRegulatorLetterCode] [NVARCHAR](10) DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Two BIT settings on tblCompany that start at 0 for every existing company.
      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'blnCompanyAutoEnrolmentSettingsSelected' ) = 0 " &
              " ALTER TABLE [tblCompany] " &
              " ADD [blnCompanyAutoEnrolmentSettingsSelected] [BIT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'blnQualifyingEarningsConfigured' ) = 0 " &
              " ALTER TABLE [tblCompany] " &
              " ADD [blnQualifyingEarningsConfigured] [BIT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Declared inside the Try, so it exists only within this block.
      Dim intLUAEOIssuingBodyID As Integer
      ' Starts at 0. The lookup result then replaces it.
      intLUAEOIssuingBodyID = 0
      strQuery = "select lngPKLUAEOIssuingBody" &
        " from tblLUAEOIssuingBody" &
        " where strAEOIssuingBody = 'HMRC'"
      ' The same command object runs this SELECT. ExecuteScalar returns the first column of the
      ' first row, so if several rows carry that name, one of them is used.
      rcmd.CommandText = strQuery
      ' ExecuteScalar returns Nothing when no 'HMRC' row exists, and Convert.ToInt32 turns Nothing
      ' into 0. The rule below is then inserted with issuing body 0 rather than raising an error.
      intLUAEOIssuingBodyID = Convert.ToInt32(rcmd.ExecuteScalar())

      ' The id is an Integer, so putting it straight into the SQL text yields a plain number.
      strQuery = " if (select count(*) from tblLUAEO where tblLUAEO.strDescription = 'DEA - Higher Rate Percentage') = 0" & _
        " INSERT INTO[dbo].[tblLUAEO] ( [lngSortOrder], [lngFKLUAEOIssuingBody], [strDescription], [blnCFDeficit])  " & _
        " VALUES (17, " & intLUAEOIssuingBodyID.ToString & ", 'DEA - Higher Rate Percentage', 0) "
      ' The check is on the description alone. An existing row with that description keeps
      ' whatever issuing body and sort order it already has.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Weekly bands run end to end with 0.01 gaps. For example, weekly earnings of 300 fall in
      ' the 270.01-375 band at 22%. Existence is checked on frequency, percentage and lngAEOType,
      ' not on the limits, so changing a limit here does not update a row that is already in the
      ' table.
      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Weekly' and lngDeductionPercentage = 5 and lngAEOType = 7) = 0" &
        " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
        " VALUES ('Weekly', 0, 100, 0, 5, 0, 7) "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Weekly' and lngDeductionPercentage = 6 and lngAEOType = 7) = 0" &
  " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
  " VALUES ('Weekly', 100.01, 160, 0, 6, 0, 7) "
      ' Second weekly band, 100.01 to 160 at 6%. Earnings of 150 fall here.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Weekly' and lngDeductionPercentage = 10 and lngAEOType = 7) = 0" &
  " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
  " VALUES ('Weekly', 160.01, 220, 0, 10, 0, 7) "
      ' 160.01 to 220 at 10%. For example, 200 falls here.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Weekly' and lngDeductionPercentage = 14 and lngAEOType = 7) = 0" &
  " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
  " VALUES ('Weekly', 220.01, 270, 0, 14, 0, 7) "
      ' 220.01 to 270 at 14%. For example, 250 falls here.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Weekly' and lngDeductionPercentage = 22 and lngAEOType = 7) = 0" &
  " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
  " VALUES ('Weekly', 270.01, 375, 0, 22, 0, 7) "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Weekly' and lngDeductionPercentage = 30 and lngAEOType = 7) = 0" &
  " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
  " VALUES ('Weekly', 375.01, 520, 0, 30, 0, 7) "
      ' 375.01 to 520 at 30%. For example, 400 falls here.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Weekly' and lngDeductionPercentage = 40 and lngAEOType = 7) = 0" &
  " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
  " VALUES ('Weekly', 520.01, 1000000001, 0, 40, 0, 7) "
      ' Top weekly band, at 40% from 520.01. Its upper limit is set far above the others, so all
      ' higher earnings fall here. The check ignores limits, so on a rerun this row is found again
      ' by its 40%.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Monthly bands follow the same pattern as the weekly ones. For example, 1000 falls in the
      ' 950.01-1160 band at 14%.
      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Monthly' and lngDeductionPercentage = 5 and lngAEOType = 7) = 0" &
        " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
        " VALUES ('Monthly', 0, 430, 0, 5, 0, 7) "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Monthly' and lngDeductionPercentage = 6 and lngAEOType = 7) = 0" &
  " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
  " VALUES ('Monthly', 430.01, 690, 0, 6, 0, 7) "
      ' 430.01 to 690 at 6%. For example, 600 falls here.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Monthly' and lngDeductionPercentage = 10 and lngAEOType = 7) = 0" &
  " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
  " VALUES ('Monthly', 690.01, 950, 0, 10, 0, 7) "
      ' 690.01 to 950 at 10%. For example, 800 falls here.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Monthly' and lngDeductionPercentage = 14 and lngAEOType = 7) = 0" &
  " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
  " VALUES ('Monthly', 950.01, 1160, 0, 14, 0, 7) "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Monthly' and lngDeductionPercentage = 22 and lngAEOType = 7) = 0" &
  " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
  " VALUES ('Monthly', 1160.01, 1615, 0, 22, 0, 7) "
      ' 1160.01 to 1615 at 22%. For example, 1500 falls here.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Monthly' and lngDeductionPercentage = 30 and lngAEOType = 7) = 0" &
  " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
  " VALUES ('Monthly', 1615.01, 2240, 0, 30, 0, 7) "
      ' 1615.01 to 2240 at 30%. For example, 2000 falls here.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Monthly' and lngDeductionPercentage = 40 and lngAEOType = 7) = 0" &
  " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
  " VALUES ('Monthly', 2240.01, 1000000002, 0, 40, 0, 7) "
      ' Top monthly band, at 40% from 2240.01. Its upper limit is set far above the rest, so all
      ' higher monthly earnings fall here.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Daily rows all have a lower limit of 0 and a fixed dblDeductionAmount, and are found again
      ' by their upper limit. The check and the insert use the same literal, so the FLOAT equality
      ' matches the stored row on a rerun.
      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Daily' and dblUpperEarnings = 15 and lngAEOType = 7) = 0" &
        " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
        " VALUES ('Daily', 0, 15, 0, 0, 0, 7) "
      ' Daily rows give a fixed amount rather than a percentage: lngDeductionPercentage is 0 and
      ' dblDeductionAmount holds the figure. This first row's amount is 0.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Daily' and dblUpperEarnings = 15.01 and lngAEOType = 7) = 0" &
  " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
  " VALUES ('Daily', 0, 15.01, 23, 0, 0, 7) "
      ' Every daily row has a lower limit of 0, not the previous row's upper limit. A value such
      ' as 20 is therefore within the limits of every daily row from 23.01 upward.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Daily' and dblUpperEarnings = 23.01 and lngAEOType = 7) = 0" &
  " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
  " VALUES ('Daily', 0, 23.01, 32, 0, 0, 7) "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Daily' and dblUpperEarnings = 32.01 and lngAEOType = 7) = 0" &
  " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
  " VALUES ('Daily', 0, 32.01, 39, 0, 0, 7) "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Daily' and dblUpperEarnings = 39.01 and lngAEOType = 7) = 0" &
  " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
  " VALUES ('Daily', 0, 39.01, 54, 0, 0, 7) "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Daily' and dblUpperEarnings = 54.01 and lngAEOType = 7) = 0" &
" INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
" VALUES ('Daily', 0, 54.01, 75, 0, 0, 7) "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblLUAEODeduction where tblLUAEODeduction.strPayFrequency = 'Daily' and dblUpperEarnings = 75.01 and lngAEOType = 7) = 0" &
  " INSERT INTO[dbo].[tblLUAEODeduction] ( [strPayFrequency], [dblLowerEarnings], [dblUpperEarnings], [dblDeductionAmount], [lngDeductionPercentage], [lngRemainderPercentage], [lngAEOType])  " &
  " VALUES ('Daily', 0, 75.01, 1000000003, 0, 0, 7) "
      rcmd.CommandText = strQuery
      ' The last daily row's amount is set far above the others, while its upper limit stays
      ' 75.01.
      rcmd.ExecuteNonQuery()

      ' Resets the feature set for every configuration row whenever any row has a version below
      ' "37" in the two-character test.
      strQuery = "if (select count(*) from tblConfiguration where substring(strVersion,6,1)  = '.' and substring(strVersion,4,2) < '37') > 0" &
                " UPDATE tblConfiguration SET lngEnumFeatureSet = 0"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblBeneficiary where strBeneficiary = 'Smart Pension') = 0" &
          " INSERT INTO[dbo].[tblBeneficiary] " &
          "([lngFKBankAccount] ,[blnPensions],[strBeneficiary],[strAddress1],[strAddress2],[strAddress3],[strAddress4],[strPostcode],[strPhoneNumber],[strEmail],[blnDefaultRecord],[strNOWScheme],[strNOWSchemeCategory],[strNOWPayPointCode],[strNOWEmployerIdentifier],[strNOWSchemeIndicator],[strNESTEmployerRef],[lngFKBeneficiaryType],[lngWPKBeneficiary],[lngenmPortalRowStatus],[blnLocked])  " &
          " VALUES    " &
          " (1,1,'Smart Pension','1 Lyric Square','London','','','W6 0NB','0333 666 2323','',0,'','','','','','',9,0,0,1) "
      ' Type key 9 is written as a literal. The name-matching update just below corrects it once
      ' the type row exists.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblBeneficiaryType where strBeneficiaryType = 'Smart Pension') = 0" & _
        " INSERT INTO [dbo].[tblBeneficiaryType] (strBeneficiaryType, blnPensionSync) VALUES " & _
        "    ('Smart Pension', 1) "
      ' The type row is inserted with sync on. The beneficiary above does not point to it until
      ' the join update that follows.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Points the beneficiary at its type by matching names. It must follow the type insert just
      ' above, because the INNER JOIN finds nothing until that type exists. It runs only when
      ' exactly one beneficiary has the name.
      strQuery = " if (select count(*) from tblBeneficiary where strBeneficiary = 'Smart Pension') = 1 " &
                 " UPDATE tblBeneficiary " &
                 " SET tblBeneficiary.lngFKBeneficiaryType = tblBeneficiaryType.lngPKBeneficiaryType " &
                 " FROM tblBeneficiaryType INNER JOIN " &
                 " tblBeneficiary ON tblBeneficiaryType.strBeneficiaryType = tblBeneficiary.strBeneficiary " &
                 " WHERE [strBeneficiaryType] = 'Smart Pension'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Rewrites the field path only when exactly one field matches both the description and the
      ' old query name.
      strQuery = " if (select count(*) from tblPensionExportField " & _
        " where strFieldDescription = 'Employer Contribution Amount This Period' and strFieldName like '%qryReportSalSacPension%') = 1 " & _
        " update tblPensionExportField set strFieldname = 'tblPayPensionFund.dblMPER' " & _
        "where strFieldDescription = 'Employer Contribution Amount This Period' and strFieldName like '%qryReportSalSacPension%'"
      ' LIKE '%...%' matches the query name anywhere in strFieldName. The new value does not
      ' contain it, so a rerun finds no match and changes nothing.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Replaces the whole FROM clause of any export that still joins payment source through
      ' tblEmployee. The new text joins through tblPensionFund instead and does not match the LIKE
      ' pattern, so a rerun leaves it unchanged. The nested JOIN ... ON order is significant: each
      ' ON belongs to the JOIN that opened before it.
      strQuery = " if (select count(*) from tblPensionExport " & _
        " where strSQLFrom like '%tblEmployee.lngFKPaymentSource%') >= 1 " & _
        " update tblPensionExport set strSQLFrom = ' FROM tblPensionFund INNER JOIN tblBeneficiary ON tblPensionFund.lngFKBeneficiary = tblBeneficiary.lngPKBeneficiary  INNER JOIN tblLUTitle INNER JOIN tblCompany INNER JOIN tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany ON tblLUTitle.lngPKLUTitle =  tblEmployee.lngFKLUTitle INNER JOIN tblLUPayrollStatus ON tblEmployee.lngFKLUPayrollStatus = tblLUPayrollStatus.lngPKLUPayrollStatus INNER JOIN  tblEmployeePensionFund ON tblEmployee.lngPKEmployee = tblEmployeePensionFund.lngFKEmployee ON  tblPensionFund.lngFKCompany = tblCompany.lngPKCompany AND  tblPensionFund.lngPKPensionFund = tblEmployeePensionFund.lngFKPensionFund LEFT OUTER JOIN tblLocation INNER JOIN tblDivision INNER JOIN tblDepartment INNER  JOIN tblPay ON tblDepartment.lngPKDepartment = tblPay.lngFKDepartment ON tblDivision.lngPKDivision = tblPay.lngFKDivision INNER JOIN tblLUPayFrequency ON  tblPay.lngFKLUPayFrequency = tblLUPayFrequency.lngPKLUPayFrequency ON  tblLocation.lngPKLocation = tblPay.lngFKLocation ON tblEmployee.lngPKEmployee =  tblPay.lngFKEmployee LEFT OUTER JOIN tblPayPensionFund ON tblPay.lngPKPay = tblPayPensionFund.lngFKPay AND  tblPensionFund.lngPKPensionFund =  tblPayPensionFund.lngFKPensionFund LEFT OUTER JOIN tblAutoEnrolHistory ON tblPay.lngPKPay = tblAutoEnrolHistory.lngFKpay LEFT OUTER JOIN tblPaymentSource " & _
        " ON tblPensionFund.lngFKPaymentSource = tblPaymentSource.lngPKPaymentSource LEFT OUTER JOIN tblAEGroup ON tblPensionFund.lngFKAEGroup =  tblAEGroup.lngPKAEGroup'" & _
        "  where strSQLFrom like '%tblEmployee.lngFKPaymentSource%'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPensionFund' and column_name = 'strPensionSchemeRegistryNumber' ) = 0 " &
              " ALTER TABLE [tblPensionFund] " &
              " ADD [strPensionSchemeRegistryNumber] [NVARCHAR](10) DEFAULT '' NOT NULL"
      ' Existing pension funds get '' in this 10-character column.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblLUActivityType' and column_name = 'lngSortOrder' ) = 0 " &
             " ALTER TABLE [tblLUActivityType] " &
             " ADD [lngSortOrder] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Every activity-type update in this group checks the '#db_tblLUActivityType1' marker, so
      ' user changes to descriptions and sort order are not overwritten on a rerun. lngSortOrder
      ' and lngenmDefaultAction are added further up, and those additions must stay ahead of this
      ' group.
      strQuery = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#db_tblLUActivityType1' ) = 0" &
        " UPDATE [tblLUActivityType]" &
        " SET [strDescription] = 'The build up to the payroll run and all of the chasing and information gathering from your clients that is required before hand.', [lngSortOrder] = 1" &
        " WHERE [strActivityTypeName] = 'Payroll Cut Off'"
      ' Matches on strActivityTypeName. A row a user has renamed is not found and keeps its old
      ' values.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#db_tblLUActivityType1' ) = 0" &
  " UPDATE [tblLUActivityType]" &
  " SET [strDescription] = 'Calculation time! Whether that be manually Open and Paying OR importing and processing timesheets.', [lngSortOrder] = 2, [lngenmDefaultAction] = 4" &
  " WHERE [strActivityTypeName] = 'Payroll Processing'"
      ' Sets the description, sort order and default action together. Rows not matched by name are
      ' left as they are.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#db_tblLUActivityType1' ) = 0" & _
  " UPDATE [tblLUActivityType]" & _
  " SET [lngSortOrder] = 3" & _
  " WHERE [strActivityTypeName] = 'Produce Checking Reports'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#db_tblLUActivityType1' ) = 0" &
  " UPDATE [tblLUActivityType]" &
  " SET [lngSortOrder] = 4, [lngenmDefaultAction] = 5" &
  " WHERE [strActivityTypeName] = 'BACS Processing'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#db_tblLUActivityType1' ) = 0" &
  " UPDATE [tblLUActivityType]" &
  " SET [lngSortOrder] = 5, [lngenmDefaultAction] = 6" &
  " WHERE [strActivityTypeName] = 'Payslip Processing Day'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#db_tblLUActivityType1' ) = 0" &
         " UPDATE [tblLUActivityType]" &
         " SET [lngSortOrder] = 6, [lngenmDefaultAction] = 8" &
         " WHERE [strActivityTypeName] = 'Produce Company Reports'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#db_tblLUActivityType1' ) = 0" &
     " UPDATE [tblLUActivityType]" &
     " SET [lngSortOrder] = 7, [lngenmDefaultAction] = 11" &
     " WHERE [strActivityTypeName] = 'EPS Submission'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#db_tblLUActivityType1' ) = 0" &
     " UPDATE [tblLUActivityType]" &
     " SET [lngSortOrder] = 8" &
     " WHERE [strActivityTypeName] = 'Invoice Processing'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#db_tblLUActivityType1' ) = 0" &
         " UPDATE [tblLUActivityType]" &
         " SET [lngSortOrder] = 9" &
         " WHERE [strActivityTypeName] = 'Pension Membership Submission'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#db_tblLUActivityType1' ) = 0" &
         " UPDATE [tblLUActivityType]" &
         " SET [lngSortOrder] = 10" &
         " WHERE [strActivityTypeName] = 'Pension Contributions Submission'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#db_tblLUActivityType1' ) = 0" &
   " UPDATE [tblLUActivityType]" &
   " SET [lngSortOrder] = 11, [lngenmDefaultAction] = 10" &
   " WHERE [strActivityTypeName] = 'FPS Submission'"
      rcmd.CommandText = strQuery
      ' Sort orders run from 1 to 11 across these updates. An activity type not named in any of
      ' them keeps the 0 it got when lngSortOrder was added.
      rcmd.ExecuteNonQuery()

      ' Written after all the activity-type updates above, so those updates run only once per
      ' database. If the run fails before this line, all of them are applied again on the next
      ' run.
      strQuery = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#db_tblLUActivityType1' ) = 0" & _
            " INSERT INTO tblExecutionLog VALUES" & _
            " ('#db_tblLUActivityType1', GETDATE(), 0)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Starts with an empty string, because the lines below append to it with +=.
      strQuery = ""
      ' CREATE PROCEDURE has to be the first statement in its batch, so it is wrapped in exec()
      ' behind the IF NOT EXISTS check. Any single quote added to the procedure body must be
      ' doubled, because the whole body sits inside a T-SQL string literal.
      strQuery += "IF NOT EXISTS (SELECT * FROM SYS.OBJECTS WHERE TYPE = 'P' AND NAME = 'spxSelectInvoiceByInvoiceNumber') "
      ' The parameter is nvarchar(max), so an invoice number of any length can be passed to the
      ' procedure.
      strQuery += "exec('CREATE PROCEDURE [dbo].[spxSelectInvoiceByInvoiceNumber] @strInvoiceNumber nvarchar(max)" & vbNewLine
      strQuery += "AS" & vbNewLine
      strQuery += "BEGIN" & vbNewLine
      ' SELECT * returns every column of tblInvoice in table order, including the columns added to
      ' it further down. A caller that reads by position depends on that order.
      strQuery += "SELECT * FROM tblInvoice WHERE strInvoiceNumber = @strInvoiceNumber" & vbNewLine
      strQuery += "END" & vbNewLine
      ' Closes both the procedure text literal and the exec call. The IF looks only for the
      ' procedure name, so an existing procedure of that name is never replaced. Changes to this
      ' body reach only databases that do not yet have it.
      strQuery += "')"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngenmNetToGrossPensionOperation' ) = 0 " &
              " ALTER TABLE [tblCompany] " &
              " ADD [lngenmNetToGrossPensionOperation] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'strAccountingReference' ) = 0 " &
              " ALTER TABLE [tblCompany] " &
              " ADD [strAccountingReference] [NVARCHAR](100) DEFAULT '' NOT NULL"
      ' Existing companies get '' in this 100-character column.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblInvoice' and column_name = 'lngFKUserApproved' ) = 0 " &
              " ALTER TABLE [tblInvoice] " &
              " ADD [lngFKUserApproved] [INT] DEFAULT 0 NOT NULL"
      ' The four lngFKUser columns and four date columns added to tblInvoice here start at 0 and
      ' at the base DATETIME value for existing invoices. Each has its own check.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblInvoice' and column_name = 'lngFKUserSent' ) = 0 " &
            " ALTER TABLE [tblInvoice] " &
            " ADD [lngFKUserSent] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblInvoice' and column_name = 'lngFKUserCancelled' ) = 0 " &
            " ALTER TABLE [tblInvoice] " &
            " ADD [lngFKUserCancelled] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblInvoice' and column_name = 'dtmApproved' ) = 0 " &
            " ALTER TABLE [tblInvoice] " &
            " ADD [dtmApproved] [DATETIME] DEFAULT 01/01/1900 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblInvoice' and column_name = 'dtmSent' ) = 0 " &
            " ALTER TABLE [tblInvoice] " &
            " ADD [dtmSent] [DATETIME] DEFAULT 01/01/1900 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblInvoice' and column_name = 'dtmPaid' ) = 0 " &
            " ALTER TABLE [tblInvoice] " &
            " ADD [dtmPaid] [DATETIME] DEFAULT 01/01/1900 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblInvoice' and column_name = 'dtmCancelled' ) = 0 " &
            " ALTER TABLE [tblInvoice] " &
            " ADD [dtmCancelled] [DATETIME] DEFAULT 01/01/1900 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblInvoice' and column_name = 'lngFKUserPaid' ) = 0 " &
            " ALTER TABLE [tblInvoice] " &
            " ADD [lngFKUserPaid] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' The subquery has to return at most one row. With several matching configuration rows, SQL
      ' Server raises an error and the upgrade stops. With none, NULL = 2 is not true and nothing
      ' changes.
      strQuery = "if (SELECT lngVariantType FROM tblConfiguration INNER JOIN tblVariant ON tblConfiguration.lngFKVariant = tblVariant.lngPKVariant WHERE lngVariantType = 2) = 2 " &
         " UPDATE tblConfiguration SET lngEnumFeatureSet = 0"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblContact' and column_name = 'strInvoicePrefix' ) = 0 " &
                     " ALTER TABLE [tblContact] " &
                     " ADD [strInvoicePrefix] [NVARCHAR](50) DEFAULT '' NOT NULL"
      ' tblContact gets a prefix, suffix and number seed with the same names and types as on
      ' tblCompany.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblContact' and column_name = 'strInvoiceSuffix' ) = 0 " &
            " ALTER TABLE [tblContact] " &
            " ADD [strInvoiceSuffix] [NVARCHAR](50) DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblContact' and column_name = 'lngInvoiceNumberSeed' ) = 0 " &
            " ALTER TABLE [tblContact] " &
            " ADD [lngInvoiceNumberSeed] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblReport where tblReport.lngReportNumber = '217') = 0" & _
    " INSERT INTO [dbo].[tblReport] " & _
    "([lngReportNumber]  " & _
    ",[strReportName]  " & _
    ",[blnUserDefinableOffsets]  " & _
    ",[blnPayslipReport] " & _
    ",[strPrinterName]  " & _
    ",[lngPaperSize]  " & _
    ",[lngPaperBin]  " & _
    ",[lngDuplex]) " & _
    "VALUES     " & _
    "(217, 'Invoice', 0, 0, '', 0,0,0) "
      ' Report 217 is checked with a quoted number, like the report inserts above. It uses the
      ' same short column list, so the other report columns take their defaults.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "update tbladditionDeduction set blnPension =1 where strShortDesc = 'Q002' and strDescription = 'Second Payment'"
      ' Both Q002 updates run with no guard. When the flag is already 1, the rerun writes the same
      ' value again.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "update tbladditionDeduction set blnQualifyingEarnings =1 where strShortDesc = 'Q002' and strDescription = 'Second Payment'"
      ' The row must match both the short code and the description. A row whose description was
      ' edited is not changed.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblAEGroup' and column_name = 'lngWPKPortalAEGroup' ) = 0 " &
                 " ALTER TABLE [tblAEGroup] " &
                 " ADD [lngWPKPortalAEGroup] [INT] DEFAULT 0 NOT NULL"
      ' Portal link columns are added to tblAEGroup, tblPaymentSource and tblPensionFund as INT,
      ' each under its own check.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblAEGroup' and column_name = 'lngWFKCompany' ) = 0 " &
                 " ALTER TABLE [tblAEGroup] " &
                 " ADD [lngWFKCompany] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPaymentSource' and column_name = 'lngWPKPortalPaymentSource' ) = 0 " &
                " ALTER TABLE [tblPaymentSource] " &
                " ADD [lngWPKPortalPaymentSource] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPaymentSource' and column_name = 'lngWFKCompany' ) = 0 " &
                " ALTER TABLE [tblPaymentSource] " &
                " ADD [lngWFKCompany] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPensionFund' and column_name = 'lngWFKCompany' ) = 0 " &
                " ALTER TABLE [tblPensionFund] " &
                " ADD [lngWFKCompany] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblEmployeeAbsence' and column_name = 'lngPKEmployeeAbsence') = 0 " & _
                 " CREATE TABLE [dbo].[tblEmployeeAbsence](" & _
                 " [lngPKEmployeeAbsence][INT] IDENTITY(1,1) NOT NULL, " & _
                 " [lngFKEmployee] [INT] NOT NULL DEFAULT 0," & _
                 " [lngenmAbsenceType] [INT] NOT NULL DEFAULT 0," & _
                 " [dtmAbsenceStartDate] [DATETIME] NOT NULL DEFAULT 01/01/1900," & _
                 " [dtmAbsenceEndDate] [DATETIME] NOT NULL DEFAULT 01/01/1900," & _
                 " [lngAbsenceHoursTaken] [INT] NOT NULL DEFAULT 0," & _
                 " [lngAbsenceDaysTaken] [INT] NOT NULL DEFAULT 0," & _
                 " [strAbsenceDescription] [NVARCHAR](60) NOT NULL DEFAULT ''," & _
                 ") ON [PRIMARY]"
      ' Same create-then-key pattern. The absence description takes up to 60 characters.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblEmployeeAbsence' and constraint_name = 'lngPKEmployeeAbsence') = 0 " & _
                 " ALTER TABLE [dbo].[tblEmployeeAbsence]" & _
                 " ADD CONSTRAINT lngPKEmployeeAbsence PRIMARY KEY(lngPKEmployeeAbsence)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblEmployeeHoliday' and column_name = 'lngPKEmployeeHoliday') = 0 " &
                     " CREATE TABLE [dbo].[tblEmployeeHoliday](" &
                     " [lngPKEmployeeHoliday][INT] IDENTITY(1,1) NOT NULL, " &
                     " [lngFKEmployee] [INT] NOT NULL DEFAULT 0," &
                     " [lngenmAbsenceType] [INT] NOT NULL DEFAULT 0," &
                     " [dtmStartDate] [DATETIME] NOT NULL DEFAULT 01/01/1900," &
                     " [dtmEndDate] [DATETIME] NOT NULL DEFAULT 01/01/1900," &
                     " [dblHolidayTaken] [FLOAT] NOT NULL DEFAULT 0," &
                     " [dblHolidayHoursTaken] [FLOAT] NOT NULL DEFAULT 0," &
                     " [dblHolidayPayCreditsTaken] [FLOAT] NOT NULL DEFAULT 0," &
                     ") ON [PRIMARY]"
      ' The three holiday amounts are FLOAT, so fractional days and hours can be stored.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblEmployeeHoliday' and constraint_name = 'lngPKEmployeeHoliday') = 0 " &
      " ALTER TABLE [dbo].[tblEmployeeHoliday]" &
      " ADD CONSTRAINT lngPKEmployeeHoliday PRIMARY KEY(lngPKEmployeeHoliday)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPayAbsence' and column_name = 'lngFKEmployeeAbsence' ) = 0 " & _
                   " ALTER TABLE [tblPayAbsence] " & _
                   " ADD [lngFKEmployeeAbsence] [INT] DEFAULT 0 NOT NULL"
      ' These links on tblPayAbsence and tblPayHoliday point to the two tables just created.
      ' Existing pay rows get 0, which matches no IDENTITY key, since keys start at 1.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPayHoliday' and column_name = 'lngFKEmployeeHoliday' ) = 0 " & _
                   " ALTER TABLE [tblPayHoliday] " & _
                   " ADD [lngFKEmployeeHoliday] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblContact' and column_name = 'strCompaniesHouseNumber' ) = 0 " &
                     " ALTER TABLE [tblContact] " &
                     " ADD [strCompaniesHouseNumber] [NVARCHAR](100) DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblContact' and column_name = 'strVATNo' ) = 0 " &
                    " ALTER TABLE [tblContact] " &
                    " ADD [strVATNo] [NVARCHAR](50) DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblContact' and column_name = 'strInvoicePaymentMessage' ) = 0 " &
             " ALTER TABLE [tblContact] " &
             " ADD [strInvoicePaymentMessage] [NVARCHAR](4000) DEFAULT '' NOT NULL"
      ' NVARCHAR(4000) is the largest fixed length SQL Server allows for NVARCHAR. Anything longer
      ' would need NVARCHAR(MAX).
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblContact' and column_name = 'strInvoiceFooter' ) = 0 " &
             " ALTER TABLE [tblContact] " &
             " ADD [strInvoiceFooter] [NVARCHAR](2000) DEFAULT '' NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from tblLUBACSFileFormat where strBACSFileFormat = 'Santander Connect') = 0 " & _
      " INSERT INTO [dbo].[tblLUBACSFileFormat] (lngSortOrder, blnModifiable, strBACSFileFormat) VALUES " & _
      "    (25,0,'Santander Connect') "
      ' Inserted with blnModifiable 0 and sort order 25. The check is on the format name only.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "update tblAdditionDeduction set blnQualifyingEarnings = 1 where strShortDesc = 'Q004'"
      ' Both Q004 updates run on every upgrade with no guard, and set their flags to 1 on every
      ' row with that short code.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "update tblAdditionDeduction set blnAttachableEarnings = 1 where strShortDesc = 'Q004'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Runs on every upgrade with no check, and leaves strSection nullable. If any existing value
      ' is longer than 20 characters, the ALTER fails with a SqlException and the rest of the
      ' upgrade is skipped.
      strQuery = "ALTER TABLE [dbo].[tblSection] " &
                 "ALTER COLUMN [strSection] [nvarchar] (20) NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblEmployeeHoliday' and column_name = 'dblActualHolidayPayCreditsTaken' ) = 0 " & _
                             " ALTER TABLE [tblEmployeeHoliday] " & _
                             " ADD [dblActualHolidayPayCreditsTaken] [FLOAT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      ' Added to the holiday table created further up. On a table created in this run, it goes
      ' onto an empty table.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblEmployeeAbsence' and column_name = 'blnPartnerClaimingSHPP' ) = 0 " &
                     " ALTER TABLE [tblEmployeeAbsence] " &
                     " ADD [blnPartnerClaimingSHPP] [BIT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' The second widening step. It catches any strAnomaly shorter than 800 that the exact-400
      ' step did not change. ALTER COLUMN without NULL or NOT NULL lets the column accept NULL
      ' under default settings.
      strQuery = "if (select character_maximum_length from information_schema.columns where table_name = 'tblReportPayAnomaly' AND column_name = 'strAnomaly') < 800" &
            " ALTER TABLE tblReportPayAnomaly" &
            " ALTER COLUMN strAnomaly nvarchar(800)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblEmployeeSPP' and column_name = 'dtmNotifiedLeaveEnd' ) = 0 " & _
                   " ALTER TABLE [tblEmployeeSPP] " & _
                   " ADD [dtmNotifiedLeaveEnd] [DATETIME] DEFAULT 01/01/1900 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblCompanyPriceList' and column_name = 'lngPKCompanyPriceList') = 0 " & _
                  " CREATE TABLE [dbo].[tblCompanyPriceList](" & _
                  " [lngPKCompanyPriceList][INT] IDENTITY(1,1) NOT NULL, " & _
                  " [lngFKCompany] [INT] NOT NULL DEFAULT 0," & _
                  " [lngenmPriceListFrequency] [INT] NOT NULL DEFAULT 0," & _
                  ") ON [PRIMARY]"
      ' Same create-then-key pattern. tblCompanyPriceList gets a further column, lngFKPriceList,
      ' by ALTER further down.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblCompanyPriceList' and constraint_name = 'lngPKCompanyPriceList') = 0 " & _
                 " ALTER TABLE [dbo].[tblCompanyPriceList]" & _
                 " ADD CONSTRAINT lngPKCompanyPriceList PRIMARY KEY(lngPKCompanyPriceList)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblPriceList' and column_name = 'lngPKPriceList') = 0 " & _
                 " CREATE TABLE [dbo].[tblPriceList](" & _
                 " [lngPKPriceList][INT] IDENTITY(1,1) NOT NULL, " & _
                 " [strPriceList] [NVARCHAR](100) NOT NULL DEFAULT ''," & _
                 " [blnSystemPriceList] [BIT] NOT NULL DEFAULT 0," & _
                 ") ON [PRIMARY]"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblPriceList' and constraint_name = 'lngPKPriceList') = 0 " & _
                 " ALTER TABLE [dbo].[tblPriceList]" & _
                 " ADD CONSTRAINT lngPKPriceList PRIMARY KEY(lngPKPriceList)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblPriceListBand' and column_name = 'lngPKPriceListBand') = 0 " & _
                 " CREATE TABLE [dbo].[tblPriceListBand](" & _
                 " [lngPKPriceListBand][INT] IDENTITY(1,1) NOT NULL, " & _
                 " [lngFKPriceList] [INT] NOT NULL DEFAULT 0," & _
                 " [lngFrom] [INT] NOT NULL DEFAULT 0," & _
                 " [lngTo] [INT] NOT NULL DEFAULT 0," & _
                 " [blnUnlimited] [BIT] NOT NULL DEFAULT 0," & _
                 " [strBandName] [NVARCHAR](50) NOT NULL DEFAULT ''," & _
                 " [dblValue] [FLOAT] NOT NULL DEFAULT 0," & _
                 ") ON [PRIMARY]"
      ' lngFrom and lngTo are INT bounds, and blnUnlimited is a separate BIT flag. dblValue is
      ' FLOAT.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblPriceListBand' and constraint_name = 'lngPKPriceListBand') = 0 " & _
                 " ALTER TABLE [dbo].[tblPriceListBand]" & _
                 " ADD CONSTRAINT lngPKPriceListBand PRIMARY KEY(lngPKPriceListBand)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngenmBillingModel' ) = 0 " & _
                 " ALTER TABLE [tblCompany] " & _
                 " ADD [lngenmBillingModel] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      ' Existing companies start with billing model 0.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblContact' and column_name = 'lngFKPriceList' ) = 0 " & _
                       " ALTER TABLE [tblContact] " & _
                       " ADD [lngFKPriceList] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()


      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblLURegularCharge' and column_name = 'lngenmRegularChargeSystemID' ) = 0 " & _
                 " ALTER TABLE [tblLURegularCharge] " & _
                 " ADD [lngenmRegularChargeSystemID] [INT] DEFAULT 0 NOT NULL"
      ' Rows in tblLURegularCharge start at 0 here. The update further down sets 1 on one named
      ' row.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblEmployeeSAP' and column_name = 'dtmNotifiedLeaveEnd' ) = 0 " & _
                   " ALTER TABLE [tblEmployeeSAP] " & _
                   " ADD [dtmNotifiedLeaveEnd] [DATETIME] DEFAULT 01/01/1900 NOT NULL"
      ' Same column, type and default as on tblEmployeeSPP above, added to the SAP and SMP tables
      ' under separate checks.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblEmployeeSMP' and column_name = 'dtmNotifiedLeaveEnd' ) = 0 " & _
                   " ALTER TABLE [tblEmployeeSMP] " & _
                   " ADD [dtmNotifiedLeaveEnd] [DATETIME] DEFAULT 01/01/1900 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblSelectionKey' and column_name = 'lngPKSelectionKey') = 0 " & _
                 " CREATE TABLE [dbo].[tblSelectionKey](" & _
                 " [lngPKSelectionKey][INT] IDENTITY(1,1) NOT NULL, " & _
                 " [lngFKUser] [INT] NOT NULL DEFAULT 0," & _
                 " [lngID] [INT] NOT NULL DEFAULT 0," & _
                 " [lngenmOperation] [INT] NOT NULL DEFAULT 0," & _
                 ") ON [PRIMARY]"
      ' Same create-then-key pattern, with three INT columns that default to 0.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblSelectionKey' and constraint_name = 'lngPKSelectionKey') = 0 " & _
                 " ALTER TABLE [dbo].[tblSelectionKey]" & _
                 " ADD CONSTRAINT lngPKSelectionKey PRIMARY KEY(lngPKSelectionKey)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' This report is found by name rather than by number, so renaming it causes another row
      ' numbered 2001 to be added.
      strQuery = " if (select count(*) from tblReport where strReportName = 'HMRC P32 Report') = 0" & _
    "INSERT INTO [dbo].[tblReport] " & _
    "([lngReportNumber]  " & _
    ",[strReportName]  " & _
    ",[blnUserDefinableOffsets]  " & _
    ",[blnPayslipReport] " & _
    ",[strPrinterName]  " & _
    ",[lngPaperSize]  " & _
    ",[lngPaperBin]  " & _
    ",[lngDuplex],[lngFKReportMessage],[lngEnumReportEngine],[lngEnumReportType],[blnAutomatedReport]  " & _
    ",[lngenmReportCategory],[strReportFileName],[strQueryName],[strReportDescription],[strWidth],[strHeight],[strLeft],[strTop]) " & _
    " VALUES     " & _
    "(2001, 'HMRC P32 Report', 0, 0, '', 0,0,0,-1,2,2,0,2,'rptReportHMRCRemittance.rdlc','spxSelectReportHMRCRemittance', 'HMRC Remittance Report',0,0,0,0)  "

      ' The VALUES list gives 0 for strWidth, strHeight, strLeft and strTop, which are text
      ' columns, so each is stored as '0'. blnAutomatedReport is 0 here, but the type is 2, so on
      ' the next run the broad update that flags every type above 0 sets it. The insert names
      ' columns added to tblReport further up, so those ALTERs must stay ahead of it.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Renames the type and turns on sync in one step. The WHERE clause matches only rows not yet
      ' converted, so a rerun does nothing.
      strQuery = "UPDATE tblBeneficiaryType SET strBeneficiaryType = 'NOW:Pensions', blnPensionSync = 1" & _
        " WHERE blnPensionSync = 0 AND strBeneficiaryType = 'NOW'"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompanyPriceList' and column_name = 'lngFKPriceList' ) = 0 " & _
                       " ALTER TABLE [tblCompanyPriceList] " & _
                       " ADD [lngFKPriceList] [INT] DEFAULT 0 NOT NULL"
      ' tblCompanyPriceList is created further up without this column. A table created there in
      ' the same run gets it here.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "DELETE FROM tblLURegularCharge WHERE strName LIKE 'Payroll Processing Service (%'"
      ' A trailing % in LIKE matches any text after the prefix. The round bracket is a literal
      ' character in LIKE, unlike a square-bracket range.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "DELETE FROM tblLURegularCharge WHERE strName LIKE 'Payroll Processing (%'"
      ' This pattern also matches the seven processing-charge rows seeded further up. Those
      ' inserts look for the name and find nothing after this delete, so each run inserts the rows
      ' and this step removes them again.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLURegularCharge SET lngenmRegularChargeSystemID = 1 WHERE strName = 'Payroll Processing Service'"
      ' Sets the system ID only on the row with exactly this name. That name is not among the rows
      ' seeded above, so this changes only a row that already exists in the table.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' BIGINT, unlike the INT keys elsewhere in this routine.
      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'lngWFKPortalRegistration' ) = 0 " & _
                       " ALTER TABLE [tblCompany] " & _
                       " ADD [lngWFKPortalRegistration] [BIGINT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblEmployee' and column_name = 'lngWFKPortalRegistration' ) = 0 " & _
                      " ALTER TABLE [tblEmployee] " & _
                      " ADD [lngWFKPortalRegistration] [BIGINT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPay' and column_name = 'lngWFKPortalRegistration' ) = 0 " & _
                      " ALTER TABLE [tblPay] " & _
                      " ADD [lngWFKPortalRegistration] [BIGINT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblLUPayFrequency' and column_name = 'lngenm' ) = 0 " & _
                 " ALTER TABLE [tblLUPayFrequency] " & _
                 " ADD [lngenm] [INT] DEFAULT 0 NOT NULL"
      ' Each of the four lookup tables gets a lngenm column starting at 0. The updates below then
      ' fill it by name.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblLUPaymentMethod' and column_name = 'lngenm' ) = 0 " & _
                 " ALTER TABLE [tblLUPaymentMethod] " & _
                 " ADD [lngenm] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblLUPayrollStatus' and column_name = 'lngenm' ) = 0 " & _
                 " ALTER TABLE [tblLUPayrollStatus] " & _
                 " ADD [lngenm] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblLUPensionSchemeType' and column_name = 'lngenm' ) = 0 " & _
                 " ALTER TABLE [tblLUPensionSchemeType] " & _
                 " ADD [lngenm] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' lngenm was just added with default 0. Only rows still at 0 get a code, so codes that are
      ' already set are never overwritten. Matching is on the exact stored name, and a row with
      ' any other spelling keeps 0.
      strQuery = "UPDATE tblLUPayFrequency SET lngenm = 1 WHERE strPayFrequency = 'Monthly' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPayFrequency SET lngenm = 2 WHERE strPayFrequency = 'Weekly' and lngEnm = 0 "
      ' Each name gets its own fixed code, so the codes do not follow row order or the table's
      ' keys.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPayFrequency SET lngenm = 3 WHERE strPayFrequency = '2-weekly' and lngEnm = 0 "
      ' The text must match the stored name exactly, hyphen included. Whether case matters depends
      ' on the collation.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPayFrequency SET lngenm = 4 WHERE strPayFrequency = '4-weekly' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPayFrequency SET lngenm = 5 WHERE strPayFrequency = 'Quarterly' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPayFrequency SET lngenm = 6 WHERE strPayFrequency = 'Half-Yearly' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPayFrequency SET lngenm = 7 WHERE strPayFrequency = 'Annual' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      ' Annual gets 7, the last of the seven frequency codes.
      rcmd.ExecuteNonQuery()

      ' Same rule as the pay frequency codes: only rows still at 0 are set, matched on the exact
      ' status name.
      strQuery = "UPDATE tblLUPayrollStatus SET lngenm = 1 WHERE strPayrollStatus = 'Active' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPayrollStatus SET lngenm = 2 WHERE strPayrollStatus = 'Left' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPayrollStatus SET lngenm = 3 WHERE strPayrollStatus = 'On-hold' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPayrollStatus SET lngenm = 4 WHERE strPayrollStatus = 'Trade Dispute' and lngEnm =0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPayrollStatus SET lngenm = 5 WHERE strPayrollStatus = 'Deceased' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPayrollStatus SET lngenm = 6 WHERE strPayrollStatus = 'Due to Leave' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      ' Last of the six payroll status codes.
      rcmd.ExecuteNonQuery()

      ' Same rule: only rows still at 0 are set, matched on the exact payment method name.
      strQuery = "UPDATE tblLUPaymentMethod SET lngenm = 1 WHERE strPaymentMethod = 'Cash' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPaymentMethod SET lngenm = 2 WHERE strPaymentMethod = 'Cheque' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPaymentMethod SET lngenm = 3 WHERE strPaymentMethod = 'Giro' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPaymentMethod SET lngenm = 4 WHERE strPaymentMethod = 'BOBS' and lngEnm =0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPaymentMethod SET lngenm = 5 WHERE strPaymentMethod = 'Autopay' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPaymentMethod SET lngenm = 6 WHERE strPaymentMethod = 'BACS' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPaymentMethod SET lngenm = 7 WHERE strPaymentMethod = 'Faxpay' and lngEnm =0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPaymentMethod SET lngenm = 8 WHERE strPaymentMethod = 'Telepay' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPaymentMethod SET lngenm = 9 WHERE strPaymentMethod = 'Pay Flow' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      ' Nine payment methods get the codes 1 to 9.
      rcmd.ExecuteNonQuery()

      ' Same rule: only rows still at 0 are set, matched on the full description text.
      strQuery = "UPDATE tblLUPensionSchemeType SET lngenm = 1 WHERE strDescription = 'A - (COSR) C/out Salary Related' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPensionSchemeType SET lngenm = 2 WHERE strDescription = 'B - (CISR) NOT C/out Salary Related' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPensionSchemeType SET lngenm = 3 WHERE strDescription = 'C - (COMP) NI Rebate value only' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPensionSchemeType SET lngenm = 4 WHERE strDescription = 'D - (COMP) NI Rebate + addl contributions' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPensionSchemeType SET lngenm = 5 WHERE strDescription = 'E - (COMP) NI Rebate OR addl contributions' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPensionSchemeType SET lngenm = 6 WHERE strDescription = 'F - (AVC) Additional Voluntary Contributions' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPensionSchemeType SET lngenm = 7 WHERE strDescription = 'G - (FSAVC) Free Standing AVC' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPensionSchemeType SET lngenm = 8 WHERE strDescription = 'H - (PPP) Personal Pension Plan' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPensionSchemeType SET lngenm = 9 WHERE strDescription = 'I - (SHP) Stake Holder Pension' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "UPDATE tblLUPensionSchemeType SET lngenm = 10 WHERE strDescription = 'Statutory AE Pension' and lngEnm = 0 "
      rcmd.CommandText = strQuery
      ' Code 10 goes to a row whose description has no letter prefix, unlike the other nine.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblUser' and column_name = 'blnDataSecurityAdviceRejected' ) = 0 " & _
             " ALTER TABLE [tblUser] " & _
             " ADD [blnDataSecurityAdviceRejected] [BIT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      ' Every existing user starts with this flag at 0.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from tblLUBACSFileFormat where strBACSFileFormat = 'SEB') = 0 " & _
                 " INSERT INTO [dbo].[tblLUBACSFileFormat] (lngSortOrder, blnModifiable, strBACSFileFormat) VALUES " & _
                 "    (26,0,'SEB') "
      rcmd.CommandText = strQuery
      ' Sort order 26 follows the 25 given to the format inserted further up. The check is again
      ' on the name only.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblAEGroup' and column_name = 'lngenmPortalStatus' ) = 0 " & _
                 " ALTER TABLE [tblAEGroup] " & _
                 " ADD [lngenmPortalStatus] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      ' Portal status and portal key columns are added to tblAEGroup, tblDepartment, tblDivision,
      ' tblLocation and tblPaymentSource. The status columns are INT and the tblDepartment,
      ' tblDivision and tblLocation key columns are BIGINT. Each has its own check.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblDepartment' and column_name = 'lngenmPortalStatus' ) = 0 " & _
                 " ALTER TABLE [tblDepartment] " & _
                 " ADD [lngenmPortalStatus] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblDepartment' and column_name = 'lngWPKPortalDepartment' ) = 0 " & _
                 " ALTER TABLE [tblDepartment] " & _
                 " ADD [lngWPKPortalDepartment] [BIGINT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblDivision' and column_name = 'lngWPKPortalDivision' ) = 0 " & _
                 " ALTER TABLE [tblDivision] " & _
                 " ADD [lngWPKPortalDivision] [BIGINT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblDivision' and column_name = 'lngenmPortalStatus' ) = 0 " & _
                 " ALTER TABLE [tblDivision] " & _
                 " ADD [lngenmPortalStatus] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblLocation' and column_name = 'lngWPKPortalLocation' ) = 0 " & _
                 " ALTER TABLE [tblLocation] " & _
                 " ADD [lngWPKPortalLocation] [BIGINT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblLocation' and column_name = 'lngenmPortalStatus' ) = 0 " & _
                 " ALTER TABLE [tblLocation] " & _
                 " ADD [lngenmPortalStatus] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblPaymentSource' and column_name = 'lngenmPortalStatus' ) = 0 " & _
                 " ALTER TABLE [tblPaymentSource] " & _
                 " ADD [lngenmPortalStatus] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblBeneficiary where strBeneficiary = 'Aviva') = 0" &
          " INSERT INTO[dbo].[tblBeneficiary] " &
          "([lngFKBankAccount] ,[blnPensions],[strBeneficiary],[strAddress1],[strAddress2],[strAddress3],[strAddress4],[strPostcode],[strPhoneNumber],[strEmail],[blnDefaultRecord],[strNOWScheme],[strNOWSchemeCategory],[strNOWPayPointCode],[strNOWEmployerIdentifier],[strNOWSchemeIndicator],[strNESTEmployerRef],[lngFKBeneficiaryType],[lngWPKBeneficiary],[lngenmPortalRowStatus],[blnLocked])  " &
          " VALUES    " &
          " (1,1,'Aviva','PO Box 520','Norwich','','','NR1 3WG','0800 068 6800','helpdesk@aviva.co.uk',0,'','','','','','',10,0,0,1) "
      ' Type key 10 is written as a literal, like the other beneficiary inserts. The type row for
      ' this name is inserted just after.
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = " if (select count(*) from tblBeneficiaryType where strBeneficiaryType = 'Aviva') = 0" & _
     " INSERT INTO [dbo].[tblBeneficiaryType] (strBeneficiaryType, blnPensionSync) VALUES " & _
     "    ('Aviva', 1) "
      rcmd.CommandText = strQuery
      ' This type row is inserted with sync on.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblEmployee' and column_name = 'blnLeaverSubmittedToPensionSync' ) = 0 " & _
                " ALTER TABLE [tblEmployee] " & _
                " ADD [blnLeaverSubmittedToPensionSync] [BIT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      ' blnLeaverSubmittedToPensionSync starts at 0 for every employee. The marker-gated update
      ' below relies on that.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblEmployee' and column_name = 'lngFKPensionSyncTransactionWhereLeaverSubmitted' ) = 0 " &
                " ALTER TABLE [tblEmployee] " &
                " ADD [lngFKPensionSyncTransactionWhereLeaverSubmitted] [INT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()


      ' Runs once per database, through the '#db_tblEmployee0' marker. It needs
      ' blnLeaverSubmittedToPensionSync, which is added just above. It marks employees as already
      ' submitted when they are linked through tblEmployeePensionFund to a pension-sync
      ' beneficiary type of that name and have a leave date after the company's dtmDutyStart. Only
      ' rows still at 0 are changed.
      strQuery = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#db_tblEmployee0' ) = 0 " & _
                 "UPDATE tblEmployee" &
                 " SET tblEmployee.blnLeaverSubmittedToPensionSync = 1" &
                 " FROM tblCompany INNER JOIN" &
                 " tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany INNER JOIN" &
                 " tblEmployeePensionFund ON tblEmployee.lngPKEmployee = tblEmployeePensionFund.lngFKEmployee INNER JOIN" &
                 " tblPensionFund INNER JOIN" &
                 " tblBeneficiary ON tblPensionFund.lngFKBeneficiary = tblBeneficiary.lngPKBeneficiary INNER JOIN" &
                 " tblBeneficiaryType ON tblBeneficiary.lngFKBeneficiaryType = tblBeneficiaryType.lngPKBeneficiaryType ON" &
                 " tblEmployeePensionFund.lngFKPensionFund = tblPensionFund.lngPKPensionFund" &
                 " WHERE        (tblBeneficiaryType.strBeneficiaryType = 'Legal & General') AND (tblBeneficiaryType.blnPensionSync = 1) AND" &
                 " (tblEmployee.blnLeaverSubmittedToPensionSync = 0) AND tblEmployee.dtmLeaveDate > tblCompany.dtmDutyStart"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Marker for the leaver flag update above. Without it, the update would run again on every
      ' upgrade.
      strQuery = "if (SELECT COUNT(*) FROM tblExecutionLog WHERE strExecutionCode = '#db_tblEmployee0' ) = 0" &
            " INSERT INTO tblExecutionLog VALUES" &
            " ('#db_tblEmployee0', GETDATE(), 0)"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      ' Runs on every upgrade and clears blnIncludeEOYDeclarations on every configuration row.
      strQuery = "update tblConfiguration  set blnIncludeEOYDeclarations = 0  "
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblCompany' and column_name = 'dblInvoiceDiscountAmount' ) = 0 " &
        " ALTER TABLE [tblCompany] " &
        " ADD [dblInvoiceDiscountAmount] [FLOAT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      ' Existing companies start with a discount amount of 0.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from tblReport where strReportName = 'Automated Payment List' ) > 0 " &
           " UPDATE tblReport" &
           " SET lngEnumReportType = '2', blnAutomatedReport = '1', lngenmReportCategory = '3' WHERE strReportName = 'Automated Payment List'"
      rcmd.CommandText = strQuery
      ' The IF and the UPDATE filter on the same name, so the guard only skips the statement when
      ' no row has that name. Every matching row gets the values, not just one.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblInvoiceItem' and column_name = 'blnDiscountable' ) = 0 " &
                    " ALTER TABLE [tblInvoiceItem] " &
                    " ADD [blnDiscountable] [BIT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblLURegularCharge' and column_name = 'blnDiscountable' ) = 0 " &
                 " ALTER TABLE [tblLURegularCharge] " &
                 " ADD [blnDiscountable] [BIT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      ' Existing invoice items and regular charges start as not discountable.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblUser' and column_name = 'blnProceesPortalUpdates' ) = 0 " &
             " ALTER TABLE [tblUser] " &
             " ADD [blnProceesPortalUpdates] [BIT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      ' The column name is used exactly as spelled, here and on tblDefaultUserManagement further
      ' down. Both columns must keep the same name.
      rcmd.ExecuteNonQuery()

      ' VARCHAR(MAX) columns hold old and new values of any length. The NOT NULL defaults mean an
      ' insert that leaves a column out stores '' or 0 rather than NULL.
      strQuery = "if (select count(*) from INFORMATION_SCHEMA.COLUMNS where table_name = 'tblTempUpdate' and column_name = 'lngPKTempUpdate') = 0 " & _
                 " CREATE TABLE [dbo].[tblTempUpdate](" & _
                 " [lngPKTempUpdate][INT] IDENTITY(1,1) NOT NULL, " & _
                 " [lngWFKTempUpdate] [BIGINT] NOT NULL DEFAULT 0," & _
                 " [lngWPKWebPrimaryKey] [BIGINT] NOT NULL DEFAULT 0," & _
                 " [strTableName] [VARCHAR](100) NOT NULL DEFAULT ''," & _
                 " [strFieldName] [VARCHAR](100) NOT NULL DEFAULT ''," & _
                 " [strNewValue] [VARCHAR](MAX) NOT NULL DEFAULT ''," & _
                 " [strOldValue] [VARCHAR](MAX) NOT NULL DEFAULT ''," & _
                 " [strCreatedByUser] [VARCHAR](255) NOT NULL DEFAULT ''," & _
                 " [dtmCreated] [DATETIME] NOT NULL DEFAULT 01/01/1900," & _
                 " [lngenmRowState] [INT] NOT NULL DEFAULT 0," & _
                 " [strDataType] [VARCHAR](50) NOT NULL DEFAULT ''," & _
                 " [lngenmUpdateState] [INT] NOT NULL DEFAULT 0," & _
                 " [lngenmProcessState] [INT] NOT NULL DEFAULT 0," & _
                 ") ON [PRIMARY]"
      rcmd.CommandText = strQuery
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from INFORMATION_SCHEMA.TABLE_CONSTRAINTS where table_name = 'tblTempUpdate' and constraint_name = 'lngPKTempUpdate') = 0 " & _
                 " ALTER TABLE [dbo].[tblTempUpdate]" & _
                 " ADD CONSTRAINT lngPKTempUpdate PRIMARY KEY(lngPKTempUpdate)"
      rcmd.CommandText = strQuery
      ' Same key pattern. On a table created in this run, the key is added to an empty table.
      rcmd.ExecuteNonQuery()

      strQuery = "if (select count(*) from information_schema.columns where table_name = 'tblDefaultUserManagement' and column_name = 'blnProceesPortalUpdates' ) = 0 " &
             " ALTER TABLE [tblDefaultUserManagement] " &
             " ADD [blnProceesPortalUpdates] [BIT] DEFAULT 0 NOT NULL"
      rcmd.CommandText = strQuery
      ' The last statement of the run. Reaching the end of the Try without an exception leaves the
      ' function's value at True.
      rcmd.ExecuteNonQuery()

    Catch sqlexError As SqlClient.SqlException

      ' Shows the inner exception when there is one, otherwise the SQL message. Statements that
      ' completed before the failure stay committed.
      If sqlexError.InnerException IsNot Nothing Then
        ' ToString on the inner exception includes its type, message and stack trace, not only the
        ' message.
        MsgBox(sqlexError.InnerException.ToString)
      Else
        ' A SqlException's Message joins the messages of all the errors the server sent for the
        ' failed statement.
        MsgBox(sqlexError.Message)
      End If

      ' Assigning to the function name sets the return value without leaving the function.
      ' Execution carries on to End Function and returns False, which Main turns into exit code 1.
      UpdateTables = False

    Catch ex As Exception

      ' Non-SQL errors are reported here and leave the return value True.
      DisplayError(ex, Reflection.MethodBase.GetCurrentMethod.Name)

    End Try

  End Function

End Module
