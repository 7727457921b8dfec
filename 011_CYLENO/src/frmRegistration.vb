Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
''' <summary>
''' Registration screen: the user types a four-group PIN plus a name and company. Check decodes
''' group 3 into product settings shown in the labels, and Register saves the registration through
''' gobjDRADANIX and derives the global licence limits from it. State is shared through
''' gobjGlobalData. RegistrationDetails is read on load, replaced on save, and given a placeholder
''' on close if it is still absent. Load runs Initialise while Populated is False, so the Dirty
''' setter ignores everything until the form has been filled.
''' </summary>
Friend Class frmRegistration
	Inherits System.Windows.Forms.Form
	'
	'Contains the processing for the Register Screen.
	'
	'Constants
	Private Const mstr_MODULE_NAME As String = "frmRegistration"
	''' <summary>
	''' The two states passed to EnableControls. Default disables the Register button and
	''' Modification enables it.
	''' </summary>
	Private Enum qgFormStateEnum
		qgFormStateDefault = 0
		qgFormStateModification = 1
	End Enum
	
	'Form variables
	Private mblnDirty As Boolean
	''' <summary>
	''' Set True by ModificationSave after either an insert or an update. It is read only through
	''' the ExitApplication property.
	''' </summary>
	Private mblnExitApplication As Boolean
	Private mblnExitApp As Boolean
	''' <summary>
	''' Held False while Initialise runs inside Load. The Dirty setter does nothing at all, not even
	''' storing the flag, until this is True.
	''' </summary>
	Private mblnPopulated As Boolean
	''' <summary>
	''' Chooses between InsertRegistration and UpdateRegistration in ModificationSave. Initialise
	''' sets Insert in demo mode and Update otherwise. Clearing Dirty after a save switches it to
	''' Update, so a second save updates the row just inserted.
	''' </summary>
	Private mlngModificationMode As modEnums.qgModificationModeEnum
	''' <summary>
	''' Primary key of the saved registration. PopulateFormDetails captures it outside demo mode,
	''' and UpdateRegistration writes it back so the update targets the existing row.
	''' </summary>
	Private mlngPKRegistration As Integer
	''' <summary>
	''' Supplied by the opener. In cmdCheck_Click it forces the previous-year PIN warning for any
	''' typed group 3 starting with 6, whatever the stored value.
	''' </summary>
	Private mblnCalledFromMainForm As Boolean
	''' <summary>
	''' Set by the Cancel button and reset by Load; only stored here for callers to read.
	''' </summary>
	Private mblnCancelForm As Boolean
    ''' <summary>
    ''' True when the form opened in demo mode. It forces the group-3 warning in cmdCheck_Click.
    ''' Combined with a PIN lacking the auto-enrolment flag, it makes cmdRegister_Click call
    ''' CleanUpAE.
    ''' </summary>
    Private mblnFirstTimeRegister As Boolean
	''' <summary>
	''' Set by PopulateFormDetails when there is no saved registration or its group 1 is blank.
	''' cmdRegister_Click then sets flags on every User and UserCompany row.
	''' </summary>
	Private mblnNoPreviousPIN As Boolean
	''' <summary>
	''' Group 3 of the registration as it stood when the form loaded, captured before any edit.
	''' UpdateRegistration compares it with the new group 3 to decide whether to extend the expiry
	''' date.
	''' </summary>
	Private mstrPreviousPINGroup3 As String
	
    ''' <summary>
    ''' Setting Dirty drives the Register button. True enables it. False disables it and puts the
    ''' form in update mode. Before Populated is True the assignment is ignored entirely.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty

        End Get
        Set(ByVal Value As Boolean)
            Dim vlngState As qgFormStateEnum

            On Error GoTo ERROR_HANDLER

            If Populated Then
                If Value = True Then
                    vlngState = qgFormStateEnum.qgFormStateModification
                Else
                    vlngState = qgFormStateEnum.qgFormStateDefault
                    ' A cleared Dirty follows a successful save, so the registration row now
                    ' exists and later saves must update rather than insert again.
                    ModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate
                End If

                mblnDirty = Value

                EnableControls(vlngState)

            End If

            Exit Property

' Errors whose Source is CYLENO are relabelled with this member's name and raised again, so the
' caller's handler can report where the failure happened. Errors from any other source keep their
' Source and are re-raised unchanged.
ERROR_HANDLER:

            With Err

                'load up the error handler
                If UCase(.Source) = "CYLENO" Then
                    .Source = "frmRegistration.Dirty (Property Let)"
                End If

                .Raise(Err.Number, .Source, Err.Description)

            End With

        End Set
    End Property
	
    ''' <summary>
    ''' Stored flag only. Cancel sets it True and Load resets it to False.
    ''' </summary>
    Public Property CancelForm() As Boolean
        Get
            CancelForm = mblnCancelForm
        End Get
        Set(ByVal Value As Boolean)
            mblnCancelForm = Value
        End Set
    End Property
    ''' <summary>
    ''' ModificationSave sets this True for both insert and update. Nothing in this form reads it
    ''' back.
    ''' </summary>
    Public Property ExitApplication() As Boolean
        Get
            ExitApplication = mblnExitApplication
        End Get
        Set(ByVal Value As Boolean)
            mblnExitApplication = Value
        End Set
    End Property
    ''' <summary>
    ''' Supplied by the form that opens this one, before it is shown. cmdCheck_Click uses it to warn
    ''' about any group 3 starting with 6.
    ''' </summary>
    Public Property CalledFromMainForm() As Boolean
        Get
            CalledFromMainForm = mblnCalledFromMainForm
        End Get
        Set(ByVal Value As Boolean)
            mblnCalledFromMainForm = Value
        End Set
    End Property
    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property
    Public Property ModificationMode() As modEnums.qgModificationModeEnum
        Get
            ModificationMode = mlngModificationMode
        End Get
        Set(ByVal Value As modEnums.qgModificationModeEnum)
            mlngModificationMode = Value
        End Set
    End Property
	
	''' <summary>
	''' Cancel closes through ModificationActions rather than calling Me.Close directly, so the
	''' MaxEmployees default is applied first. FormClosing then asks for confirmation if Dirty is
	''' still True. The demo label is hidden before closing.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

		On Error GoTo ERROR_HANDLER
		
		CancelForm = True
        lblDemoMessage.Visible = False
		Call ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionClose)

		Exit Sub
		
' This click handler shows the error through DisplayErrorMessage rather than re-raising it, as
' cmdRegister_Click and FormClosing also do.
ERROR_HANDLER: 
		
		With Err
			'load up the error handler
			If UCase(.Source) = "CYLENO" Then
				.Source = "frmRegistration.cmdCancel_Click"
			End If
			
			Call DisplayErrorMessage(Err)
			
		End With
		
	End Sub
	
	''' <summary>
	''' Check decodes the typed PIN without saving it. It rejects an invalid PIN, warns about a
	''' group 3 starting with 6, and refuses the six single-company codes when two open companies
	''' exist. Otherwise it fills the product labels and marks the form dirty, which enables
	''' Register. Each early exit leaves Register disabled, so the user must run Check again before
	''' registering.
	''' </summary>
	Private Sub cmdCheck_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCheck.Click

		On Error GoTo ERROR_HANDLER
		
		Dim vobjCompanys As DRADANIX.clsCompanys
		Dim vlngAnswer As Integer
		Dim vstrMessage As String
		Dim vstrRegistrationPIN As String
		Dim vlngCount As Integer
		Dim vobjCompany As DRADANIX.clsCompany
		Dim vobjRegistration As DRADANIX.clsRegistration
		Dim vblnDisplayPINWarningMsg As Boolean
		
		' The typed groups are assigned to a registration object so SetAutoEnrolmentPINIndicator
		' can read them. The object is the one held in gobjGlobalData when present, otherwise a
		' new one discarded straight after the call. The global AutoEnrolmentPIN flag is read
		' later by GetProductSettings and ModificationSave.
		If Not gobjGlobalData.RegistrationDetails Is Nothing Then
			vobjRegistration = gobjGlobalData.RegistrationDetails
			vobjRegistration.RegistrationPINGroup1 = txtRegistrationPin(0).Text
			vobjRegistration.RegistrationPINGroup2 = txtRegistrationPin(1).Text
			vobjRegistration.RegistrationPINGroup3 = txtRegistrationPin(2).Text
			vobjRegistration.RegistrationPINGroup4 = txtRegistrationPin(3).Text
			Call SetAutoEnrolmentPINIndicator(vobjRegistration)
			vobjRegistration = Nothing
		Else
			vobjRegistration = New DRADANIX.clsRegistration()
			vobjRegistration.RegistrationPINGroup1 = txtRegistrationPin(0).Text
			vobjRegistration.RegistrationPINGroup2 = txtRegistrationPin(1).Text
			vobjRegistration.RegistrationPINGroup3 = txtRegistrationPin(2).Text
			vobjRegistration.RegistrationPINGroup4 = txtRegistrationPin(3).Text
			Call SetAutoEnrolmentPINIndicator(vobjRegistration)
			vobjRegistration = Nothing
		End If
		
		' The four groups are joined without separators. For example, four boxes of four
		' characters each give one sixteen-character string for IsPINValid.
		vstrRegistrationPIN = txtRegistrationPin(0).Text & txtRegistrationPin(1).Text & txtRegistrationPin(2).Text & txtRegistrationPin(3).Text
		
		'1. Has the user entered the correct length PIN?
		If IsPINValid(vstrRegistrationPIN) Then
			
            ' The warning flag is raised when the typed group 3 starts with 6, unless the
            ' registration object's group 3 also starts with 6. With Option Strict Off,
            ' StartsWith(6) tests against the text 6.
            If IsNothing(gobjGlobalData.RegistrationDetails) Then
                If txtRegistrationPin(2).Text.StartsWith(6) Then
                    vblnDisplayPINWarningMsg = True
                End If
            Else
                ' When both values start with 6, no flag is set here. The warning can still come
                ' from CalledFromMainForm or mblnFirstTimeRegister in the next test. DoEvents only
                ' pumps pending window messages.
                If gobjGlobalData.RegistrationDetails.RegistrationPINGroup3.StartsWith(6) And txtRegistrationPin(2).Text.StartsWith(6) Then
                    Application.DoEvents()
                Else
                    If txtRegistrationPin(2).Text.StartsWith(6) Then
                        vblnDisplayPINWarningMsg = True
                    End If
                End If
            End If
			' There are three routes to the warning: the form was opened from the main form, this
			' is a first-time registration, or the flag above is set. For example, a typed group 3
			' of 6250 on a first-time registration warns regardless of any stored value. After the
			' message, Register is disabled and Check stops before the settings are populated.
			If (txtRegistrationPin(2).Text.StartsWith(6) And CalledFromMainForm) Or (txtRegistrationPin(2).Text.StartsWith(6) And mblnFirstTimeRegister) Or vblnDisplayPINWarningMsg Then
                vstrMessage = "Warning : You are using last years PIN Number. Do you wish to read an article about this issue?"
                vlngAnswer = MsgBox(vstrMessage, MsgBoxStyle.YesNo)
                ' 6 is the Yes answer from MsgBox, and only then is the article opened.
                If vlngAnswer = 6 Then
                    Dim frmhmrc As New frmHMRC
                    Dim r As IntPtr
                    ' frmHMRC is created only to borrow its window handle as the owner for
                    ' ShellExecute, and is released right after the call.
                    r = frmhmrc.Handle
                    Call ShellExecute(r.ToInt32, "open", "www.talmevik.example/support/articles/Payroll-pin-number.pdf", vbNullString, "", 0)
                    frmhmrc = Nothing
                End If
                cmdRegister.Enabled = False
                Exit Sub
            ElseIf (CDbl(txtRegistrationPin(2).Text) = 7010 Or CDbl(txtRegistrationPin(2).Text) = 7050 Or _
                   CDbl(txtRegistrationPin(2).Text) = 7100 Or CDbl(txtRegistrationPin(2).Text) = 7250 Or _
                            CDbl(txtRegistrationPin(2).Text) = 7500 Or CDbl(txtRegistrationPin(2).Text) = 7599) Then
                ' These six group-3 values allow one company. Each open company returned by
                ' QGoldSelectCompanies is counted. On the second open one, Register is disabled
                ' and Check stops with the sales warning. Closed companies are skipped, so one
                ' open company plus any number of closed ones still passes.
                vobjCompanys = New DRADANIX.clsCompanys
                If gobjDRADANIX.QGoldSelectCompanies(vobjCompanys) Then
                    For Each vobjCompany In vobjCompanys.CollectionObj
                        If vobjCompany.Closed = False Then
                            vlngCount = vlngCount + 1
                            If vlngCount = 2 Then
                                cmdRegister.Enabled = False
                                DisplayWarningMessage("Payroll Manager is restricted to a single company." & vbCrLf & vbCrLf & _
                                                      "A Payroll Bureau or Payroll Specialist PIN is required to run more than a single company. " & vbCrLf & vbCrLf & _
                                                      "Please contact the Talmevik Sales Team on 0117 496 0123 or email sales@talmevik.example")
                                Exit Sub
                            End If
                        End If
                    Next
                End If
            End If
			'2. Has the user entered a valid PIN i.e. is it one Talmevik have supplied ?
			If CInt(txtRegistrationPin(2).Text) = 7666 Or CInt(txtRegistrationPin(2).Text) = 7966 Then
				' A group 3 of 7666 or 7966 shows the 45-day trial text, and any other value hides
				' it. CInt raises on non-numeric text, which lands in the error handler.
				lblDemoMessage.Text = "This license is for a Demonstration version and entitles the user to a 45 Day trial period."
				lblDemoMessage.Visible = True
			Else
				lblDemoMessage.Visible = False
			End If
			
			' Register is enabled here and again through Dirty = True, which calls EnableControls
			' and also makes FormClosing ask before discarding the changes.
			cmdRegister.Enabled = True
			
			' Group 3 is passed as a number and group 4 as text, matching the call in Initialise.
			Call PopulateFormDetails(CInt(txtRegistrationPin(2).Text), txtRegistrationPin(3).Text)
			
			Dirty = True
			
		Else
			' An invalid PIN leaves Dirty unchanged and disables Register. The message names the
			' application title from the current variant.
			vstrMessage = "Warning : PIN number is invalid and therefore processing options cannot be determined. To avoid file corruption enter a valid PIN number before allowing any users to use " & gobjGlobalData.CurrentVariant.ApplicationTitle
			Call DisplayWarningMessage(vstrMessage)
			cmdRegister.Enabled = False
			Exit Sub
        End If

		Exit Sub
		
ERROR_HANDLER: 
		
		With Err
			'load up the error handler
            If UCase(.Source) = "CYLENO" Then
                .Source = "frmRegistration.cmdCheck_Click"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With
	End Sub
	
	Private Sub cmdSave_Click()
		
		
		Me.Close()
		
	End Sub
    ''' <summary>
    ''' Register validates the text boxes, saves through ModificationActions, and re-enables the MDI
    ''' menu when someone is logged in. It then applies first-registration settings and closes. A
    ''' successful save sets Dirty False, so the close does not prompt. If the save reports failure,
    ''' Dirty stays True and FormClosing asks before losing the changes.
    ''' </summary>
    Private Sub cmdRegister_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRegister.Click
        On Error GoTo ERROR_HANDLER

        Dim vobjControl As System.Windows.Forms.Control
        Dim vobjForms As System.Windows.Forms.FormCollection
        Dim vobjFormMDI As frmMDI
        lblDemoMessage.Visible = False
        '1. Validate all the controls, to ensure the user has not cleared any of the fields before clicking register.
        For Each vobjControl In Me.Controls
            ' Only TextBox controls held directly in Me.Controls are visited. Each is checked by
            ' its name. The first failure selects its text, disables Register and stops before
            ' anything is saved.
            If TypeOf vobjControl Is System.Windows.Forms.TextBox Then
                If ValidateControlPassedIn(vobjControl.Name, vobjControl.Text) = False Then
                    Call SelectText(vobjControl, 0) 'allow the user to properly identify that something is wrong
                    cmdRegister.Enabled = False
                    Exit Sub
                End If
            End If
        Next vobjControl

        Call ModificationActions(modEnums.qgModificationActionEnum.qgModificationActionSave)
        ' The menu is re-enabled only when CurrentUser exists and has a non-empty UserName. The
        ' MDI form is found by the name frmMDI among Application.OpenForms.
        If Not gobjGlobalData.CurrentUser Is Nothing Then
            If gobjGlobalData.CurrentUser.UserName <> "" Then
                vobjForms = Application.OpenForms
                vobjFormMDI = CType(vobjForms.Item("frmMDI"), frmMDI)
                vobjFormMDI.EnableMenu()
                vobjFormMDI = Nothing
            End If
        End If

        ' For a registration with no previous PIN, HideXMLMsg and RTIUIEnabled are set on every
        ' User row, and each row is saved one at a time. The in-memory CurrentUser gets the same
        ' values, so the running session matches the database without reloading.
        If mblnNoPreviousPIN Then
            Dim vobjUser As DRADANIX.clsUser
            Dim vobjUsers As New DRADANIX.clsUsers

            Call gobjDRADANIX.QGoldSelectEntities("User", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.AllFieldsSelected, vobjUsers, Nothing, DRADANIX.clsQTACBL.QGoldSortOrderEnum.Unsorted_0)

            gobjGlobalData.CurrentUser.HideXMLMsg = True
            gobjGlobalData.CurrentUser.RTIUIEnabled = True

            For Each vobjUser In vobjUsers.CollectionObj()
                With vobjUser
                    .HideXMLMsg = True
                    .RTIUIEnabled = True
                End With
                Call gobjDRADANIX.QGoldUpdateEntity("User", vobjUser)
            Next vobjUser

            Dim vobjUserCompany As DRADANIX.clsUserCompany
            Dim vobjUserCompanys As New DRADANIX.clsUserCompanys

            ' UserCompany rows are treated the same way. Both RTI action values are set to 2 on
            ' each row, and on the in-memory CurrentUserCompany when one exists.
            Call gobjDRADANIX.QGoldSelectEntities("UserCompany", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.AllFieldsSelected, vobjUserCompanys, Nothing, DRADANIX.clsQTACBL.QGoldSortOrderEnum.Unsorted_0)
            If Not gobjGlobalData.CurrentUserCompany Is Nothing Then
                gobjGlobalData.CurrentUserCompany.RTIActionAfterPayslip = 2
                gobjGlobalData.CurrentUserCompany.RTIActionAfterP32 = 2
            End If
            For Each vobjUserCompany In vobjUserCompanys.CollectionObj()
                With vobjUserCompany
                    .RTIActionAfterPayslip = 2
                    .RTIActionAfterP32 = 2
                End With
                Call gobjDRADANIX.QGoldUpdateEntity("UserCompany", vobjUserCompany)
            Next vobjUserCompany
        End If

        ' CleanUpAE runs only for a first-time registration whose PIN did not set the global
        ' AutoEnrolmentPIN flag.
        If gobjGlobalData.AutoEnrolmentPIN = False And mblnFirstTimeRegister Then
            CleanUpAE()
        End If

        ' Closing triggers FormClosing, where Dirty decides whether the user is asked to confirm.
        Me.Close()

        Exit Sub

ERROR_HANDLER:
        With Err
            'load up the error handler
            If UCase(.Source) = "CYLENO" Then
                .Source = "frmRegistration.cmdRegister_Click"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub
	''' <summary>
	''' Removes auto-enrolment set-up from the current company. When its DutyStart is after the 1901
	''' threshold, DutyStart is reset to the 1800 value, assessment is switched off and the scheme
	''' type cleared, and the company is saved. Then each employee's AE pension fund rows are
	''' deleted. Exceptions are shown through gobjMessage instead of being raised, and the Boolean
	''' result is left at its default False.
	''' </summary>
	Private Function CleanUpAE() As Boolean
		Dim vobjEmployees As New DRADANIX.clsEmployees
		Dim vobjEmployee As DRADANIX.clsEmployee
		Dim vobjEmployeePensionFunds As New DRADANIX.clsEmployeePensionFunds
		Dim vobjEmployeePensionFund As DRADANIX.clsEmployeePensionFund
		
		Try
			If Not gobjGlobalData.CurrentCompany Is Nothing Then
				' A DutyStart at or before the 1901 threshold is treated as not set, and nothing
				' is touched. Because the reset writes the 1800 value, a second call finds nothing
				' to do.
				If gobjGlobalData.CurrentCompany.DutyStart > #1/1/1901# Then
					gobjGlobalData.CurrentCompany.DutyStart = #1/1/1800#
					gobjGlobalData.CurrentCompany.AllowTalmevikToAssessWorkers = False
					gobjGlobalData.CurrentCompany.FKAEPensionSchemeType = 0
					gobjDRADANIX.QGoldUpdateEntity("Company", gobjGlobalData.CurrentCompany)
					
					' Employees are fetched by the company's key, then each employee's pension
					' funds by the employee's key.
					Call gobjDRADANIX.QGoldSelectEntityByFK("Employee", "Company", gobjGlobalData.CurrentCompany.PKCompany, vobjEmployees, "")
					
					For Each vobjEmployee In vobjEmployees.CollectionObj
						
						Call gobjDRADANIX.QGoldSelectEntityByFK("EmployeePensionFund", "Employee", vobjEmployee.PKEmployee, vobjEmployeePensionFunds, "")
						
						For Each vobjEmployeePensionFund In vobjEmployeePensionFunds.CollectionObj
							' Only funds flagged AEPension are deleted. Each deletion also clears
							' ActiveAEPension and saves the employee, so an employee with two such
							' funds is saved twice.
							If vobjEmployeePensionFund.AEPension = True Then
								Call gobjDRADANIX.QGoldDeleteEntity("EmployeePensionFund", vobjEmployeePensionFund)
								vobjEmployee.ActiveAEPension = False
								Call gobjDRADANIX.QGoldUpdateEntity("Employee", vobjEmployee)
							End If
						Next vobjEmployeePensionFund
					Next vobjEmployee
				End If
			End If
		Catch ex As Exception
			gobjMessage.DisplayExceptionError(ex)
		End Try
		
	End Function
	
	''' <summary>
	''' When Dirty, the user must confirm. Any answer other than 6 (Yes) cancels the close. If the
	''' close goes ahead with no registration in gobjGlobalData, a placeholder whose group 3 is 9995
	''' is stored. GetProductSettings accepts 9995 without a warning but without settings.
	''' </summary>
	Private Sub frmRegistration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

		On Error GoTo ERROR_HANDLER

		Dim vintAnswer As Integer
		Dim vstrMessage As String
		Dim vobjRegistration As DRADANIX.clsRegistration
		
		If Dirty Then
			vstrMessage = "Are you sure you want to lose the changes you have made to your registration ?"
            vintAnswer = MsgBox(vstrMessage, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
			If vintAnswer = 6 Then
				e.Cancel = False
			Else
				e.Cancel = True
			End If
		End If
		
		If e.Cancel = False Then
            If gobjGlobalData.RegistrationDetails Is Nothing Then
                vobjRegistration = New DRADANIX.clsRegistration()
                vobjRegistration.RegistrationPINGroup3 = 9995
                gobjGlobalData.RegistrationDetails = vobjRegistration
            End If
        End If

        Exit Sub

ERROR_HANDLER:

        With Err
            'load up the error handler
            If UCase(.Source) = "CYLENO" Then
                .Source = "frmRegistration.Form_Unload"
            End If

            Call DisplayErrorMessage(Err)

        End With
    End Sub
	
	''' <summary>
	''' Populated is held False while Initialise fills the controls, so the Dirty setter stays
	''' inert. It is then set True so later edits through Check can enable Register.
	''' </summary>
	Private Sub frmRegistration_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Populated = False
		CancelForm = False
		
		Call Initialise()
		
		Populated = True
		
	End Sub
	
	''' <summary>
	''' Copies the global registration into the PIN boxes, the name, the company and the expiry
	''' label. A missing registration raises an error, which is re-raised to the caller. Initialise
	''' calls this only outside demo mode.
	''' </summary>
	Private Function ShowRegDetails() As Boolean
		On Error GoTo ERROR_HANDLER


        Dim vobjRegistration As DRADANIX.clsRegistration

		vobjRegistration = gobjGlobalData.RegistrationDetails
		
		txtRegistrationPin(0).Text = vobjRegistration.RegistrationPINGroup1
		txtRegistrationPin(1).Text = vobjRegistration.RegistrationPINGroup2
		txtRegistrationPin(2).Text = vobjRegistration.RegistrationPINGroup3
		txtRegistrationPin(3).Text = vobjRegistration.RegistrationPINGroup4
		txtRegistrationName.Text = vobjRegistration.RegistrationName
		txtRegistrationCompany.Text = vobjRegistration.RegistrationCompany
		lblLicenseExpiryDate.Text = vobjRegistration.LicenseExpiryDate
		vobjRegistration = Nothing
		
		Exit Function
		
ERROR_HANDLER: 
		
		With Err
			'load up the error handler
			If UCase(.Source) = "CYLENO" Then
				.Source = "frmRegistration.ShowRegDetails"
			End If
			
			.Raise(Err.Number, .Source, Err.Description)
			
		End With
		
	End Function
	
	''' <summary>
	''' Sets up the form from global state. It first captures the previous group 3. Outside demo
	''' mode it chooses update mode and fills the fields from the stored registration. In demo mode
	''' it chooses insert mode and marks a first-time registration. It then adjusts labels for the
	''' variant, and shows an expired-licence banner when the stored expiry date has passed.
	''' </summary>
	Private Function Initialise() As Boolean
		Dim vdteToday As Date
		Dim vobjforms As System.Windows.Forms.FormCollection
		Dim vobjFormMDI As frmMDI
		Dim vstrMessage As String
		Dim vstrHelpNumber As String = ""

        On Error GoTo ERROR_HANDLER

        DisplayFormIcon(Me)

        lblDemoMessage.Visible = False
		
		If Not gobjGlobalData.RegistrationDetails Is Nothing Then
			mstrPreviousPINGroup3 = gobjGlobalData.RegistrationDetails.RegistrationPINGroup3
		End If
		
		If gobjGlobalData.DemoMode = False Then
			mlngModificationMode = modEnums.qgModificationModeEnum.qgModificationModeUpdate
			Call ShowRegDetails()
			' Outside demo mode the stored group 3 must convert with CInt. A non-numeric value
			' raises into the error handler and is passed on to Load.
			Call PopulateFormDetails(CInt(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3), gobjGlobalData.RegistrationDetails.RegistrationPINGroup4)
			
			' This variant constant hides the bureau and specialist labels in both branches.
			' VariantType 1 instead gets alternative product names.
			If gobjGlobalData.CurrentVariant.VariantType = Consts.intVARIANT_MAMUTPAYSOLUTIONS Then
				lblBureau.Visible = False
                lblPayrollBureau.Visible = False
                lblSpecial.Visible = False
                lblSpecialist.Visible = False
			End If
		Else
			mlngModificationMode = modEnums.qgModificationModeEnum.qgModificationModeInsert
			
			If gobjGlobalData.CurrentVariant.VariantType = 1 Then
				lblSpecial.Text = "Commercial Payroll"
				lblManagement.Text = "Business Payroll"
				
			ElseIf gobjGlobalData.CurrentVariant.VariantType = Consts.intVARIANT_MAMUTPAYSOLUTIONS Then 
				
				lblBureau.Visible = False
                lblPayrollBureau.Visible = False
                lblSpecial.Visible = False
                lblSpecialist.Visible = False
			End If
			' Demo mode means no registration exists yet. The form is marked as a first-time
			' registration and the expiry prompt is hidden.
			mblnFirstTimeRegister = True
			lblLicenseExpiryDatePrompt.Visible = False
		End If
		
		vdteToday = Today
		
		'6. Check License has not expired
		If gobjGlobalData.DemoMode = False Then
			' A stored group 3 whose first digit is 7 skips the expiry test entirely. For other
			' codes the licence counts as expired on the expiry day itself, because the Julian
			' values are compared with >=.
			If CDbl(LeftString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 1)) <> 7 Then
                If CDate2Julian(vdteToday) >= CDate2Julian(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) Then
                    If gobjGlobalData.CurrentVariant.VariantType = Consts.intVARIANT_MAMUTPAYSOLUTIONS Then
                        vstrHelpNumber = "0808 157 0123"
                    ElseIf gobjGlobalData.CurrentVariant.VariantType = Consts.intVARIANT_TALMEVIK Then
                        vstrHelpNumber = "0117 4960123"
                    End If

                    'The licence has expired - change screen accordingly
                    vobjforms = Application.OpenForms
                    ' The tax year in the banner comes from the open frmMDI's cboTaxYear. Its
                    ' first four and last four characters are joined with a slash. The help number
                    ' is chosen by variant before the message is built.
                    vobjFormMDI = vobjforms.Item("frmMDI")

                    vstrMessage = LeftString(vobjFormMDI.cboTaxYear.Text, 4) & "/" & RightString(vobjFormMDI.cboTaxYear.Text, 4)
                    lblLicenceExpired.Text = "Your licence has expired."
                    lblLicenceExpiredText.Text = "If you have purchased a licence for the " & vstrMessage & " tax year, then enter your registration details below. If you have not yet renewed or cannot locate your registration details please call the sales team on " & vstrHelpNumber & "."
                    lblLicenceExpiredText.Visible = True
                    lblLicenceExpired.Visible = True
                    lblLicenceExpired.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF) 'red
                    lblLicenceExpiredText.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF) 'red
                End If
            End If
        End If

        Exit Function
		
ERROR_HANDLER: 
		
		With Err
			'load up the error handler
			If UCase(.Source) = "CYLENO" Then
				.Source = "frmRegistration.Initialise"
			End If
			
			.Raise(Err.Number, .Source, Err.Description)
			
		End With
		
	End Function
	
	''' <summary>
	''' Decodes a product code through GetProductSettings into the settings labels, shows the user
	''' limit from group 4, and works out or adjusts the licence expiry date before colouring the
	''' expiry labels. Initialise calls it with the stored PIN and cmdCheck_Click with the typed
	''' one. The return value stays False on every path, and errors are re-raised.
	''' </summary>
	Private Function PopulateFormDetails(ByVal vlngProductCode As Integer, ByVal vstrRegistrationPINGroup4 As String) As Boolean
		
		'
		'This function populates the Form which is aimed at showing the details related to the PIN without the input user having
		'to set them in the first place. For example enter a valid PIN and the relevant boxes will populate.
		'The first time a license is used OR if the license has changed the last 4 digits in the PIN (the remark) then using this
		'information the license expiry date will be set in the following ways:
		' 1. If the first time use, the expiry date will be end of the current month + 1 year.
		' 2. If it is a change of license the expiry date will be end of the current month + 1 year.
		
		Dim vdteToday As Date
		Dim vintLastDay As Integer
		Dim vintYear As Integer
		Dim vintMonth As Integer
		Dim vstrLit As String = ""
		
		Dim strCynetec As String = ""
		Dim strQPAY As String = ""
		Dim strCYNETECMultiYear As String = ""
		Dim strAvon As String = ""
		Dim strLite As String = ""
		Dim strCompanyMax As String = ""
		Dim strEmpMax As String = ""
		Dim strPayrollBureau As String = ""
		Dim strSpecialist As String = ""
		Dim strAutoEnrolmentPIN As String = ""
		
		On Error GoTo ERROR_HANDLER
		
		
		vdteToday = Today
        PopulateFormDetails = False

        ' Outputs that GetProductSettings does not fill keep their initial values, so an
        ' unrecognised code clears those labels.
        Call GetProductSettings(vlngProductCode, strCynetec, strQPAY, strCYNETECMultiYear, strCompanyMax, strEmpMax, strPayrollBureau, strSpecialist, strAutoEnrolmentPIN)
		
		If gobjGlobalData.DemoMode = False Then
			mlngPKRegistration = gobjGlobalData.RegistrationDetails.PKRegistration
			' The last two characters of group 4 give the user limit. For example, a group ending
			' in 05 becomes 5 through CInt and is shown as 5. Both branches set the same label.
			' Only the non-demo branch records the registration key that UpdateRegistration needs.
			lblUsrMax.Text = CStr(CInt(RightString(vstrRegistrationPINGroup4, 2)))
		Else
			lblUsrMax.Text = CStr(CInt(RightString(vstrRegistrationPINGroup4, 2)))
		End If
		
		lblPayrollBureau.Text = strPayrollBureau
		lblSpecialist.Text = strSpecialist
		lblCYNETEC.Text = strCynetec
		lblQPAY.Text = strQPAY
		lblCYNETECMultiYear.Text = strCYNETECMultiYear
		lblEmpMax.Text = strEmpMax
		lblMaxCompanies.Text = strCompanyMax
		lblAutoEnrolment.Text = strAutoEnrolmentPIN
		' The product labels depend on the variant: type 1, the constant from Consts, or type 3.
		' Any other type keeps the labels as designed.
		If gobjGlobalData.CurrentVariant.VariantType = 1 Then
			lblSpecial.Text = "Commercial Payroll"
			lblManagement.Text = "Business Payroll"
        ElseIf gobjGlobalData.CurrentVariant.VariantType = Consts.intVARIANT_MAMUTPAYSOLUTIONS Then
            lblSpecial.Text = "Galralia Payroll Professional"
            lblManagement.Text = "Galralia Payroll"
        ElseIf gobjGlobalData.CurrentVariant.VariantType = 3 Then
            lblSpecial.Text = "Larkfield Payroll Professional"
            lblManagement.Text = "Larkfield Payroll"
        End If
		
		'Work out the expiry date as not set  up yet i.e. Demo Mode ie. the company is not registered.
		If gobjGlobalData.RegistrationDetails Is Nothing Then
			' With no registration at all, the expiry is the last day of the current month one
			' year on, written as dd/mm/yyyy. A day in March of year Y gives the last day of
			' March, month 03 and year Y+1. The date is only displayed here, and
			' InsertRegistration later reads it back from the label.
			vstrLit = CStr(Month(vdteToday))
			vintLastDay = LastDayOfMonth(MonthName(Month(vdteToday), False), False)
			vintYear = Year(vdteToday) + 1
			vintMonth = Month(vdteToday)
			strAvon = RightString("00" & CStr(vintLastDay), 2) & "/" & RightString("00" & CStr(vintMonth), 2) & "/" & CStr(vintYear)
			lblLicenseExpiryDate.Text = strAvon
			mblnNoPreviousPIN = True
		Else
			' A registration whose group 1 is blank is handled the same way, but the computed date
			' is also stored in the global registration.
			If gobjGlobalData.RegistrationDetails.RegistrationPINGroup1 = "" Then
				vstrLit = CStr(Month(vdteToday))
				vintLastDay = LastDayOfMonth(MonthName(Month(vdteToday), False), False)
				vintYear = Year(vdteToday) + 1
				vintMonth = Month(vdteToday)
				strAvon = RightString("00" & CStr(vintLastDay), 2) & "/" & RightString("00" & CStr(vintMonth), 2) & "/" & CStr(vintYear)
				lblLicenseExpiryDate.Text = strAvon
				gobjGlobalData.RegistrationDetails.LicenseExpiryDate = CDate(strAvon)
				mblnNoPreviousPIN = True
			Else
				' When the stored group 3 equals the new code, the expiry date is left unchanged.
				If CDbl(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) = vlngProductCode Then
				Else
					If CDbl(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3) <> vlngProductCode Then
						'the first digit is like a varient and enables you to select the correct months
						If CDbl(LeftString(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 1)) = 6 And (CDbl(LeftString(CStr(vlngProductCode), 1)) <> 6) Then
							' Moving from a stored code starting with 6 to one not starting with 6
							' pushes the expiry forward one year, keeping the day and month. For
							' example, an expiry on the last day of March in Y becomes the same
							' day in Y+1. The month is written without zero padding here.
							vintLastDay = DatePart(DateInterval.Day, gobjGlobalData.RegistrationDetails.LicenseExpiryDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
							vintMonth = Month(gobjGlobalData.RegistrationDetails.LicenseExpiryDate)
							vintYear = Year(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) + 1
							strAvon = RightString("00" & CStr(vintLastDay), 2) & "/" & CStr(vintMonth) & "/" & CStr(vintYear)
							lblLicenseExpiryDate.Text = strAvon
							gobjGlobalData.RegistrationDetails.LicenseExpiryDate = CDate(strAvon)
						End If
					End If
				End If
			End If
		End If
		
        ' A code starting with 7 hides both expiry labels. For other codes, an expiry in the
        ' current month and year is drawn bold in a highlight colour. An expiry in an earlier
        ' month of the current year is shown in red as expired.
        If CDbl(LeftString(CStr(vlngProductCode), 1)) = 7 Then
            lblLicenseExpiryDatePrompt.Visible = False
            lblLicenseExpiryDate.Visible = False
        Else
            lblLicenseExpiryDatePrompt.Visible = True
            lblLicenseExpiryDate.Visible = True
            If Month(vdteToday) = Month(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) And Year(vdteToday) = Year(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) Then
                lblLicenseExpiryDate.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80FF)
                lblLicenseExpiryDate.Font = VB6.FontChangeBold(lblLicenseExpiryDate.Font, True)
            End If
            If Month(vdteToday) > Month(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) And Year(vdteToday) = Year(gobjGlobalData.RegistrationDetails.LicenseExpiryDate) Then
                lblLicenseExpiryDatePrompt.Text = "License expired"
                lblLicenseExpiryDatePrompt.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                lblLicenseExpiryDatePrompt.Font = VB6.FontChangeBold(lblLicenseExpiryDatePrompt.Font, True)
                lblLicenseExpiryDate.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF)
                lblLicenseExpiryDate.Font = VB6.FontChangeBold(lblLicenseExpiryDate.Font, True)
            End If
        End If

        Exit Function

ERROR_HANDLER:

        With Err
            'load up the error handler
            If UCase(.Source) = "CYLENO" Then
                .Source = "frmRegistration.PopulateFormDetails"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    ''' <summary>
    ''' Maps a group-3 product code to display settings returned through the ByRef strings. It
    ''' returns True only for codes whose branch fills those settings. A code starting with 6 is
    ''' first rewritten to the matching 7 code, so each such code shares its 7 counterpart's
    ''' settings. Unknown codes show a warning and return False. 9995 and 9997 return False
    ''' silently.
    ''' </summary>
    Private Function GetProductSettings(ByVal vlngProductCode As Integer, _
                                        ByRef rstrCynetec As String, _
                                        ByRef rstrQPAY As String, _
                                        ByRef rstrCYNETECMultiYear As String, _
                                        ByRef rstrCompanyMax As String, _
                                        ByRef rstrEmpMax As String, _
                                        ByRef rstrPayrollBureau As String, _
                                        ByRef rstrSpecialist As String, _
                                        ByRef rstrAutoEnrolment As String) As Boolean

        On Error GoTo L95

        Dim vstrMessage As String
        Dim strDemonstration As String
        GetProductSettings = False

        ' The auto-enrolment answer comes from the global flag rather than from the code, so it is
        ' filled in even for an unknown code.
        If gobjGlobalData.AutoEnrolmentPIN = True Then
            rstrAutoEnrolment = "Yes"
        Else
            rstrAutoEnrolment = "No"
        End If

        If CDbl(LeftString(CStr(vlngProductCode), 1)) = 6 Then
            ' For example, 6250 becomes 7 followed by the last three digits 250, which is the text
            ' 7250, converted back into the integer parameter. The parameter is ByVal, so the
            ' caller keeps its original value.
            vlngProductCode = CStr(7) & RightString(CStr(vlngProductCode), 3)
        End If

        ' Most products are listed as a pair of codes sharing one branch. Every output is display
        ' text that PopulateFormDetails copies straight into labels. strDemonstration is assigned
        ' in each branch but never returned.
        Select Case vlngProductCode
            Case 6003 ' 2005 - 2006 Tax Year only - Payroll Manager - Galralia - Payroll Manager - 1 Employee
            Case 6004 ' 2005 - 2006 Tax Year only - Payroll Manager - Galralia - Payroll Manager - 2 Employees
            Case 7010, 7012
                strDemonstration = "TALMEVIK Payroll Manager 161710 Employees"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "No"
                rstrCompanyMax = "1"
                rstrEmpMax = CStr(10)
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7050, 7052
                strDemonstration = "TALMEVIK Payroll Manager 161750 Employees"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "1"
                rstrEmpMax = CStr(50)
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7100, 7102
                strDemonstration = "TALMEVIK Payroll Manager 1617100 Employees"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "1"
                rstrEmpMax = CStr(100)
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7250, 7252
                strDemonstration = "TALMEVIK Payroll Manager 1617250 Employees"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "1"
                rstrEmpMax = CStr(250)
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7500, 7502
                strDemonstration = "TALMEVIK Payroll Manager 1617500 Employees"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "1"
                rstrEmpMax = CStr(500)
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7599
                strDemonstration = "TALMEVIK Payroll Manager 1617Unlimited"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "1"
                rstrEmpMax = "UNLM"
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True

            Case 7802, 7804
                strDemonstration = "TALMEVIK Payroll Assistant 1617"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = CStr(10)
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7803
                strDemonstration = "TALMEVIK Payroll Assistant 1617"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = CStr(10)
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True

            Case 9995, 9997
                'Do Nothing - required for after corporate changes blank
            Case 7666, 7668
                strDemonstration = "TALMEVIK Payroll Bureau 1617Demonstration"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "100"
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7601, 7603
                strDemonstration = "TALMEVIK Payroll Bureau 1617(10) "
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "10"
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7605, 7607
                strDemonstration = "TALMEVIK Payroll Bureau 1617(50) "
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "50"
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7610, 7612
                strDemonstration = "TALMEVIK Payroll Bureau 1617(100) "
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "100"
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7625, 7627
                strDemonstration = "TALMEVIK Payroll Bureau 1617(250)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = CStr(250)
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7650, 7652
                strDemonstration = "TALMEVIK Payroll Bureau 1617(500)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = CStr(500)
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7600, 7602
                strDemonstration = "TALMEVIK Payroll Bureau 1617(1000)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = CStr(1000)
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7699, 7701
                strDemonstration = "TALMEVIK Payroll Bureau 1617 Unlimited"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "UNLM"
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True

            Case 7901, 7903
                strDemonstration = "TALMEVIK Payroll Specialist 1617(100)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "100"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True
            Case 7902, 7904
                strDemonstration = "TALMEVIK Payroll Specialist 1617(250)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "250"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True
            Case 7905, 7907
                strDemonstration = "TALMEVIK Payroll Specialist 1617(500)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "500"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True
            Case 7910, 7912
                strDemonstration = "TALMEVIK Payroll Specialist 1617(1000)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "1000"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True
            Case 7925, 7927
                strDemonstration = "TALMEVIK Payroll Specialist 1617(2500)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "2500"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True
            Case 7950, 7952
                strDemonstration = "TALMEVIK Payroll Specialist 1617(5000)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "5000"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True
            Case 7900, 7906
                strDemonstration = "TALMEVIK Payroll Specialist 1617(10000)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "10000"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True
            Case 7980, 7959
                strDemonstration = "TALMEVIK Payroll Specialist 1617(15000)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "15000"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True
            Case 7990, 7909
                strDemonstration = "TALMEVIK Payroll Specialist 1617(20000)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "20000"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True
            Case 7999, 8001
                strDemonstration = "TALMEVIK Payroll Specialist 1617 Unlimited"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "UNLM"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True
            Case 7966, 7968
                strDemonstration = "TALMEVIK Payroll Specialist 1617 Demonstration"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "100"
                rstrPayrollBureau = "No"
                rstrSpecialist = "Yes"
                GetProductSettings = True

            Case 7015, 7017
                strDemonstration = "Larkfield Payroll 1617"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "No"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = CStr(10)
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7055, 7057
                strDemonstration = "Larkfield Payroll 1617"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = CStr(50)
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7105, 7107
                strDemonstration = "Larkfield Payroll 1617"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = CStr(100)
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7255, 7257
                strDemonstration = "Larkfield Payroll 1617"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = CStr(250)
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7505, 7507
                strDemonstration = "Larkfield Payroll 1617"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = CStr(500)
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7695, 7697
                strDemonstration = "Larkfield Payroll 1617"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "UNLM"
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7608, 7609
                strDemonstration = "Larkfield Payroll Bureau 1617(10) "
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "10"
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7611, 7613
                strDemonstration = "Larkfield Payroll Bureau 1617(50) "
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "50"
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7617, 7618
                strDemonstration = "Larkfield Payroll Bureau 1617(100) "
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "100"
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7632, 7633
                strDemonstration = "Larkfield Payroll Bureau 1617(250)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = CStr(250)
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7657, 7658
                strDemonstration = "Larkfield Payroll Bureau 1617(500)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = CStr(500)
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7698, 7692
                strDemonstration = "Larkfield Payroll Bureau 1617(1000)"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = CStr(1000)
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7691, 7693
                strDemonstration = "Larkfield Payroll Bureau 1617 Unlimited"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "UNLM"
                rstrPayrollBureau = "Yes"
                rstrSpecialist = "No"
                GetProductSettings = True

            Case 7014, 7016
                strDemonstration = "Galralia Payroll 1617"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "No"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = CStr(10)
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7054, 7056
                strDemonstration = "Galralia Payroll 1617"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = CStr(50)
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7104, 7106
                strDemonstration = "Galralia Payroll 1617"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = CStr(100)
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7254, 7256
                strDemonstration = "Galralia Payroll 1617"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = CStr(250)
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7504, 7506
                strDemonstration = "Galralia Payroll 1617"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = CStr(500)
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7604, 7606
                strDemonstration = "Galralia Payroll 1617"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = CStr(1000)
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            Case 7694, 7696
                strDemonstration = "Galralia Payroll 1617"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "Yes"
                rstrCompanyMax = "UNLM"
                rstrEmpMax = "UNLM"
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True

            Case 7005, 7007
                strDemonstration = "TALMEVIK Payroll Manager 2016-2017 Lite"
                rstrCynetec = "Yes"
                rstrQPAY = "Yes"
                rstrCYNETECMultiYear = "No"
                rstrCompanyMax = "1"
                rstrEmpMax = "5"
                rstrPayrollBureau = "No"
                rstrSpecialist = "No"
                GetProductSettings = True
            ' Any other code warns the user, including a code starting with 6 whose 7 form is not
            ' listed. The ByRef outputs are left as the caller passed them.
            Case Else
                vstrMessage = "Invalid PIN Number. Please Re-enter details."
                DisplayWarningMessage(vstrMessage)
        End Select

L94:
        Exit Function

L95:
        With Err
            If UCase(.Source) = "CYLENO" Then
                .Source = "frmRegistration.GetProductSettings"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

	''' <summary>
	''' Close applies a default MaxEmployees of 5 when it is still 0, then closes the form. Save
	''' calls ModificationSave and clears Dirty only when it reports success. A failed save
	''' therefore keeps Register enabled and keeps the close prompt active.
	''' </summary>
	Private Function ModificationActions(ByVal vlngAction As modEnums.qgModificationActionEnum) As Boolean
		'
		'This function will control which modification actions to carry out such as Save and Cancel
		'
		
		On Error GoTo ERROR_HANDLER
		
		Select Case vlngAction
			
			Case modEnums.qgModificationActionEnum.qgModificationActionClose
				
				If gobjGlobalData.MaxEmployees = 0 Then
					gobjGlobalData.MaxEmployees = 5
				End If
				Me.Close()

            Case modEnums.qgModificationActionEnum.qgModificationActionSave
                If ModificationSave() = True Then
                    Dirty = False
                End If

        End Select

        Exit Function

ERROR_HANDLER:

        With Err

            'load up the error handler
            If UCase(.Source) = "CYLENO" Then
                .Source = "frmRegistration.ModificationActions"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

	End Function
	
	''' <summary>
	''' Saves the registration and rebuilds the global licence state. Bureau, Specialist and the
	''' configuration's PayrollLiteDemo flag are reset first and the configuration is saved. The row
	''' is then inserted or updated according to ModificationMode, and MaxEmployees, Bureau and
	''' Specialist are derived from group 3. The result of the insert or update replaces the
	''' configuration save result. The return type is untyped, which Option Strict Off allows.
	''' </summary>
	Function ModificationSave()
		'
		'Function will save a reocord to the database
		'
		Dim vblnUpdateSuccessful As Boolean
		Dim vstrMessage As String = ""
		
		vblnUpdateSuccessful = False
		
		'Remove the Bureau and the Specialist from the config settings at registratiuon
		gobjGlobalData.Bureau = False
		gobjGlobalData.Specialist = False
		gobjGlobalData.CurrentConfiguration.PayrollLiteDemo = False
		vblnUpdateSuccessful = gobjDRADANIX.QGoldUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration)
		
		Select Case ModificationMode
			Case modEnums.qgModificationModeEnum.qgModificationModeInsert
				vblnUpdateSuccessful = InsertRegistration
				ExitApplication = True
			Case modEnums.qgModificationModeEnum.qgModificationModeUpdate
				vblnUpdateSuccessful = UpdateRegistration
				ExitApplication = True
		End Select
		
		' The indicator is set from the registration now in gobjGlobalData, which
		' InsertRegistration or UpdateRegistration has just replaced.
		Call SetAutoEnrolmentPINIndicator(gobjGlobalData.RegistrationDetails)
		
		Dim strProductCode As String
		' Characters 2 to 4 of group 3 are taken: 7802 gives 802 and 7005 gives 005. These
		' explicit codes are tested before the second-digit families below, so they win over them.
		strProductCode = Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 2, 3)
		
		' 005, 007 and 801 cap employees at 5, and 802, 803 and 804 cap them at 10.
		If strProductCode = "801" OrElse strProductCode = "005" OrElse strProductCode = "007" Then
			gobjGlobalData.MaxEmployees = 5
		ElseIf strProductCode = "802" OrElse strProductCode = "803" OrElse strProductCode = "804" Then 
			gobjGlobalData.MaxEmployees = 10
			
		ElseIf Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 2, 1) = "6" Then 
			' A second digit of 6 marks a bureau code. The listed codes get fixed limits, and
			' others take digits 3 and 4 times ten. For example, 7625 gives 25 and then 250.
			gobjGlobalData.Bureau = True
			' With Option Strict Off, group 3 text is converted for these numeric comparisons.
			' Non-numeric text would raise a conversion error.
			If gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7666 Then
                gobjGlobalData.MaxEmployees = 100
			ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7600 Then 
				gobjGlobalData.MaxEmployees = 1000
			ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7602 Then 
				gobjGlobalData.MaxEmployees = 1000
			ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7608 Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7609 Then 
				gobjGlobalData.MaxEmployees = 10
			ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7611 Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7613 Then 
				gobjGlobalData.MaxEmployees = 50
			ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7617 Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7618 Then 
				gobjGlobalData.MaxEmployees = 100
			ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7632 Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7633 Then 
				gobjGlobalData.MaxEmployees = 250
			ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7657 Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7658 Then 
				gobjGlobalData.MaxEmployees = 500
			ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7698 Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7692 Then 
				gobjGlobalData.MaxEmployees = 1000
			Else
                ' With the auto-enrolment flag set, 2 is subtracted first and the result padded
                ' back to two digits. For example, 7607 gives 07, 7 minus 2 is 5, padded to 05,
                ' then 050, which CInt reads as 50.
                vstrMessage = Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 3, 2)
                If gobjGlobalData.AutoEnrolmentPIN = True Then
                    vstrMessage = Strings.Right("00" & CStr(CInt(vstrMessage) - 2), 2) & "0"
                Else
                    vstrMessage = vstrMessage & "0"
                End If
                gobjGlobalData.MaxEmployees = CInt(vstrMessage)
            End If
		ElseIf Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 2, 1) = "9" Then 
			' A second digit of 9 marks a specialist code. The listed codes get fixed limits, and
			' others take digits 3 and 4 times a hundred. For example, 7925 gives 2500, and 7927
			' with the auto-enrolment flag gives 27 minus 2, which is 25, then 2500.
			gobjGlobalData.Specialist = True
			If gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7966 Then
				gobjGlobalData.MaxEmployees = 100
			ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7902 Then 
				gobjGlobalData.MaxEmployees = 250
			ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7904 Then 
				gobjGlobalData.MaxEmployees = 250
            ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7900 Then
                gobjGlobalData.MaxEmployees = 10000
            ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7906 Then
                gobjGlobalData.MaxEmployees = 10000
            ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7980 Then
                gobjGlobalData.MaxEmployees = 15000
            ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7959 Then
                gobjGlobalData.MaxEmployees = 15000
            ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7990 Then
                gobjGlobalData.MaxEmployees = 20000
            ElseIf gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = 7909 Then
                gobjGlobalData.MaxEmployees = 20000
            Else
                vstrMessage = Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 3, 2)
                If gobjGlobalData.AutoEnrolmentPIN = True Then
                    vstrMessage = Strings.Right("00" & CStr(CInt(vstrMessage) - 2), 2) & "00"
                Else
                    vstrMessage = vstrMessage & "00"
                End If
                gobjGlobalData.MaxEmployees = CInt(vstrMessage)
            End If
        ElseIf Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 4, 1) = "4" Then
            ' The remaining codes use digits 2 and 3 times ten, going through CInt to drop a
            ' leading zero. For example, 7050 gives 05, then 5, then 50, and 7250 gives 250. Both
            ' branches use the same formula.
            gobjGlobalData.MaxEmployees = CInt(CStr(CInt(Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 2, 2))) & "0")
        Else
            gobjGlobalData.MaxEmployees = CInt(CStr(CInt(Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3, 2, 2))) & "0")
        End If


		' Group 1 starting with 4 also sets Bureau, independently of group 3.
		If Mid(gobjGlobalData.RegistrationDetails.RegistrationPINGroup1, 1, 1) = "4" Then
			gobjGlobalData.Bureau = True
		End If
		' The title is refreshed from the new group 3 after all the limits are set. The update
		' result is returned through the function name.
		Call SetApplicationTitle(gobjGlobalData.RegistrationDetails.RegistrationPINGroup3)
		
		ModificationSave = vblnUpdateSuccessful
		
	End Function
	
    ''' <summary>
    ''' Only the Register button changes here. Other state values fall through without effect.
    ''' </summary>
    Private Function EnableControls(ByVal vlngState As qgFormStateEnum) As Boolean

        On Error GoTo ERROR_HANDLER

        Select Case vlngState
            Case qgFormStateEnum.qgFormStateDefault
                'disable the register buuton
                cmdRegister.Enabled = False

            Case qgFormStateEnum.qgFormStateModification
                cmdRegister.Enabled = True

        End Select

        Exit Function

ERROR_HANDLER:

        With Err

            'load up the error handler
            If UCase(.Source) = "CYLENO" Then
                .Source = "frmRegistration.EnableControls"
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

    End Function

    Private Sub txtRegistrationCompany_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRegistrationCompany.TextChanged
    End Sub

    ''' <summary>
    ''' Focus entering the company, name or PIN fields calls SelectText on that field.
    ''' </summary>
    Private Sub txtRegistrationCompany_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRegistrationCompany.Enter
        Call SelectText(txtRegistrationCompany, 0)
    End Sub

    Private Sub txtRegistrationName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRegistrationName.TextChanged
    End Sub

    Private Sub txtRegistrationName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRegistrationName.Enter
        Call SelectText(txtRegistrationName, 0)
    End Sub

    Private Sub txtRegistrationPin_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRegistrationPin.TextChanged
        Dim Index As Short = txtRegistrationPin.GetIndex(eventSender)
    End Sub

    ''' <summary>
    ''' The control-array index identifies which of the four PIN boxes gained focus.
    ''' </summary>
    Private Sub txtRegistrationPin_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRegistrationPin.Enter
        Dim Index As Short = txtRegistrationPin.GetIndex(eventSender)
        Call SelectText(txtRegistrationPin(Index), 0)
    End Sub

    ''' <summary>
    ''' Builds a new registration from the form, inserts it, then replaces the global registration
    ''' with it and records the key the insert returns. The expiry comes from the visible expiry
    ''' label when it has text, otherwise from the last day of the current month one year on. For
    ''' the two trial codes, a successful insert also starts a 45-day trial in the configuration.
    ''' </summary>
    Public Function InsertRegistration() As Boolean
        On Error GoTo ERROR_HANDLER

        Dim vlngPKRegistration As Long
        Dim vstrDate As String
        Dim vobjRegistration As New DRADANIX.clsRegistration
        Dim vdteYesterday As Date
        Dim vdteToday As Date
        Dim vdteMonthEnd As Date

        vdteToday = Today
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        With vobjRegistration
            .RegistrationCompany = txtRegistrationCompany.Text
            .RegistrationName = txtRegistrationName.Text
            .RegistrationPINGroup1 = txtRegistrationPin(0).Text
            .RegistrationPINGroup2 = txtRegistrationPin(1).Text
            .RegistrationPINGroup3 = txtRegistrationPin(2).Text
            .RegistrationPINGroup4 = txtRegistrationPin(3).Text
            If lblLicenseExpiryDate.Visible = True And lblLicenseExpiryDate.Text <> "" Then
                vstrDate = lblLicenseExpiryDate.Text
                ' The label holds dd/mm/yyyy and is rebuilt as year, month and day joined by
                ' DateSeparator before CDate parses it. For example, a label 31/03/Y becomes Y, 03
                ' and 31.
                vstrDate = RightString(vstrDate, 4) & DateSeparator() & Mid(vstrDate, 4, 2) & DateSeparator() & LeftString(vstrDate, 2)
                vdteYesterday = CDate(vstrDate)
                .LicenseExpiryDate = vdteYesterday
            Else
                ' DateSerial with day 0 gives the last day of the previous month, so month plus 1
                ' yields the last day of the current month. One year is then added.
                vdteMonthEnd = DateSerial(Year(Today), Month(Today) + 1, 0)
                vdteYesterday = DateAdd(DateInterval.Year, 1, vdteMonthEnd)
                .LicenseExpiryDate = vdteYesterday
            End If
        End With

        InsertRegistration = gobjDRADANIX.QGoldInsertEntity("Registration", vobjRegistration, vlngPKRegistration)
        ' The global registration is replaced whatever the insert returned, so later code sees the
        ' form values with the returned key.
        gobjGlobalData.RegistrationDetails = Nothing
        gobjGlobalData.RegistrationDetails = vobjRegistration
        gobjGlobalData.RegistrationDetails.PKRegistration = vlngPKRegistration

        ' Demo mode ends only when the insert succeeds.
        If InsertRegistration Then
            gobjGlobalData.DemoMode = False
        End If

        If InsertRegistration = True And (vobjRegistration.RegistrationPINGroup3 = "7666" Or vobjRegistration.RegistrationPINGroup3 = "7966") Then
            ' The trial ends 45 whole days after today, computed through OLE Automation dates. The
            ' configuration save result becomes the function's return value.
            gobjGlobalData.CurrentConfiguration.DemoEndDate = Date.FromOADate(vdteToday.ToOADate() + 45)
            InsertRegistration = gobjDRADANIX.QGoldUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration)
            DisplayInformationMessage("Your 45 day trial period has started and will end on " & gobjGlobalData.CurrentConfiguration.DemoEndDate)
        End If
        SetAutoEnrolmentPINIndicator(vobjRegistration)
        System.Windows.Forms.Cursor.Current = Cursors.Arrow

        Exit Function

ERROR_HANDLER:
        With Err
            If UCase(.Source) = "CYLENO" Then
                .Source = "frmRegistration.InsertRegistration"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Rebuilds the registration from the form, using the key captured by PopulateFormDetails and
    ''' the stored expiry date. It then replaces the global copy and saves it. A move from a group 3
    ''' starting with 6 to one starting with 7 extends the expiry by one year. For the two trial
    ''' codes it starts the trial if needed and reports the days left.
    ''' </summary>
    Public Function UpdateRegistration() As Boolean
        On Error GoTo ERROR_HANDLER

        Dim vobjRegistration As New DRADANIX.clsRegistration
        Dim vdteToday As Date
        Dim vintOutputmyoutput As Integer
        Dim vdatOriginalDemoEndDate As Date

        vdteToday = Today
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        With vobjRegistration
            .PKRegistration = mlngPKRegistration
            .RegistrationCompany = txtRegistrationCompany.Text
            .RegistrationName = txtRegistrationName.Text
            .RegistrationPINGroup1 = txtRegistrationPin(0).Text
            .RegistrationPINGroup2 = txtRegistrationPin(1).Text
            .RegistrationPINGroup3 = txtRegistrationPin(2).Text
            .RegistrationPINGroup4 = txtRegistrationPin(3).Text
            .LicenseExpiryDate = gobjGlobalData.RegistrationDetails.LicenseExpiryDate
            If mstrPreviousPINGroup3.StartsWith(6) And .RegistrationPINGroup3.StartsWith(7) Then
                .LicenseExpiryDate = DateAdd(DateInterval.Year, 1, .LicenseExpiryDate)
            End If
        End With

        ' The global registration is swapped before the save, so it holds the form values whatever
        ' the save returns.
        gobjGlobalData.RegistrationDetails = Nothing
        gobjGlobalData.RegistrationDetails = vobjRegistration
        UpdateRegistration = gobjDRADANIX.QGoldUpdateEntity("Registration", vobjRegistration)

        If gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = "7666" Or gobjGlobalData.RegistrationDetails.RegistrationPINGroup3 = "7966" Then

            ' An end date equal to the 1800 value is treated as a trial not yet started. It then
            ' starts today and runs for 45 days, and the configuration save result becomes the
            ' return value.
            If gobjGlobalData.CurrentConfiguration.DemoEndDate = #1/1/1800# Then
                gobjGlobalData.CurrentConfiguration.DemoEndDate = Date.FromOADate(vdteToday.ToOADate() + 45)
                UpdateRegistration = gobjDRADANIX.QGoldUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration)
            End If
            vdatOriginalDemoEndDate = gobjGlobalData.CurrentConfiguration.DemoEndDate
            ' Days left are the end date minus today as OLE dates. For example, an end date 10
            ' days ahead gives 10. Zero or less reports that the trial has expired.
            vintOutputmyoutput = CInt(vdatOriginalDemoEndDate.ToOADate - vdteToday.ToOADate)
            If vintOutputmyoutput > 0 Then
                DisplayInformationMessage("You have " & CType(vintOutputmyoutput, String) & " days remaining of your trial period.")
            Else
                DisplayInformationMessage("Your trial period of the Demonstration version has expired.")
            End If

        End If
        SetAutoEnrolmentPINIndicator(vobjRegistration)
        System.Windows.Forms.Cursor.Current = Cursors.Arrow

        Exit Function

ERROR_HANDLER:

        With Err
            If UCase(.Source) = "CYLENO" Then
                .Source = "frmRegistration.UpdateRegistration"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
	
	''' <summary>
	''' Keys typed in PIN boxes 0 and 2 are filtered by ValidDigit, while boxes 1 and 3 accept any
	''' key. Every key is upper-cased. A resulting code of 0 is marked Handled, so the box ignores
	''' the key.
	''' </summary>
	Private Sub txtRegistrationPin_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRegistrationPin.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim Index As Short = txtRegistrationPin.GetIndex(eventSender)
		
		Select Case Index
			Case 0, 2
				KeyAscii = ValidDigit(KeyAscii, False, True)
		End Select
		
		KeyAscii = Asc(UCase(Chr(KeyAscii)))
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
		
	End Sub
	
	''' <summary>
	''' Returns True only when the named control passes. Each failure shows a critical message and
	''' exits before the result is assigned, leaving the default False. A name that matches no case
	''' passes.
	''' </summary>
	Private Function ValidateControlPassedIn(ByVal vstrControlName As String, ByVal vStrControlText As String) As Boolean
		On Error GoTo ERROR_HANDLER
		
		Dim vblnValid As Boolean
		Dim strRegistrationPin As String
		
		vblnValid = True
		
		Select Case vstrControlName
			Case "txtRegistrationName"
				If Len(Trim(txtRegistrationName.Text)) = 0 Then
                    MsgBox("Registration name cannot be left blank", MsgBoxStyle.Critical)
                    Exit Function
				End If
				
			Case "txtRegistrationCompany"
				If Len(Trim(txtRegistrationCompany.Text)) = 0 Then
                    MsgBox("Registration Company cannot be left blank", MsgBoxStyle.Critical)
                    Exit Function
				End If
				
			' Each PIN box, known by its control-array name, runs the same whole-PIN check. With
			' an invalid PIN, the message appears for the first PIN box reached, and
			' cmdRegister_Click stops there.
			Case "txtRegistrationPin", "_txtRegistrationPin_0", "_txtRegistrationPin_1", "_txtRegistrationPin_2", "_txtRegistrationPin_3"
				strRegistrationPin = txtRegistrationPin(0).Text & txtRegistrationPin(1).Text & txtRegistrationPin(2).Text & txtRegistrationPin(3).Text
				If IsPINValid(strRegistrationPin) = False Then
                    MsgBox("The PIN Number is not valid", MsgBoxStyle.Critical)
                    Exit Function
				End If
				
		End Select
		
		ValidateControlPassedIn = vblnValid
		
		Exit Function
		
ERROR_HANDLER: 
		
		With Err
			'load up the error handler
			If UCase(.Source) = "CYLENO" Then
				.Source = "frmRegistration.ValidateControlPassedIn"
			End If
			
			.Raise(Err.Number, .Source, Err.Description)
			
		End With
		
	End Function
	
	Private Sub frmRegistration_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
	End Sub
	
    ''' <summary>
    ''' When a box before the last holds four characters, focus moves to the next box. The Index
    ''' &lt; 3 guard exists because box 3 has no successor. Releasing Shift alone is ignored so that
    ''' it does not trigger the move.
    ''' </summary>
    Private Sub txtRegistrationPin_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRegistrationPin.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Index As Short

        Index = txtRegistrationPin.GetIndex(eventSender)

        If KeyCode = System.Windows.Forms.Keys.ShiftKey Then Exit Sub

        'check if we have completed a pin number entry
        '3. Has the user completed a Pin digit
        If Index < 3 Then
            If Len(txtRegistrationPin(Index).Text) = 4 Then
                txtRegistrationPin(Index + 1).Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub _txtRegistrationPin_0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtRegistrationPin_0.TextChanged

    End Sub

    ''' <summary>
    ''' F1 opens help for this form. Keys pressed while a child control has focus reach this handler
    ''' only when the form's KeyPreview is on.
    ''' </summary>
    Private Sub frmRegistration_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            Call ShowHelp(Me)
        End If
    End Sub
End Class
