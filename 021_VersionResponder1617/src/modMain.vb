Imports System.IO

''' <summary>
''' Shared state and helpers for connecting to the payroll database of one variant and tax year.
''' </summary>
Module modMain

    Public mstrVariant As String

    Public mstrTaxYear As String

    ''' <summary>
    ''' The variant is the first part of the database name in SetConnection, so set it before
    ''' connecting.
    ''' </summary>
    Public Property myVariant() As String
        Get
            Return mstrVariant
        End Get
        Set(ByVal value As String)
            mstrVariant = value
        End Set
    End Property

    Public Property TaxYear() As String
        Get
            Return mstrTaxYear
        End Get
        Set(value As String)
            mstrTaxYear = value
        End Set
    End Property

    Function SetConnection(ByRef rcnnSQL As SqlClient.SqlConnection, _
                           ByVal vstrTaxYear As String) As Boolean

        '******************************************************************************
        'Description:   To establish a connection to the SQL database
        'Parameters:    System data connection
        'Returns:       Boolean value indicating success
        'Notes:         This funciton uses the information stored within a file called
        '               Payroll.ini
        '******************************************************************************

        Dim fsoStream As StreamReader = New StreamReader(App_Path() & "\datafiles\Payroll.ini")

        Dim strINILine As String
        Dim strDataSource As String = ""
        Dim strConnection As String
        Dim strUserID As String = "sa"
        Dim strAuthentication As String = ""
        Dim bIsWindowsSecurityUsed As Boolean = False

        Dim strPayrollFolder As String
        Dim strINIFile As String
        Dim strConnectionDelay As String
        Dim dblConnectionDelay As Double

        Try
            ' Stored before any step can fail, so TaxYear keeps the requested year even when
            ' connecting fails.
            TaxYear = vstrTaxYear

            ' If the connection object is never built, the caller gets Nothing. If Open fails, the
            ' caller holds an unopened connection.
            rcnnSQL = Nothing

            'read the connection settings from the ini file
            strINILine = fsoStream.ReadLine

            ' An empty ini file makes the first line Nothing, which throws here and ends in the
            ' Catch with False.
            Do

                ' The length check keeps Substring(7) inside the line. For each key, a later line
                ' overrides an earlier one.
                If strINILine.Length > 7 Then
                    If UCase(strINILine.Substring(0, 6)) = "USERID" Then
                        strUserID = strINILine.Substring(7)
                    End If
                End If

                If strINILine.Length > 10 Then
                    ' Only nine letters are compared, but Substring(11) skips eleven characters,
                    ' the length of "DataSource=".
                    If UCase(strINILine.Substring(0, 9)) = "DATASOURC" Then
                        strDataSource = strINILine.Substring(11)
                    End If
                End If

                If strINILine.Length > 14 Then
                    If UCase(strINILine.Substring(0, 14)) = "AUTHENTICATION" Then
                        strAuthentication = strINILine.Substring(13)
                        ' Any value containing WINDOWS, in any case, switches on integrated
                        ' security.
                        If strAuthentication.ToUpper().Contains("WINDOWS") Then
                            bIsWindowsSecurityUsed = True
                        End If
                    End If
                End If

                strINILine = fsoStream.ReadLine

            Loop Until strINILine Is Nothing

            fsoStream.Close()

            'establish connection
            strConnection = "Data Source=" & strDataSource & ";Database=" & mstrVariant & vstrTaxYear & ";Uid=" & strUserID & ";Pwd=<password>"
            ' With SSPI, SqlClient connects as the Windows account and ignores Uid and Pwd.
            If bIsWindowsSecurityUsed Then
                strConnection = strConnection & ";Integrated Security=SSPI"
            End If

            ' The database name is the variant followed by the tax year, so DIAMOND and 1617 give
            ' DIAMOND1617.
            rcnnSQL = New SqlClient.SqlConnection(strConnection)
            rcnnSQL.Open()

            Return True

        Catch exError As Exception

            strPayrollFolder = System.AppDomain.CurrentDomain.BaseDirectory
            strINIFile = strPayrollFolder + "datafiles\payroll.ini"
            ' The delay is read from the ini file only after a failure.
            strConnectionDelay = GetConnectionDelayFromINIFile(strINIFile)

            ' A missing file or key gives a one second wait. A non-numeric value makes CDbl throw
            ' out of this Catch to the caller.
            If strConnectionDelay <> "" Then
                dblConnectionDelay = CDbl(strConnectionDelay)
            Else
                dblConnectionDelay = 1
            End If

            ' The wait comes before returning False, so each failed attempt takes at least this
            ' many seconds.
            TimeDelay(dblConnectionDelay)

            Return False

        Finally

            fsoStream.Close()

        End Try

    End Function

    ''' <summary>
    ''' Returns the text after the first ConnectionDelay= line, or "" when the file or key is
    ''' missing.
    ''' </summary>
    Function GetConnectionDelayFromINIFile(ByVal vstrINIFile As String) As String

        Dim fsoStream As StreamReader

        Dim strConnectionDelay As String = ""
        Dim strBuffer As String

        Try

            If System.IO.File.Exists(vstrINIFile) Then

                fsoStream = New StreamReader(vstrINIFile)

                While fsoStream.Peek <> -1        'not the end of file

                    strBuffer = fsoStream.ReadLine

                    'cycle through the variables found
                    If strBuffer.Length >= 16 Then

                        ' Unlike SetConnection, this match is case-sensitive and the key must
                        ' start the line.
                        If strBuffer.Substring(0, 16) = "ConnectionDelay=" Then
                            strConnectionDelay = strBuffer.Substring(16)
                            Exit While
                        End If

                    End If

                End While

                fsoStream.Close()

            End If

        Catch e As Exception

            Throw

        Finally

            ' Set in Finally so every normal exit returns what was found. After Throw, the caller
            ' gets the exception instead.
            GetConnectionDelayFromINIFile = strConnectionDelay

        End Try

    End Function

    ''' <summary>
    ''' Waits Delay seconds while pumping messages. A zero or negative delay returns at once.
    ''' </summary>
    Public Function TimeDelay(ByVal Delay As Double) As Boolean
        'this function is not as accurate as the Windows API but is an alternative if you 
        'have issues with the Sleep API or if your timing is not too critical.
        'there is a Plus or minus 18.2 milliseconds accuracy to this function
        'use it in place of a DoEvents loop to enable the PC and other programs to other task
        Dim StartTime As Object
        ' Timer counts seconds since midnight, with a fractional part.
        StartTime = Timer

        'keep looping until time is up, or until the timer wraps at midnight
        Do While Timer < StartTime + Delay AndAlso Timer >= StartTime
            ' DoEvents keeps the form responsive, but its event handlers can run during the wait.
            System.Windows.Forms.Application.DoEvents()
        Loop

        Return True
    End Function

    Function FolderExists(ByVal FolderPath As String) As Boolean
        ' ********************************************************************************
        '   Description: Checks if a folder exists
        '          Date: 27/05/2016
        '    Parameters: [in] FolderPath comprising [Drive][Folder Path]
        '       Returns: Exists or Not Exists
        ' ********************************************************************************
        Dim oDirectory As New IO.DirectoryInfo(FolderPath)
        ' False for a missing folder and for a path that names a file.
        FolderExists = oDirectory.Exists
    End Function

    Function App_Path() As String

        Return System.AppDomain.CurrentDomain.BaseDirectory

    End Function

    Function DisplayFormIcon(ByRef rfrmCurrent As System.Windows.Forms.Form, ByVal vstrVariant As String)
        ' ********************************************************************************
        '   Description: Displays the Variant Icon as the current form's icon
        '          Date: 27/01/2016
        '    Parameters: [in]  rfrmCurrent as the form to display the icon on
        '                [in]  vstrVariant as the variant to use
        '       Returns: True
        ' ********************************************************************************
        With rfrmCurrent

            ' Names are case-sensitive. Any other variant leaves the icon unchanged, and a missing
            ' .ico file throws.
            Select Case vstrVariant

                Case "TALMEVIK"
                    Dim ooIcon As New System.Drawing.Icon(App_Path() & "\TALMEVIK.ico")
                    rfrmCurrent.Icon = ooIcon

                Case "DIAMOND"
                    Dim ooIcon As New System.Drawing.Icon(App_Path() & "\diamond.ico")
                    rfrmCurrent.Icon = ooIcon

                Case "GALRALIA"
                    Dim ooIcon As New System.Drawing.Icon(App_Path() & "\Galralia.ico")
                    rfrmCurrent.Icon = ooIcon

                Case "BELDENEX"
                    Dim ooIcon As New System.Drawing.Icon(App_Path() & "\beldenex.ico")
                    rfrmCurrent.Icon = ooIcon

            End Select
        End With

        DisplayFormIcon = True

    End Function

End Module
