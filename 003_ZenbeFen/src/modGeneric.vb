Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' General routines of the migration utility: the settings-file reader, the error message, date
''' helpers, the source connection that the SQL updates of the source use, and the uniqueness
''' checks of target look-up rows.
''' </summary>
Module modGeneric

    Private Const mstr_MODULE_NAME As String = "modGeneric"

    ''' <summary>
    ''' Reads vstrKey in [vstrSection] of the settings file vstrINIFile into rstrValue, trimmed.
    ''' Sections and keys match in any case. False, with rstrValue unchanged, when the file, the
    ''' section or the key is missing.
    ''' </summary>
    Public Function GetINIFileString(ByVal vstrINIFile As String, ByVal vstrSection As String, ByVal vstrKey As String, ByRef rstrValue As String) As Boolean

        Dim lblnInSection As Boolean
        Dim lstrLine As String
        Dim lintEquals As Integer

        GetINIFileString = False

        If Not File.Exists(vstrINIFile) Then
            Exit Function
        End If

        For Each lstrLine In File.ReadAllLines(vstrINIFile)
            lstrLine = Trim(lstrLine)
            If lstrLine.StartsWith("[") And lstrLine.EndsWith("]") Then
                lblnInSection = String.Equals(lstrLine.Substring(1, lstrLine.Length - 2).Trim, vstrSection, StringComparison.OrdinalIgnoreCase)
            ElseIf lblnInSection Then
                lintEquals = lstrLine.IndexOf("=")
                If lintEquals > 0 AndAlso String.Equals(lstrLine.Substring(0, lintEquals).Trim, vstrKey, StringComparison.OrdinalIgnoreCase) Then
                    rstrValue = lstrLine.Substring(lintEquals + 1).Trim
                    GetINIFileString = True
                    Exit Function
                End If
            End If
        Next

    End Function

    ''' <summary>
    ''' Shows the error with its number, description and where it arose.
    ''' </summary>
    Public Sub DisplayErrorMessage(ByVal vobjError As ErrObject)

        MsgBox("Error " & vobjError.Number & ": " & vobjError.Description & vbCrLf & vbCrLf & "Source: " & vobjError.Source, _
               MsgBoxStyle.Critical, My.Application.Info.Title)

    End Sub

    ''' <summary>
    ''' The day number of a date, so that dates compare by day whatever their time.
    ''' </summary>
    Public Function CDate2Julian(ByVal vdtmDate As Date) As Long

        CDate2Julian = CLng(Math.Floor(vdtmDate.ToOADate()))

    End Function

    ''' <summary>
    ''' The separator of the current culture's short dates, which CDate reads.
    ''' </summary>
    Public Function DateSeparator() As String

        DateSeparator = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator

    End Function

    ''' <summary>
    ''' The date that stands for a date not set, 01/01/1800.
    ''' </summary>
    Public Function DateNotDefined() As Date

        DateNotDefined = #1/1/1800#

    End Function

    ''' <summary>
    ''' A random string of vintLength characters: capital letters and digits, or only digits when
    ''' vblnAlphaNumeric is False.
    ''' </summary>
    Public Function GenerateRandomString(ByVal vintLength As Integer, ByVal vblnAlphaNumeric As Boolean) As String

        Const cstrALPHANUMERIC As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        Const cstrNUMERIC As String = "0123456789"

        Static sobjRandom As New Random
        Dim lstrCharacters As String = If(vblnAlphaNumeric, cstrALPHANUMERIC, cstrNUMERIC)
        Dim lobjResult As New System.Text.StringBuilder
        Dim lintIndex As Integer

        For lintIndex = 1 To vintLength
            lobjResult.Append(lstrCharacters(sobjRandom.Next(lstrCharacters.Length)))
        Next

        GenerateRandomString = lobjResult.ToString

    End Function

    ''' <summary>
    ''' Opens rsconConnection on database vstrDatabaseName of vstrDataSource, with SQL Server
    ''' authentication as vstrUserID (sa when empty) or with Windows authentication. False, with
    ''' the connection closed, when it cannot be opened.
    ''' </summary>
    Public Function Connect(ByRef rsconConnection As SqlConnection, ByVal vblnUseSQLServerAuthentication As Boolean, ByVal vstrDataSource As String, ByVal vstrDatabaseName As String, ByVal vstrUserID As String) As Boolean

        Dim lstrConnection As String

        lstrConnection = "Data Source=" & vstrDataSource & ";Initial Catalog=" & vstrDatabaseName
        If vblnUseSQLServerAuthentication Then
            lstrConnection &= ";User ID=" & If(Trim(vstrUserID) = "", "sa", vstrUserID)
        Else
            lstrConnection &= ";Integrated Security=SSPI"
        End If

        Try
            rsconConnection.ConnectionString = lstrConnection
            rsconConnection.Open()
            Connect = True
        Catch ex As Exception
            rsconConnection.Close()
            WriteToFile("Connect to " & vstrDatabaseName, False, ex.Message)
            Connect = False
        End Try

    End Function

    ''' <summary>
    ''' True when no target bank look-up has the sort code of robjLUBank; otherwise False, with
    ''' PKLUBank set to the key of the bank that has it.
    ''' </summary>
    Public Function IsLUBankRecordUnique(ByRef robjLUBank As DRADANIX.clsLUBank) As Boolean

        Dim lcolLUBanks As New DRADANIX.clsLUBanks
        Dim lobjLUBank As DRADANIX.clsLUBank

        IsLUBankRecordUnique = True

        If gobjQTACBLTarget.QGoldSelectEntities("LUBank", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, lcolLUBanks) Then
            For Each lobjLUBank In lcolLUBanks.CollectionObj
                If Trim(lobjLUBank.BankSortCode) = Trim(robjLUBank.BankSortCode) Then
                    robjLUBank.PKLUBank = lobjLUBank.PKLUBank
                    IsLUBankRecordUnique = False
                    Exit For
                End If
            Next
        End If

    End Function

    ''' <summary>
    ''' True when no target tax district has the district of robjTaxDistrict; otherwise False,
    ''' with PKTaxDistrict set to the key of the one that has it.
    ''' </summary>
    Public Function IsTaxDistrictRecordUnique(ByRef robjTaxDistrict As DRADANIX.clsTaxDistrict) As Boolean

        Dim lcolTaxDistricts As New DRADANIX.clsTaxDistricts
        Dim lobjTaxDistrict As DRADANIX.clsTaxDistrict

        IsTaxDistrictRecordUnique = True

        If gobjQTACBLTarget.QGoldSelectEntities("TaxDistrict", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, lcolTaxDistricts) Then
            For Each lobjTaxDistrict In lcolTaxDistricts.CollectionObj
                If Trim(lobjTaxDistrict.TaxDistrict) = Trim(robjTaxDistrict.TaxDistrict) Then
                    robjTaxDistrict.PKTaxDistrict = lobjTaxDistrict.PKTaxDistrict
                    IsTaxDistrictRecordUnique = False
                    Exit For
                End If
            Next
        End If

    End Function

End Module
