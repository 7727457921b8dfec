''' <summary>
''' The program-wide names of the payroll program: the global objects that frmMDI sets before any
''' form opens, and the helper functions the forms call.
''' </summary>
Module modGlobal

    Private Const mstr_MODULE_NAME As String = "modGlobal"

    ''' <summary>
    ''' The settings file beside the program that names the payroll database.
    ''' </summary>
    Public Const gstr_INI_FILE_NAME As String = "datafiles\payroll.ini"

    Public gobjGlobalData As clsGlobalData
    Public gobjDRADANIX As DRADANIX.clsQTACBL
    Public gobjMessage As LORVAFEN.Message.clsMessage
    Public gObjReportValues As clsReportValues

#Region " Messages "

    ''' <summary>
    ''' Shows the error held in Err, with the procedure that raised it.
    ''' </summary>
    Public Sub DisplayErrorMessage(ByVal vobjErr As ErrObject)
        MsgBox("Error " & vobjErr.Number & " in " & vobjErr.Source & ":" & vbCrLf & vbCrLf & vobjErr.Description, MsgBoxStyle.Critical, ApplicationTitle())
    End Sub

    Public Sub DisplayWarningMessage(ByVal vstrMessage As String)
        MsgBox(vstrMessage, MsgBoxStyle.Exclamation, ApplicationTitle())
    End Sub

    Public Sub DisplayInformationMessage(ByVal vstrMessage As String)
        MsgBox(vstrMessage, MsgBoxStyle.Information, ApplicationTitle())
    End Sub

    Public Sub DisplayValidationMessage(ByVal vstrMessage As String)
        MsgBox(vstrMessage, MsgBoxStyle.Exclamation, ApplicationTitle())
    End Sub

    Private Function ApplicationTitle() As String
        If gobjGlobalData Is Nothing OrElse gobjGlobalData.CurrentVariant Is Nothing Then
            Return My.Application.Info.Title
        End If
        Return gobjGlobalData.CurrentVariant.ApplicationTitle
    End Function

#End Region

#Region " Forms and controls "

    ''' <summary>
    ''' Gives the form the icon of the main window.
    ''' </summary>
    Public Sub DisplayFormIcon(ByVal vfrmForm As Form)
        Dim lfrmMDI As Form = Application.OpenForms("frmMDI")

        If lfrmMDI IsNot Nothing AndAlso lfrmMDI IsNot vfrmForm Then
            vfrmForm.Icon = lfrmMDI.Icon
        End If
    End Sub

    ''' <summary>
    ''' Selects the text of a text box from the given position to its end.
    ''' </summary>
    Public Sub SelectText(ByVal vobjControl As Control, ByVal vintStart As Integer)
        If TypeOf vobjControl Is TextBoxBase Then
            With CType(vobjControl, TextBoxBase)
                .SelectionStart = vintStart
                .SelectionLength = Len(.Text)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Lets through a typed digit or control key (a decimal point too when allowed) and gives 0 for
    ''' any other key, beeping when asked to.
    ''' </summary>
    Public Function ValidDigit(ByVal vintKeyAscii As Short, ByVal vblnAllowDecimalPoint As Boolean, ByVal vblnBeep As Boolean) As Short
        If vintKeyAscii < 32 OrElse Char.IsDigit(ChrW(vintKeyAscii)) OrElse (vblnAllowDecimalPoint AndAlso ChrW(vintKeyAscii) = ".") Then
            Return vintKeyAscii
        End If
        If vblnBeep Then Beep()
        Return 0
    End Function

    ''' <summary>
    ''' Opens the program's help at the form's title.
    ''' </summary>
    Public Sub ShowHelp(ByVal vfrmForm As Form)
        Help.ShowHelp(vfrmForm, IO.Path.Combine(My.Application.Info.DirectoryPath, "payroll.chm"), HelpNavigator.KeywordIndex, vfrmForm.Text)
    End Sub

    ''' <summary>
    ''' Opens a document or web address with the program the system gives it.
    ''' </summary>
    Public Function ShellExecute(ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
        Dim lobjStart As New ProcessStartInfo(lpFile, lpParameters)

        lobjStart.UseShellExecute = True
        lobjStart.Verb = lpOperation
        lobjStart.WorkingDirectory = lpDirectory
        Process.Start(lobjStart)
        Return 33
    End Function

#End Region

#Region " Strings and dates "

    Public Function LeftString(ByVal vstrText As String, ByVal vintLength As Integer) As String
        Return Strings.Left(vstrText, vintLength)
    End Function

    Public Function RightString(ByVal vstrText As String, ByVal vintLength As Integer) As String
        Return Strings.Right(vstrText, vintLength)
    End Function

    ''' <summary>
    ''' Formats text that holds a date or a number with the given format; other text is returned
    ''' as it is.
    ''' </summary>
    Public Function FormatString(ByVal vstrText As String, ByVal vstrFormat As String) As String
        If IsNumeric(vstrText) Then
            Return Format(CDbl(vstrText), vstrFormat)
        ElseIf IsDate(vstrText) Then
            Return Format(CDate(vstrText), vstrFormat)
        End If
        Return vstrText
    End Function

    ''' <summary>
    ''' The date that the database holds for a date not set.
    ''' </summary>
    Public Function DateNotDefined() As Date
        Return #1/1/1800#
    End Function

    ''' <summary>
    ''' The text of an empty date box (mask 00/00/0000).
    ''' </summary>
    Public Function DateEmpty() As String
        Return "  /  /"
    End Function

    Public Function DateSeparator() As String
        Return Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator
    End Function

    ''' <summary>
    ''' The Julian day number of a date.
    ''' </summary>
    Public Function CDate2Julian(ByVal vdtmDate As Date) As Integer
        Return CInt(Math.Floor(vdtmDate.ToOADate())) + 2415019
    End Function

    ''' <summary>
    ''' The last day of the named month of this year; the name is written in full or, when said,
    ''' abbreviated.
    ''' </summary>
    Public Function LastDayOfMonth(ByVal vstrMonthName As String, ByVal vblnAbbreviated As Boolean) As Integer
        Dim lintMonth As Integer

        For lintMonth = 1 To 12
            If String.Compare(MonthName(lintMonth, vblnAbbreviated), vstrMonthName, True) = 0 Then
                Return Date.DaysInMonth(Year(Today), lintMonth)
            End If
        Next
        Err.Raise(5, mstr_MODULE_NAME & ".LastDayOfMonth", "'" & vstrMonthName & "' is not a month.")
    End Function

#End Region

#Region " Registration "

    ''' <summary>
    ''' A registration PIN is valid only when the PIN issuer's key verifies it. That key and its rule
    ''' are not part of this program and no key is made here, so no PIN is valid.
    ''' </summary>
    Public Function IsPINValid(ByVal vstrRegistrationPIN As String) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Product codes (PIN group 3) that carry auto-enrolment: the second code of each pair in
    ''' frmRegistration's product table.
    ''' </summary>
    Private ReadOnly mastrAUTO_ENROLMENT_CODES As String() = {"7012", "7052", "7102", "7252", "7502", "7007", "7804", "7668",
        "7603", "7607", "7612", "7627", "7652", "7602", "7701", "7903", "7904", "7907", "7912", "7927", "7952", "7906", "7959",
        "7909", "8001", "7968", "7017", "7057", "7107", "7257", "7507", "7697", "7609", "7613", "7618", "7633", "7658", "7692",
        "7693", "7016", "7056", "7106", "7256", "7506", "7606", "7696"}

    ''' <summary>
    ''' Sets AutoEnrolmentPIN from the registration's product code; last year's codes (starting
    ''' with 6) count as this year's.
    ''' </summary>
    Public Sub SetAutoEnrolmentPINIndicator(ByVal vobjRegistration As DRADANIX.clsRegistration)
        Dim lstrProductCode As String = "" & vobjRegistration.RegistrationPINGroup3

        If lstrProductCode.StartsWith("6") Then lstrProductCode = "7" & Mid(lstrProductCode, 2)
        gobjGlobalData.AutoEnrolmentPIN = Array.IndexOf(mastrAUTO_ENROLMENT_CODES, lstrProductCode) >= 0
    End Sub

    ''' <summary>
    ''' Puts the product that the code names into the main window's title.
    ''' </summary>
    Public Sub SetApplicationTitle(ByVal vstrProductCode As String)
        Dim lfrmMDI As Form = Application.OpenForms("frmMDI")
        Dim lstrProduct As String

        Select Case Mid(vstrProductCode, 2, 1)
            Case "6" : lstrProduct = "Payroll Bureau"
            Case "8" : lstrProduct = "Payroll Assistant"
            Case "9" : lstrProduct = "Payroll Specialist"
            Case Else : lstrProduct = "Payroll Manager"
        End Select
        If lfrmMDI IsNot Nothing Then
            lfrmMDI.Text = ApplicationTitle() & " - " & lstrProduct
        End If
    End Sub

#End Region

#Region " Pay periods and HMRC submissions "

    ''' <summary>
    ''' The first and last day of tax period vlngTaxWM at the employee's pay frequency, in this
    ''' tax year or, when vlngNextTaxYear is not 0, the next.
    ''' </summary>
    Public Function ReturnPayPeriodStartAndEnd(ByVal vlngTaxWM As Integer, ByVal vlngPKEmployee As Integer, ByRef rdtmStart As Date, ByRef rdtmEnd As Date, ByVal vlngNextTaxYear As Integer, ByVal venmPayPeriodPRPType As DraleRix.AutoEnrolment.Enums.PayPeriodPRPType) As Boolean
        Dim lobjEmployees As New DRADANIX.clsEmployees
        Dim lobjPayFrequencys As New DRADANIX.clsLUPayFrequencys

        If Not gobjDRADANIX.QGoldSelectEntity("Employee", vlngPKEmployee, lobjEmployees) Then Return False
        If Not gobjDRADANIX.QGoldSelectEntity("LUPayFrequency", lobjEmployees.Item(1).FKLUPayFrequency, lobjPayFrequencys) Then Return False
        Return New CALDATIX.clsPay().GetStartAndEndOfTaxPeriod(vlngNextTaxYear <> 0, vlngTaxWM, lobjPayFrequencys.Item(1).PayFrequency, rdtmStart, rdtmEnd)
    End Function

    ''' <summary>
    ''' The number of open companies that share the PAYE scheme (tax district and reference): the
    ''' parts of an alignment submission.
    ''' </summary>
    Public Function SetNumberOfParts(ByVal vlngFKTaxDistrict As Integer, ByVal vstrTaxRef As String, ByRef robjrsPayrollNo As ADODB.Recordset) As Integer
        Dim lobjCompanys As New DRADANIX.clsCompanys
        Dim lobjCompany As DRADANIX.clsCompany
        Dim lintParts As Integer = 0

        If gobjDRADANIX.QGoldSelectCompanies(lobjCompanys) Then
            For Each lobjCompany In lobjCompanys.CollectionObj
                If Not lobjCompany.Closed AndAlso lobjCompany.FKTaxDistrict = vlngFKTaxDistrict AndAlso lobjCompany.TaxRef = vstrTaxRef Then
                    lintParts = lintParts + 1
                End If
            Next
        End If
        Return lintParts
    End Function

    ''' <summary>
    ''' True when no other open company shares the PAYE scheme.
    ''' </summary>
    Public Function IsTaxOfficePAYEUnique(ByVal vlngFKTaxDistrict As Integer, ByVal vstrTaxRef As String) As Boolean
        Return SetNumberOfParts(vlngFKTaxDistrict, vstrTaxRef, Nothing) <= 1
    End Function

    ''' <summary>
    ''' What the HMRC submission functions say: the sender to HMRC's Government Gateway and the
    ''' documents it sends are not part of these files.
    ''' </summary>
    Private Function NoGateway(ByVal vstrDocument As String) As Boolean
        DisplayInformationMessage("The " & vstrDocument & " cannot be sent: the HMRC Government Gateway sender is not part of this program.")
        Return False
    End Function

    Public Function SubmitRTIDocument(ByVal venmType As qgRTISubmissionTypeEnum, ByVal vobjCompany As DRADANIX.clsCompany, ByVal vlngFKLUPayFrequency As Integer, ByVal vlngStartPeriod As Integer, ByVal vlngEndPeriod As Integer, ByVal vblnArg6 As Boolean, ByVal vblnArg7 As Boolean, ByVal vobjEmployees As DRADANIX.clsEmployees, ByRef rlngRTILogPKID As Long, ByVal vblnArg10 As Boolean, ByVal vblnArg11 As Boolean, ByVal vblnArg12 As Boolean, ByVal vblnArg13 As Boolean, ByVal vlngArg14 As Integer) As Boolean
        Return NoGateway(venmType.ToString().Replace("qgRTISubmissionType", "") & " of " & vobjCompany.CompanyName)
    End Function

    Public Function SubmitEPSAfterEYU(ByVal vlngStartPeriod As Integer, ByVal vlngEndPeriod As Integer) As Boolean
        Return NoGateway("EPS")
    End Function

    Public Function EOYValidationReport(ByVal vlngPKCompany As Integer, ByVal vblnArg2 As Boolean, ByVal vlngArg3 As Integer, ByVal venmArg4 As qgDisplayLevelsEnum, ByVal vlngArg5 As Integer, ByVal venmArg6 As qgDisplayLevelsEnum, ByVal vlngArg7 As Integer, ByVal venmArg8 As qgDisplayLevelsEnum, ByVal vlngArg9 As Integer, ByVal vlngArg10 As Integer, ByVal vblnArg11 As Boolean) As Boolean
        Return NoGateway("end of year return")
    End Function

    Public Function ValidatePayeRef(ByVal vlngPKCompany As Integer) As Boolean
        Return NoGateway("P35 part")
    End Function

    Public Function PrepareXML(ByVal vlngPKCompany As Integer, ByVal vlngArg2 As Integer) As Boolean
        Return NoGateway("submission")
    End Function

    Public Function BuildWNUXML(ByVal vlngPKCompany As Integer, ByVal vlngPKEmployee As Integer) As Boolean
        Return NoGateway("WNU")
    End Function

#End Region

End Module
