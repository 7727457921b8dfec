' Settings form that on load applies the shared design styling, shows the title-bar icon, runs
' Initialise (which calls Populate), and only then attaches a dirty-state handler bound to the
' footer panel. The sub-action button opens the link-activation dialog modally, and any exception
' in these steps is reported through gobjMessage instead of escaping the event handler.
Imports DRADANIX

Friend Class frmPortalSettings

#Region "Member Variables"
    Dim mintFKCompanyAutomatedReport As Integer
#End Region

#Region " Form Load  "

    Private Sub FormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim objDesign As LORVAFEN.Design.clsDesign = New LORVAFEN.Design.clsDesign
        ' The dirty handler is built around pnlFooter, but it is hooked to the form's controls
        ' only at the end of the load sequence.
        Dim objDirtyHandler As New LORVAFEN.clsDirtyHandler(Me.pnlFooter)

        Try
            'Set form style
            objDesign.SetFormDesign(Me)

            'Display the form icon in Titlebar
            DisplayFormIcon(Me)

            'Initialise the form
            Initialise()

            'initiate controls to incicate the form is dirty
            objDirtyHandler.SetDirtyHandler(Me)

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

#End Region

#Region " Form Initialisation  "
    Private Function Initialise() As Boolean
        Try

            'Display the form icon in Titlebar
            DisplayFormIcon(Me)

            'Populate the form
            Populate()

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Function
#End Region

#Region " Populate  "
    Private Sub Populate()

        Try

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try


    End Sub

#End Region

#Region " MISC ACTIONS (Menu Options and Buttons)  "

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()

    End Sub

    Private Sub btnSubAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubAction.Click
        'add link between Talmevik Payroll and CyteFen

        Dim ofrmPortalSettingsActivateLink As frmPortalSettingsActivateLink

        Try
            ' A new dialog is created on each click, and ShowDialog blocks until the user closes
            ' it. A modal form is not disposed on close, so it is disposed explicitly here.
            ofrmPortalSettingsActivateLink = New frmPortalSettingsActivateLink
            With ofrmPortalSettingsActivateLink
                .ShowDialog()
                .Dispose()
            End With

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    Private Sub btnClose_Click_1(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#End Region
End Class
