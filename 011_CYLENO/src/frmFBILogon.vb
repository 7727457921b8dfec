' A logon form that gathers the gateway sender ID and password for the current company, sets which
' submission types may be picked, and then hands over to the form or routine for the chosen type.
' On Load, Initialise works out the EAS part count, PopulateForm fills the credentials, and
' EnableControls shows and enables options from the company's RTI flags, employee count, tax year
' and RTI log rows. The OK and test buttons write the part settings, target address and test flag
' into gobjGlobalData, then call FBILogon. FBILogon turns the checked option into
' gobjGlobalData.FBIType, checks the credentials, closes this form and opens the matching dialog
' or submits directly. QuerySubmissionStatus and EPS are read while the form loads, so callers
' must set them before showing it.
Imports System.IO
Imports DRADANIX.clsQTACBL
Imports DRADANIX.clsCompanyExtensions.qgCoTaxUTRReferences
Imports DRADANIX.clsIndividualExtensions.qgNINOReferences
Imports LORVAFEN.clsPayrollLibrary
Imports LORVAFEN.clsPayrollLibrary.qgCheckTypeEnum
Imports DRADANIX.clsLUSalaryElementExtensions.qgLUSalElemReferences
Imports DraleRix.clsShared
Imports DraleRix.clsGeneric
Imports DraleRix.clsCommonDeclarations.qgP11Contents
Imports DRADANIX.clsLUTaxCodeExtensions
Imports DRADANIX.clsIndividualExtensions.qgAddresses
Imports DRADANIX.clsTitleExtensions.qgTitleReferences
Imports DRADANIX.clsCompanyExtensions.qgContractorReferences
Imports DRADANIX.clsLUCellCode0910Extensions
Imports DRADANIX.clsLUCellCode1011Extensions
Imports DRADANIX.clsLUCellCode1112Extensions
Imports DRADANIX.clsLUCellCode1213Extensions
Imports DRADANIX.clsLUCellCode1314Extensions
Imports DRADANIX.clsLUCellCode1415Extensions
Imports DRADANIX.clsLUCellCode1516Extensions
Imports DRADANIX.clsLUCellCode1617Extensions
Imports DRADANIX.clsContactExtensions.qgContactReferences
Imports DraleRix.clsCommonDeclarations.qgPersonalReferences
Imports DraleRix.clsCommonDeclarations
Imports DRADANIX.clsLUTaxCodeChangeExtensions.qgTaxCodeConstants

''' <summary>
''' Only one of the two option frames, fraRTIType or fraFBIType, is visible at a time, and FBILogon
''' reads the choice from whichever one EnableControls made visible.
''' </summary>
Friend Class frmFBILogon
#Region " Constants "
    ''' <summary>
    ''' Matches the "frmFBI" prefix written into the Err.Source strings of the handlers below.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "frmFBI"
#End Region

#Region " Enumerations "
    Private Enum qgFormStateEnum
        qgFormStateDefault
        qgFormStateModification
    End Enum
#End Region

#Region " Member Variables "
    Private mblnDirty As Boolean
    ''' <summary>
    ''' Backs Populated: it is cleared at the start of Initialise and set only after Initialise
    ''' finishes, so it stays False if loading raised an error.
    ''' </summary>
    Private mblnPopulated As Boolean
    ''' <summary>
    ''' Backs QuerySubmissionStatus; it is read during Load by EnableControls and Initialise, and
    ''' again by FBILogon to choose query mode over submission.
    ''' </summary>
    Private mblnQuerySubmissionStatus As Boolean
    ''' <summary>
    ''' Backs EPS; when True, the last step of EnableControls checks and enables the EPS option,
    ''' overriding any earlier disabling.
    ''' </summary>
    Private mblnEPS As Boolean
#End Region

#Region " Properties "
    ''' <summary>
    ''' Must be set before the form loads, because EnableControls reads it only once, during Load.
    ''' </summary>
    Public Property EPS() As Boolean
        Get
            Return mblnEPS
        End Get
        Set(ByVal value As Boolean)
            mblnEPS = value
        End Set
    End Property

    ''' <summary>
    ''' When True, the title becomes the query-status title, extra options are shown, and FBILogon
    ''' opens frmFBIMain to poll status instead of starting a submission.
    ''' </summary>
    Public Property QuerySubmissionStatus() As Boolean
        Get
            Return mblnQuerySubmissionStatus
        End Get
        Set(ByVal Value As Boolean)
            mblnQuerySubmissionStatus = Value
        End Set
    End Property

    ''' <summary>
    ''' Reports whether Initialise finished without error.
    ''' </summary>
    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property
#End Region

#Region " Event Procedures "

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' Closes without calling FBILogon, but values Initialise already wrote to gobjGlobalData
        ' stay as set, such as FBIMode = True and EASNumberOfParts = 0.
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        On Error GoTo PROC_ERR
        ' A blank part count means a single-part EAS with no part ID. Any other value is used as
        ' the count, and the company key becomes the unique part ID. For example "3" gives
        ' EASNumberOfParts = 3 and EASUniquePartID = PKCompany as text. Text that CInt cannot
        ' convert raises and goes to PROC_ERR.
        If txtNumberOfParts.Text = "" Then
            gobjGlobalData.EASNumberOfParts = 1
            gobjGlobalData.EASUniquePartID = ""
        Else
            gobjGlobalData.EASNumberOfParts = CInt(txtNumberOfParts.Text)
            gobjGlobalData.EASUniquePartID = CStr(gobjGlobalData.CurrentCompany.PKCompany)
        End If
        ' Targets the live gateway and clears the test flag before FBILogon reads them.
        gobjGlobalData.TestWebsite = "https://secure.gateway.gov.uk/submission"
        gobjGlobalData.FBITest = False
        FBILogon()
        Exit Sub
' Errors whose source is the bare project name are relabelled with the form and handler, so the
' message shows where they arose; errors from other sources keep their own source. The same
' pattern repeats in the handlers below.
PROC_ERR:
        If UCase(Err.Source) = "CYLENO" Then Err.Source = "frmFBI.cmdOK_Click"
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' The test-gateway variant of the OK button: same part-count logic, but it sets the test
    ''' address, sets FBITest to True, and also needs a usable timestamp before it calls FBILogon.
    ''' </summary>
    Private Sub cmdVSIPS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVSIPS.Click
        Dim pblnOK As Boolean = True

        On Error GoTo PROC_ERR
        If txtNumberOfParts.Text = "" Then
            gobjGlobalData.EASNumberOfParts = 1
            gobjGlobalData.EASUniquePartID = ""
        Else
            gobjGlobalData.EASNumberOfParts = CInt(txtNumberOfParts.Text)
            gobjGlobalData.EASUniquePartID = CStr(gobjGlobalData.CurrentCompany.PKCompany)
        End If
        ' These diagnostic messages appear only when a folder with this name exists relative to
        ' the current working directory.
        If Directory.Exists("TALMEVIK DEV MSG") Then DisplayInformationMessage("cmdVSIPS_Click")
        gobjGlobalData.TestWebsite = "https://secure.dev.gateway.gov.uk/submission"
        gobjGlobalData.FBITest = True
        If Directory.Exists("TALMEVIK DEV MSG") Then DisplayInformationMessage("Before call to FBILogon()")
        ' Today's date is the default timestamp; a valid date typed in mecTimeStamp1 replaces it.
        gobjGlobalData.TimeStamp = CStr(Today)
        If IsDate(mecTimeStamp1.Text) Then
            gobjGlobalData.TimeStamp = mecTimeStamp1.Text
        Else
            ' The masked box's empty form is treated as no entry: the box is cleared and today's
            ' date is kept. Any other text that is not a date shows a message and blocks the
            ' logon.
            If mecTimeStamp1.Text = "  /  /" Then
                mecTimeStamp1.Text = ""
            Else
                DisplayValidationMessage("Invalid Timestamp.")
                pblnOK = False
            End If
        End If

        ' FBILogon runs only when the timestamp check passed. The part settings above are written
        ' to the globals either way.
        If pblnOK Then FBILogon()
        Exit Sub

PROC_ERR:
        If UCase(Err.Source) = "CYLENO" Then Err.Source = "frmFBI.cmdVSIPS_Click"
        DisplayErrorMessage(Err)

    End Sub

    Private Sub frmFBILogon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 anywhere on the form opens help for this form.
        If e.KeyCode = Keys.F1 Then ShowHelp(Me)
    End Sub

    Private Sub frmFBILogon_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        On Error GoTo PROC_ERR

        ' Initialise re-raises its errors instead of showing them, so they are reported here with
        ' the Load source.
        Initialise()

        Exit Sub
PROC_ERR:
        If UCase(Err.Source) = "CYLENO" Then Err.Source = "frmFBI.Form_Load"
        DisplayErrorMessage(Err)
    End Sub

    Private Sub txtPassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPassword.Enter
        SelectText(txtPassword, 0)
    End Sub

    Private Sub txtPassword_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPassword.Validating
        ' Starts from the incoming Cancel value, so a cancellation already set elsewhere is not
        ' cleared.
        Dim Cancel As Boolean = eventArgs.Cancel

        ' An empty password cancels validation, which keeps focus in the box until something is
        ' typed.
        If Len(txtPassword.Text) = 0 Then
            DisplayWarningMessage("You must enter a value for Password")
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtRetypePassword_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRetypePassword.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Character code 22 is the Ctrl+V keystroke. The retype box is emptied and the key is
        ' swallowed, so the second password has to be typed by hand.
        If KeyAscii = 22 Then
            txtRetypePassword.Text = ""
            KeyAscii = 0
            DisplayValidationMessage("You can not copy your password into this field.")
        End If

        ' Writing back Chr(0) and setting Handled stops the control from inserting the key; any
        ' other code passes through unchanged.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtSenderID_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSenderID.Enter
        SelectText(txtSenderID, 0)
    End Sub

    ''' <summary>
    ''' Same rule as the password box: an empty sender ID cancels validation and holds focus.
    ''' </summary>
    Private Sub txtSenderID_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSenderID.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If Len(txtSenderID.Text) = 0 Then
            DisplayWarningMessage("You must enter a value for Sender ID")
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Prepares the form on Load: it resets the flags, fills the EAS part fields from
    ''' SetNumberOfParts, loads the credentials, sets option availability and the title, and marks
    ''' the form as in FBI mode. Errors are re-raised to the Load handler.
    ''' </summary>
    Private Function Initialise() As Boolean
        Dim pintNoOfParts As Integer
        Dim pobjCursor As Cursor
        Dim pstrNoOfParts As String
        Dim pobjrsPayrollNo As ADODB.Recordset = Nothing

        On Error GoTo PROC_ERR
        Populated = False
        ' Cleared on every load, so a previous session's value does not carry into this one.
        gobjGlobalData.EPSFuturePeriodOfInactivity = False

        ' The caller's cursor is kept so it can be restored once loading finishes.
        pobjCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor

        DisplayFormIcon(Me)

        ' Resets the global part settings before recomputing them from the company's tax district
        ' and reference.
        gobjGlobalData.EASNumberOfParts = 0
        gobjGlobalData.EASUniquePartID = ""
        pintNoOfParts = SetNumberOfParts(gobjGlobalData.CurrentCompany.FKTaxDistrict, gobjGlobalData.CurrentCompany.TaxRef, pobjrsPayrollNo)
        ' A result of 0 is shown as one part. For example 0 gives "1" with a blank part ID, and 3
        ' gives "3" with the company key as the part ID.
        If pintNoOfParts = 0 Then
            pstrNoOfParts = "1"
        Else
            pstrNoOfParts = pintNoOfParts.ToString
        End If
        txtNumberOfParts.Text = pstrNoOfParts
        If pstrNoOfParts = "1" Then
            txtUniquePartID.Text = ""
        Else
            txtUniquePartID.Text = CStr(gobjGlobalData.CurrentCompany.PKCompany)
        End If

        ' EnableControls runs after the boxes are filled. Setting Checked on options there raises
        ' the CheckedChanged handlers below, which show or hide the EAS and pay-frequency fields.
        PopulateForm()
        EnableControls()
        If QuerySubmissionStatus Then
            Me.Text = "FBI Query Status"
        Else
            Me.Text = "FBI Submission"
        End If
        ' Set on every successful load, before any submission is chosen, and not cleared when the
        ' form is cancelled.
        gobjGlobalData.FBIMode = True
        Cursor.Current = pobjCursor

        Populated = True

        Exit Function
' Re-raises with this method's source so the Load handler shows one message.
PROC_ERR:
        If UCase(Err.Source) = "CYLENO" Then Err.Source = "frmFBI.Initialise"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Decides which frame and which options the user sees. For RTI-enabled setups it weighs
    ''' onboarding status, employee count, the tax-year cut-off and pending RTI log rows; it then
    ''' applies bureau or specialist rights, PAYE uniqueness, CIS reference checks and the EPS
    ''' override in that order. Later steps can undo earlier ones, so the order matters.
    ''' </summary>
    Private Sub EnableControls()
        Dim pblnHasPendingEAS As Boolean
        Dim pblnContinue As Boolean = True
        Dim pobjCompanyExtensions As DRADANIX.clsCompanyExtensions
        Dim pobjrsQueueItems As ADODB.Recordset
        Dim pstrTaxYear As String
        Dim pstrSQL As String = ""
        Dim pobjrsEmployees As ADODB.Recordset

        On Error GoTo PROC_ERR
        'If the company is not RTI enabled - do not show this option
        cmdQueryEASSubmissionStatus.Visible = False
        ' The RTI frame needs both the configuration and the company to be RTI-enabled; otherwise
        ' only the older FBI frame is shown.
        If gobjGlobalData.CurrentConfiguration.RTIEnabled And gobjGlobalData.CurrentCompany.RTIEnabled Then
            fraRTIType.Visible = True
            fraFBIType.Visible = False
            If QuerySubmissionStatus Then optRTIEYU.Visible = True
            ' An onboarded company cannot send EAS. Its EYU option is disabled when the log
            ' already holds a period-12 EYU with status P or S.
            If gobjGlobalData.CurrentCompany.RTIOnboarded Then
                optRTIFPS.Enabled = True
                optRTIFPS.Checked = True
                optRTIEPS.Enabled = True
                optRTIEAS.Enabled = False
                optRTIEYU.Enabled = True
                pobjrsQueueItems = New ADODB.Recordset
                pstrSQL = "Select * from tblRTILog where lngFKCompany = " & CStr(gobjGlobalData.CurrentCompany.PKCompany) & " AND strRTIMessageType = 'EYU' AND (strStatus = 'P' or strStatus = 'S') and lngEndPeriod = 12"
                If gobjDRADANIX.QGoldSelectRecordset(pstrSQL, pobjrsQueueItems, 1) Then
                    ' A recordset that is at both BOF and EOF is empty, so any matching log row
                    ' counts as an existing EYU.
                    If Not (pobjrsQueueItems.BOF And pobjrsQueueItems.EOF) Then
                        optRTIEYU.Enabled = False
                    End If
                End If
                pobjrsQueueItems = Nothing
            Else
                ' A company that is not onboarded starts with every RTI option enabled and FPS
                ' checked; the checks below then narrow this.
                optRTIFPS.Enabled = True
                optRTIFPS.Checked = True
                optRTIEPS.Enabled = True
                optRTIEAS.Enabled = True
                optRTIEYU.Enabled = True
                pobjrsEmployees = New ADODB.Recordset
                If gobjDRADANIX.TALMEVIKSelectEmployeesForCompanyRst(gobjGlobalData.CurrentCompany.PKCompany, True, pobjrsEmployees, qgEmployeesForCompanySelectOptions.qgSelectAll) Then
                    ' At 250 or more employees, FPS and EPS are switched off and EAS is checked.
                    ' For example, 249 employees keep the defaults, while 250 forces EAS.
                    If pobjrsEmployees.RecordCount >= 250 Then
                        optRTIFPS.Enabled = False
                        optRTIEPS.Enabled = False
                        optRTIEAS.Enabled = True
                        optRTIEAS.Checked = True
                    End If
                End If

                ' Takes the year after the dash, e.g. "2016-2017" gives "2017", so the cut-off is
                ' 20/04/2017. This assumes TaxYear is "yyyy-yyyy".
                pstrTaxYear = gobjGlobalData.TaxYear.Substring(5)
                ' Once today is past 20 April of that year, FPS is disabled and unchecked.
                If gobjGlobalData.CurrentConfiguration.RTIEnabled Then
                    If Today > New Date(CInt(pstrTaxYear), 4, 20) Then
                        optRTIFPS.Enabled = False
                        optRTIFPS.Checked = False
                    End If
                End If

                pobjrsQueueItems = New ADODB.Recordset
                ' A pending EAS row disables the EAS option and reveals the button that queries
                ' its status.
                pstrSQL = "Select * from tblRTILog where lngFKCompany = " & CStr(gobjGlobalData.CurrentCompany.PKCompany) & " AND strRTIMessageType = 'EAS' AND strStatus = 'P'"
                If gobjDRADANIX.QGoldSelectRecordset(pstrSQL, pobjrsQueueItems, 1) Then
                    If Not (pobjrsQueueItems.BOF And pobjrsQueueItems.EOF) Then
                        pblnHasPendingEAS = True
                    End If
                End If
                pobjrsQueueItems = Nothing
                If pblnHasPendingEAS Then
                    optRTIEAS.Enabled = False
                    cmdQueryEASSubmissionStatus.Visible = True
                End If

                pobjrsQueueItems = New ADODB.Recordset
                ' Blocks a second year-end EYU while a period-12 EYU is pending or has status S.
                pstrSQL = "Select * from tblRTILog where lngFKCompany = " & CStr(gobjGlobalData.CurrentCompany.PKCompany) & " AND strRTIMessageType = 'EYU' AND lngEndPeriod = 12 and (strStatus = 'P' or strStatus = 'S') "
                If gobjDRADANIX.QGoldSelectRecordset(pstrSQL, pobjrsQueueItems, 1) Then
                    If Not (pobjrsQueueItems.BOF And pobjrsQueueItems.EOF) Then
                        optRTIEYU.Enabled = False
                    End If
                End If
                pobjrsQueueItems = Nothing
            End If

            ' Applies the FPS cut-off on both onboarded and non-onboarded paths. Substring(5)
            ' throws if TaxYear is shorter than five characters, and the error goes to PROC_ERR.
            pstrTaxYear = gobjGlobalData.TaxYear.Substring(5)
            If gobjGlobalData.CurrentConfiguration.RTIEnabled Then
                If Today > New Date(CInt(pstrTaxYear), 4, 20) Then
                    optRTIFPS.Enabled = False
                    optRTIFPS.Checked = False
                End If
            End If
        Else
            ' Outside RTI, the EAS status query has no place, so its button stays hidden.
            fraRTIType.Visible = False
            fraFBIType.Visible = True
            cmdQueryEASSubmissionStatus.Visible = False
        End If

        ' Options 6 and 7 are open only to bureau or specialist users.
        If gobjGlobalData.Bureau Or gobjGlobalData.Specialist Then
            OptFBIType(6).Enabled = True
            OptFBIType(7).Enabled = True
        Else
            OptFBIType(6).Enabled = False
            OptFBIType(7).Enabled = False
        End If
        ' The test-gateway button appears only on a machine that has this developer folder, and
        ' only for an RTI-enabled company.
        If Directory.Exists("C:\TALMEVIK Developer") Then
            If gobjGlobalData.CurrentCompany.RTIEnabled Then
                cmdVSIPS.Visible = True
            Else
                cmdVSIPS.Visible = False
            End If
        Else
            cmdVSIPS.Visible = False
        End If

        'Full and Complete
        If IsTaxOfficePAYEUnique(gobjGlobalData.CurrentCompany.FKTaxDistrict, gobjGlobalData.CurrentCompany.TaxRef) Then
            ' A unique tax office and PAYE pair selects option 4.
            OptFBIType(4).Enabled = True
            OptFBIType(4).Checked = True
        Else
            ' Otherwise option 4 is barred: an ordinary user falls back to option 5, and a bureau
            ' or specialist user to option 6, which was enabled above.
            OptFBIType(4).Enabled = False
            If Not gobjGlobalData.Bureau And Not gobjGlobalData.Specialist Then
                If Not QuerySubmissionStatus Then
                End If
                OptFBIType(5).Checked = True
            Else
                OptFBIType(6).Checked = True
            End If
        End If
        ' Option 1 is shown only in query mode.
        If QuerySubmissionStatus Then
            OptFBIType(1).Visible = True
        End If

        'CIS Monthly Return
        pobjCompanyExtensions = New DRADANIX.clsCompanyExtensions
        ' The CIS options need a non-zero contractor UTR on the company's first extension record
        ' and a non-empty COTAXUTR. If the extension lookup fails, only the COTAXUTR check
        ' applies.
        If gobjDRADANIX.QGoldSelectEntityByFK("CompanyExtension", "Company", gobjGlobalData.CurrentCompany.PKCompany, pobjCompanyExtensions, "") Then
            If pobjCompanyExtensions(1).ContractorUTR = 0 Then
                pblnContinue = False
            End If
        End If
        If gobjGlobalData.CurrentCompany.COTAXUTR.Length = 0 Then
            pblnContinue = False
        End If
        If pblnContinue Then
            OptFBIType(9).Enabled = True
            OptFBIType(8).Enabled = True
            optRTICISMonthlyReturn.Enabled = True
            optRTICISVerification.Enabled = True
            optRTIResubmitCISMonthlyReturn.Enabled = True
        Else
            OptFBIType(9).Enabled = False
            OptFBIType(8).Enabled = False
            ' The labels appear only when the CIS options are unavailable, in both frames.
            lblCISDoc.Visible = True
            optRTICISMonthlyReturn.Enabled = False
            optRTICISVerification.Enabled = False
            optRTIResubmitCISMonthlyReturn.Enabled = False
            lblRTICISDoc.Visible = True
        End If

        ' Option 11 is visible only in query mode.
        If QuerySubmissionStatus Then
            OptFBIType(11).Visible = True
        Else
            OptFBIType(11).Visible = False
        End If

        ' Monthly CIS returns also need an Accounts Office reference of exactly 13 characters. The
        ' verification options keep whatever state the check above gave them.
        If gobjGlobalData.CurrentCompany.AccountOfficeRef.Length <> 13 Then
            OptFBIType(9).Enabled = False
            lblCISDoc.Visible = True
            optRTICISMonthlyReturn.Enabled = False
            optRTIResubmitCISMonthlyReturn.Enabled = False
            lblRTICISDoc.Visible = True
        End If

        ' Runs last, so a caller that asked for EPS gets it even where the 250-employee rule
        ' disabled it.
        If EPS Then
            optRTIEPS.Checked = True
            optRTIEPS.Enabled = True
        End If

        Exit Sub
PROC_ERR:
        If UCase(Err.Source) = "CYLENO" Then Err.Source = "frmFBI.EnableControls"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' The company's stored sender ID and password take priority; if there are none, the first
    ''' FBIRegistration record is used. The same value goes into both password boxes, so the match
    ''' check in FBILogon passes unless the user edits one of them.
    ''' </summary>
    Private Sub PopulateForm()
        Dim pobjFBIRegistrations As DRADANIX.clsFBIRegistrations

        On Error GoTo PROC_ERR

        If Len(gobjGlobalData.CurrentCompany.SenderId) > 0 Then
            With gobjGlobalData.CurrentCompany
                txtSenderID.Text = .SenderId
                txtPassword.Text = .AuthenicationValue
                txtRetypePassword.Text = .AuthenicationValue
            End With
        Else
            pobjFBIRegistrations = New DRADANIX.clsFBIRegistrations
            If gobjDRADANIX.QGoldSelectEntities("FBIRegistration", QGoldFieldSelectionEnum.qgFieldSelect, pobjFBIRegistrations, Nothing, QGoldSortOrderEnum.qgSortNone) Then
                txtSenderID.Text = pobjFBIRegistrations(1).SenderId
                txtPassword.Text = pobjFBIRegistrations(1).AuthenicationValue
                txtRetypePassword.Text = pobjFBIRegistrations(1).AuthenicationValue
            End If
        End If

        ' On a developer machine the timestamp defaults to today and is copied to the globals;
        ' elsewhere the box gets placeholder text.
        If Directory.Exists("C:\TALMEVIK Developer") Then
            mecTimeStamp1.Text = CStr(Today)
            gobjGlobalData.TimeStamp = mecTimeStamp1.Text
        Else
            mecTimeStamp1.Text = "__/__/____"
        End If

        Exit Sub
PROC_ERR:
        If UCase(Err.Source) = "CYLENO" Then Err.Source = "frmFBI.PopulateForm"
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Works out the chosen submission type, checks the credentials, stores them globally, closes
    ''' this form, and then routes by type: query mode opens frmFBIMain; RTI types open their
    ''' selection form or submit directly; older types apply only to non-RTI companies and may first
    ''' need validation. Errors are shown, not re-raised.
    ''' </summary>
    Public Sub FBILogon()
        Dim plngRTILogPKID As Long
        Dim pblnOK As Boolean
        Dim pobjEmployees As DRADANIX.clsEmployees
        Dim pcolEmployees As New Collection
        Dim pfrmMain As frmMain
        Dim pintFBITypeIndex As Integer
        Dim pfrmCISMonthlyReturn As frmCISMonthlyReturn
        Dim pfrmCISVerify As frmCISVerify
        Dim pfrmFBIP451 As frmFBIP451
        Dim pfrmFBIP46Company As frmFBIP46Company
        Dim pfrmP46Pension As frmP46Pension
        Dim pobjForms As System.Windows.Forms.FormCollection
        Dim pfrmEPSSelection As frmEPSSelection
        Dim pfrmFBIMain As frmFBIMain
        Dim pfrmFBIP35 As frmFBIP35
        Dim pfrmFBIP38A As frmFBIP38A
        Dim pfrmFPSSelection As frmFPSSelection
        Dim pstrMessage As String = ""

        On Error GoTo PROC_ERR

        If Directory.Exists("TALMEVIK DEV MSG") Then DisplayInformationMessage("Start of FBILogon")
        pobjEmployees = New DRADANIX.clsEmployees

        ' In the older frame, each control index is stored as the type itself, so every OptFBIType
        ' index doubles as a qgFBIType value. If more than one option were checked, the highest
        ' index would win.
        If fraFBIType.Visible = True Then
            For pintFBITypeIndex = 0 To 11
                If OptFBIType(pintFBITypeIndex).Checked = True Then
                    gobjGlobalData.FBIType = pintFBITypeIndex
                End If
            Next
        End If
        ' In the RTI frame, later checks override earlier ones, and both CIS monthly options map
        ' to the same type. If nothing is checked, FBIType keeps its earlier value.
        If fraRTIType.Visible = True Then
            If optRTIEAS.Checked Then gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EAS
            If optRTIFPS.Checked Then gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_FPS
            If optRTIEPS.Checked Then gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EPS
            If optRTIEYU.Checked Then gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EYU
            If optRTICISMonthlyReturn.Checked Then gobjGlobalData.FBIType = qgFBIType.qgFBICISMonthly
            If optRTIResubmitCISMonthlyReturn.Checked Then gobjGlobalData.FBIType = qgFBIType.qgFBICISMonthly
            If optRTICISVerification.Checked Then gobjGlobalData.FBIType = qgFBIType.qgFBICISVerification
        End If

        ' A password mismatch or a missing sender ID stops here, before anything is stored, and
        ' the form stays open.
        If txtRetypePassword.Text <> txtPassword.Text Then
            DisplayValidationMessage("Password does not match.")
        Else
            If Len(txtSenderID.Text) = 0 Then
                DisplayInformationMessage("You must enter User ID and Password.")
            Else
                ' The trimmed values are what later submission code reads from gobjGlobalData.
                gobjGlobalData.SenderID = Trim(txtSenderID.Text)
                gobjGlobalData.Password = Trim(txtPassword.Text)

                ' Each logon starts with a new report-values object before any dialog uses it.
                gObjReportValues = New clsReportValues
                ' The form closes before the next dialog opens; the rest of this method still runs
                ' on the closed instance and reads its option states.
                Me.Close()

                ' Query mode opens frmFBIMain with its status timer running and Submit disabled.
                ' Once that dialog closes, the main form's tree is rebuilt for the current
                ' company.
                If QuerySubmissionStatus Then
                    pfrmFBIMain = New frmFBIMain
                    With pfrmFBIMain
                        .QuerySubmissionStatus = QuerySubmissionStatus
                        .tmrQueryStatus.Enabled = True
                        .cmdSubmit.Enabled = False
                        .ShowDialog()
                    End With
                    pfrmFBIMain = Nothing
                    pobjForms = System.Windows.Forms.Application.OpenForms
                    pfrmMain = pobjForms("frmMain")
                    pfrmMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
                Else
                    ' Each RTI branch checks its option's Enabled state again. A disabled option
                    ' shows an "already submitted" message instead of proceeding.
                    If gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EAS Then
                        Me.Close()
                        If optRTIEAS.Enabled Then
                            SubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTISubmissionTypeEAS, gobjGlobalData.CurrentCompany, gobjGlobalData.CurrentCompany.FKLUPayFrequency, 1, 1, False, False, pobjEmployees, plngRTILogPKID, True, False, False, False, -1)
                        Else
                            DisplayInformationMessage("The EAS has already been submitted for " & gobjGlobalData.CurrentCompany.CompanyName)
                        End If
                    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_FPS Then
                        Me.Close()
                        If optRTIFPS.Enabled Then
                            pfrmFPSSelection = New frmFPSSelection
                            ' Selection dialogs are shown modally with frmMDI as owner.
                            pfrmFPSSelection.ShowDialog(frmMDI)
                            pfrmFPSSelection = Nothing
                        Else
                            DisplayInformationMessage("The FPS has already been submitted for " & gobjGlobalData.CurrentCompany.CompanyName)
                        End If
                    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EPS Then
                        Me.Close()
                        If optRTIEPS.Enabled Then
                            pfrmEPSSelection = New frmEPSSelection
                            pfrmEPSSelection.ShowDialog(frmMDI)
                            pfrmEPSSelection = Nothing
                        Else
                            DisplayInformationMessage("The EPS has already been submitted for " & gobjGlobalData.CurrentCompany.CompanyName)
                        End If
                    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EYU Then
                        Me.Close()
                        If optRTIEYU.Enabled Then
                            ' The bulk flag is set before the confirmation, so it stays True even
                            ' when the user answers No.
                            gobjGlobalData.BulkEYU = True
                            ' An onboarded company gets one EYU built from last-period change
                            ' values. Otherwise a year-to-date EYU is sent, and only if that
                            ' returns True does an EPS carrying the year-end declarations follow.
                            If gobjGlobalData.CurrentCompany.RTIOnboarded Then
                                pstrMessage = "An EYU will be created for every employee with the change values set to the last week/month figures - OK?"
                                If MsgBox(pstrMessage, MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    SubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTISubmissionTypeEYU, gobjGlobalData.CurrentCompany, gobjGlobalData.CurrentCompany.FKLUPayFrequency, 12, 12, False, False, pobjEmployees, plngRTILogPKID, True, False, False, False, -1)
                                End If
                            Else
                                pstrMessage = "An EYU will be created for each employee containing their YTD figures - OK?"
                                If MsgBox(pstrMessage, MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    ' The tax year the program works in, e.g. "2016-2017".
                                    gobjGlobalData.EYUTaxYear = gobjGlobalData.TaxYear
                                    If SubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTISubmissionTypeEYU, gobjGlobalData.CurrentCompany, gobjGlobalData.CurrentCompany.FKLUPayFrequency, 12, 12, False, False, pobjEmployees, plngRTILogPKID, True, False, False, True, -1) Then
                                        pstrMessage = "An EPS will now be created for each employee with EOY declarations."
                                        DisplayInformationMessage(pstrMessage)
                                        gobjGlobalData.GlobalEPSYearEndDeclarations = True
                                        SubmitEPSAfterEYU(12, 12)
                                    End If
                                End If
                            End If
                        Else
                            DisplayInformationMessage("The EYU has already been submitted for " & gobjGlobalData.CurrentCompany.CompanyName)
                        End If
                    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP38A And gobjGlobalData.CurrentCompany.RTIEnabled = False Then
                        pfrmFBIP38A = New frmFBIP38A
                        pfrmFBIP38A.ShowDialog(frmMDI)
                        pfrmFBIP38A = Nothing
                    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP14Part And gobjGlobalData.CurrentCompany.RTIEnabled = False Then
                        ' The end-of-year validation report must pass before the P35 form opens
                        ' with ValidationPassed set.
                        pblnOK = EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, 0, qgDisplayLevelsEnum.qgDisplayLevelNone, 0, qgDisplayLevelsEnum.qgDisplayLevelNone, 0, qgDisplayLevelsEnum.qgDisplayLevelNone, 0, 0, False)
                        If pblnOK Then
                            pfrmFBIP35 = New frmFBIP35
                            pfrmFBIP35.ValidationPassed = True
                            pfrmFBIP35.ShowDialog(frmMDI)
                            pfrmFBIP35 = Nothing
                        End If
                    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP35Part And gobjGlobalData.CurrentCompany.RTIEnabled = False Then
                        ' For the P35 part, a PAYE reference check takes the place of the
                        ' end-of-year validation.
                        If ValidatePayeRef(gobjGlobalData.CurrentCompany.PKCompany) Then
                            pfrmFBIP35 = New frmFBIP35
                            pfrmFBIP35.ValidationPassed = True
                            pfrmFBIP35.ShowDialog(frmMDI)
                            pfrmFBIP35 = Nothing
                        End If
                    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP451 And gobjGlobalData.CurrentCompany.RTIEnabled = False Then
                        pfrmFBIP451 = New frmFBIP451
                        ' One form serves both P45 types, told apart by P45Type; the part-3 branch
                        ' below also needs the end-of-year validation first.
                        pfrmFBIP451.P45Type = qgFBIType.qgFBIP451
                        pfrmFBIP451.ShowDialog(frmMDI)
                        pfrmFBIP451 = Nothing
                    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP453 And gobjGlobalData.CurrentCompany.RTIEnabled = False Then
                        pblnOK = EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, 0, qgDisplayLevelsEnum.qgDisplayLevelNone, 0, qgDisplayLevelsEnum.qgDisplayLevelNone, 0, qgDisplayLevelsEnum.qgDisplayLevelNone, 0, 0, False)
                        If pblnOK Then
                            pfrmFBIP451 = New frmFBIP451
                            pfrmFBIP451.P45Type = qgFBIType.qgFBIP453
                            pfrmFBIP451.ShowDialog(frmMDI)
                            pfrmFBIP451 = Nothing
                        End If
                    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP46 And gobjGlobalData.CurrentCompany.RTIEnabled = False Then
                        pfrmFBIP46Company = New frmFBIP46Company
                        pfrmFBIP46Company.ShowDialog(frmMDI)
                        pfrmFBIP46Company = Nothing
                    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP46Pension And gobjGlobalData.CurrentCompany.RTIEnabled = False Then
                        pfrmP46Pension = New frmP46Pension
                        pfrmP46Pension.ShowDialog(frmMDI)
                        pfrmP46Pension = Nothing
                    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIWNU And gobjGlobalData.CurrentCompany.RTIEnabled = False Then
                        ' When PrepareXML returns False, nothing is built. On success the WNU uses
                        ' the current employee, so gobjGlobalData.CurrentEmployee must be set.
                        If PrepareXML(gobjGlobalData.CurrentCompany.PKCompany, 1) = False Then
                            Me.Close()
                        Else
                            BuildWNUXML(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentEmployee.PKEmployee)
                        End If
                    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBICISMonthly Then
                        If PrepareXML(gobjGlobalData.CurrentCompany.PKCompany, 1) = False Then
                            Me.Close()
                        Else
                            pfrmCISMonthlyReturn = New frmCISMonthlyReturn
                            pfrmCISMonthlyReturn.ShowDialog(frmMDI)
                            pfrmCISMonthlyReturn = Nothing
                        End If
                    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBICISVerification Then
                        If PrepareXML(gobjGlobalData.CurrentCompany.PKCompany, 1) = False Then
                            Me.Close()
                        Else
                            pfrmCISVerify = New frmCISVerify
                            pfrmCISVerify.ShowDialog(frmMDI)
                            pfrmCISVerify = Nothing
                        End If
                    Else
                        ' The fallback for non-RTI companies runs validation and then the P35
                        ' form, shown without an owner.
                        If gobjGlobalData.CurrentCompany.RTIEnabled = False Then
                            pblnOK = EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, 0, qgDisplayLevelsEnum.qgDisplayLevelNone, 0, qgDisplayLevelsEnum.qgDisplayLevelNone, 0, qgDisplayLevelsEnum.qgDisplayLevelNone, 0, 0, False)
                            If pblnOK Then
                                pfrmFBIP35 = New frmFBIP35
                                pfrmFBIP35.ValidationPassed = True
                                pfrmFBIP35.ShowDialog()
                                pfrmFBIP35 = Nothing
                            End If
                        Else
                            DisplayInformationMessage("No option has been selected.")
                        End If
                    End If
                End If
            End If
        End If

        Exit Sub
PROC_ERR:
        If UCase(Err.Source) = "CYLENO" Then Err.Source = "frmFBI.FBILogon"
        DisplayErrorMessage(Err)
    End Sub
#End Region

    Private Sub _OptFBIType_8_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _OptFBIType_8.CheckedChanged

    End Sub

    Private Sub _OptFBIType_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptFBIType_2.CheckedChanged
    End Sub

    Private Sub _OptFBIType_10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OptFBIType_10.CheckedChanged
    End Sub

    Private Sub fraRTIType_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraRTIType.Enter

    End Sub

    ''' <summary>
    ''' Fires on both check and uncheck and sets FBIType to EAS each time; FBILogon recomputes the
    ''' type from the checked options, so this value only lasts if nothing else is checked.
    ''' </summary>
    Private Sub optRTIEAS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRTIEAS.CheckedChanged
        gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EAS
        fraPayFrequency.Visible = False
        If optRTIEAS.Checked Then
            fraEASDetails.Visible = True
            lblNumberOfParts.Visible = True
            txtNumberOfParts.Visible = True
            lblUniquePartID.Visible = True
            txtUniquePartID.Visible = True
            ' The timestamp fields appear with the EAS details only on a developer machine.
            If Directory.Exists("C:\TALMEVIK Developer") Then
                lblTimeStamp.Visible = True
                mecTimeStamp1.Visible = True
            End If
            If txtNumberOfParts.Text.Trim.Length = 0 Then

            End If
        Else
            ' Unchecking hides every EAS field, including the timestamp pair.
            fraEASDetails.Visible = False
            lblNumberOfParts.Visible = False
            txtNumberOfParts.Visible = False
            lblUniquePartID.Visible = False
            txtUniquePartID.Visible = False
            lblTimeStamp.Visible = False
            mecTimeStamp1.Visible = False
        End If

    End Sub

    Private Sub _OptFBIType_0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _OptFBIType_0.CheckedChanged

    End Sub

    ''' <summary>
    ''' Selects EAS and switches this instance to query mode, so FBILogon routes to frmFBIMain
    ''' whatever type is checked. QuerySubmissionStatus stays True on this instance afterwards.
    ''' </summary>
    Private Sub cmdQueryEASSubmissionStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQueryEASSubmissionStatus.Click
        On Error GoTo PROC_ERR

        optRTIEAS.Checked = True
        optRTIEPS.Checked = False
        optRTIEPS.Checked = False
        QuerySubmissionStatus = True
        FBILogon()

        Exit Sub
PROC_ERR:
        If UCase(Err.Source) = "CYLENO" Then Err.Source = "frmFBI.cmdQueryEASSubmissionStatus_Click"
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Filters digits through ValidDigit. A zero result swallows the key; any other code replaces
    ''' the typed character.
    ''' </summary>
    Private Sub txtNumberOfParts_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)

        KeyAscii = ValidDigit(KeyAscii, False, False)

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtNumberOfParts_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtNumberOfParts_Validating(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' A count above 1 shows the company key as the part ID; 1, 0 or blank clears it. It then
    ''' writes the globals the same way as the OK handler, so a blank count means one part.
    ''' </summary>
    Private Sub txtNumberOfParts_Validating1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If txtNumberOfParts.Text.Trim.Length > 0 Then
            If CInt(txtNumberOfParts.Text) > 1 Then
                txtUniquePartID.Text = CStr(gobjGlobalData.CurrentCompany.PKCompany)
            Else
                txtUniquePartID.Text = ""
            End If
        Else
            txtUniquePartID.Text = ""
        End If
        If txtNumberOfParts.Text = "" Then
            gobjGlobalData.EASNumberOfParts = 1
            gobjGlobalData.EASUniquePartID = ""
        Else
            gobjGlobalData.EASNumberOfParts = CInt(txtNumberOfParts.Text)
            gobjGlobalData.EASUniquePartID = CStr(gobjGlobalData.CurrentCompany.PKCompany)
        End If
    End Sub

    ''' <summary>
    ''' Fires on both check and uncheck. The pay-frequency frame is shown only for onboarded
    ''' companies. The weekly, 2-weekly and 4-weekly keys are found by case-insensitive name, and
    ''' the option matching the company's pay frequency is checked.
    ''' </summary>
    Private Sub optRTIEYU_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optRTIEYU.CheckedChanged
        Dim pobjPayFrequencys As DRADANIX.clsLUPayFrequencys
        Dim plngWeekly As Long = 0
        Dim plngTwoWeekly As Long = 0
        Dim plngFourWeekly As Long = 0
        Dim pobjPayFrequency As DRADANIX.clsLUPayFrequency

        If gobjGlobalData.CurrentCompany.RTIOnboarded Then fraPayFrequency.Visible = True Else fraPayFrequency.Visible = False
        pobjPayFrequencys = New DRADANIX.clsLUPayFrequencys
        ' If the lookup fails or a name is missing, that key stays 0.
        If gobjDRADANIX.QGoldSelectEntities("LUPayFrequency", QGoldFieldSelectionEnum.qgFieldSelect, pobjPayFrequencys, Nothing, QGoldSortOrderEnum.qgSortNone) Then
            For Each pobjPayFrequency In pobjPayFrequencys.CollectionObj
                If pobjPayFrequency.PayFrequency.ToUpper = "WEEKLY" Then plngWeekly = pobjPayFrequency.PKLUPayFrequency
                If pobjPayFrequency.PayFrequency.ToUpper = "2-WEEKLY" Then plngTwoWeekly = pobjPayFrequency.PKLUPayFrequency
                If pobjPayFrequency.PayFrequency.ToUpper = "4-WEEKLY" Then plngFourWeekly = pobjPayFrequency.PKLUPayFrequency
            Next pobjPayFrequency
        End If
        ' Select Case takes the first match, so when the lookup left the keys at 0 and the
        ' company's frequency key is also 0, Weekly is checked. Any key that matches none of the
        ' three selects Monthly.
        Select Case gobjGlobalData.CurrentCompany.FKLUPayFrequency
            Case plngWeekly
                optWeekly.Checked = True
            Case plngTwoWeekly
                opt2Weekly.Checked = True
            Case plngFourWeekly
                opt4Weekly.Checked = True
            Case Else
                optMonthly.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' Neither EPS nor FPS uses the pay-frequency choice, so selecting either one hides it.
    ''' </summary>
    Private Sub optRTIEPS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optRTIEPS.CheckedChanged

        fraPayFrequency.Visible = False

    End Sub

    Private Sub optRTIFPS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optRTIFPS.CheckedChanged

        fraPayFrequency.Visible = False

    End Sub
End Class
