''' <summary>
''' Links this payroll to the portal: stores the portal e-mail address and password as the
''' payroll's portal login (the one CyteFen signs in with), points the portal setting at it and
''' signs in to the portal, showing what comes back in the notification panel.
''' </summary>
Friend Class frmPortalSettingsActivateLink

#Region " Module Level Attributes "
    'BLL business message collection.
    Private mlsBLLMessage As New List(Of CALDATIX.clsBLLMessage)

    'notification panel.
    Private mobjNotification As LORVAFEN.clsNotificationPanel

#End Region

#Region " Initialise "

    Private Sub frmPortalSettingsActivateLink_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim lobjDesign As New LORVAFEN.Design.clsDesign

        Try
            'set this forms design.
            lobjDesign.SetFormDesign(Me)

            'initialise notification panel & hide.
            mobjNotification = New LORVAFEN.clsNotificationPanel(pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, Me)
            pnlNotification.Visible = False

            'set form icon.
            DisplayFormIcon(Me)

        Catch lobjException As Exception
            gobjMessage.DisplayExceptionError(lobjException)
        End Try

    End Sub

#End Region

#Region " Link "

    ''' <summary>
    ''' Validates, stores the portal login and signs in to the portal with it. The first message
    ''' is shown on the notification panel, all of them under its details link.
    ''' </summary>
    Private Function Link() As Boolean

        Dim lblnCorrect As Boolean = False
        Dim llsMessage As New List(Of DraleRix.Generic.clsMessage)
        Dim lobjUserSession As New OBROTOR.Classes.WebAPI.Responses.clsUserSession
        Dim lobjBLLMessage As New CALDATIX.clsBLLMessage

        Try
            'reset error collection.
            mlsBLLMessage = New List(Of CALDATIX.clsBLLMessage)

            If ValidateForm() AndAlso SavePortalLogin() Then

                'sign in with the stored login, as the upload does.
                lblnCorrect = CyteFen.clsMain.AuthenticateOnPortal(gobjGlobalData.CurrentUser.PKUser, llsMessage, lobjUserSession)
                lobjBLLMessage.ConvertSharedMessageToBLLMessage(llsMessage, mlsBLLMessage)
            End If

            If lblnCorrect Then
                mobjNotification.Show("Signed in to the portal: the link between Talmevik Portal and Talmevik Payroll is configured.", mlsBLLMessage)
            ElseIf mlsBLLMessage.Count > 0 Then
                mobjNotification.Show(mlsBLLMessage(0).MessageTitle & ": " & mlsBLLMessage(0).MessageDescription, mlsBLLMessage)
            End If

        Catch lobjException As Exception
            gobjMessage.DisplayExceptionError(lobjException)
        End Try

        Return lblnCorrect

    End Function

    ''' <summary>
    ''' Stores the e-mail address and password as the portal login: a stored one is changed in
    ''' place, else a credential with its portal account is added; the portal setting points at
    ''' the credential.
    ''' </summary>
    Private Function SavePortalLogin() As Boolean

        Dim lblnCorrect As Boolean
        Dim lobjAccount As New CALDATIX.clsAccount
        Dim lobjPortalSetting As New CALDATIX.clsPortalSetting
        Dim ldtbLogin As New BELNETIX.dstxAccountLoginForPortal.spxSelectAccountLoginForPortalDataTable
        Dim ldtbAccount As New BELNETIX.dstAccount.tblAccountDataTable
        Dim ldtbPortalSetting As New BELNETIX.dstPortalSetting.tblPortalSettingDataTable
        Dim ldrCredential As BELNETIX.dstCredential.tblCredentialRow = New BELNETIX.dstCredential.tblCredentialDataTable().NewtblCredentialRow
        Dim ldrAccount As BELNETIX.dstAccount.tblAccountRow
        Dim ldrPortalSetting As BELNETIX.dstPortalSetting.tblPortalSettingRow
        Dim lintPK As Integer

        If lobjAccount.GetLoginForPortal(ldtbLogin) AndAlso lobjAccount.GetAccountRow(ldtbLogin(0).lngPKAccount, ldtbAccount) Then
            ldrAccount = ldtbAccount(0)
            ldrCredential.lngPKCredential = ldrAccount.lngFKCredential
        Else
            ldrAccount = ldtbAccount.NewtblAccountRow
            ldrAccount.lngenmAccountType = DraleRix.Generic.Enums.AccountType.Portal
        End If
        ldrCredential.strUsername = txtEmail.Text.Trim
        ldrCredential.strPassword = txtPassword.Text

        lblnCorrect = lobjAccount.SaveDBAccount(ldrCredential, ldrAccount, mlsBLLMessage)

        If lblnCorrect AndAlso Not lobjPortalSetting.GetRowsByFKCredential(ldrAccount.lngFKCredential, ldtbPortalSetting) Then
            ldrPortalSetting = ldtbPortalSetting.NewtblPortalSettingRow
            ldrPortalSetting.lngFKCredential = ldrAccount.lngFKCredential
            lblnCorrect = lobjPortalSetting.InsertRow(ldrPortalSetting, lintPK, mlsBLLMessage)
        End If

        Return lblnCorrect

    End Function

#End Region

#Region " Validate "

    Private Function ValidateForm() As Boolean

        Dim lblnCorrect As Boolean = True

        If txtEmail.Text.Trim = "" Then
            mlsBLLMessage.Add(New CALDATIX.clsBLLMessage("Link error", "", "The portal e-mail address must be specified", CALDATIX.clsEnum.enmMessageType.Err))
            lblnCorrect = False
        End If

        If txtPassword.Text = "" Then
            mlsBLLMessage.Add(New CALDATIX.clsBLLMessage("Link error", "", "The portal password must be specified", CALDATIX.clsEnum.enmMessageType.Err))
            lblnCorrect = False
        End If

        Return lblnCorrect

    End Function

#End Region

#Region " Buttons "

    Private Sub btnLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLink.Click

        Link()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

#End Region

End Class
