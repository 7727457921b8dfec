''' <summary>
''' The forms that frmFBILogon, frmRegistration and modAbsenceRecording open or read and that these
''' files do not hold: each has the members its callers use and shows what they set for it. The
''' HMRC documents themselves are built and sent by code that is not part of these files.
''' </summary>
Module modSubmissionForms

    ''' <summary>
    ''' Lays a form out as a dialog that shows its details above a Close button.
    ''' </summary>
    Friend Sub LayOutSubmissionForm(ByVal vfrmForm As Form, ByVal vstrTitle As String, ByVal vstrDetails As String)
        Dim llblDetails As New Label
        Dim lcmdClose As New Button

        llblDetails.Dock = DockStyle.Fill
        llblDetails.Padding = New Padding(12)
        llblDetails.Text = vstrTitle & vbCrLf & "Company: " & If(gobjGlobalData.CurrentCompany Is Nothing, "", gobjGlobalData.CurrentCompany.CompanyName) & vbCrLf & vstrDetails
        lcmdClose.Text = "&Close"
        lcmdClose.Dock = DockStyle.Bottom
        lcmdClose.DialogResult = DialogResult.Cancel
        vfrmForm.Controls.Add(llblDetails)
        vfrmForm.Controls.Add(lcmdClose)
        llblDetails.BringToFront()
        vfrmForm.CancelButton = lcmdClose
        vfrmForm.Text = vstrTitle
        vfrmForm.FormBorderStyle = FormBorderStyle.FixedDialog
        vfrmForm.StartPosition = FormStartPosition.CenterParent
        vfrmForm.MaximizeBox = False
        vfrmForm.MinimizeBox = False
        vfrmForm.ClientSize = New Size(420, 160)
    End Sub

End Module

''' <summary>
''' Owner of the window handle that frmRegistration opens the PIN article with.
''' </summary>
Friend Class frmHMRC
    Inherits System.Windows.Forms.Form
End Class

''' <summary>
''' The pay additions and deductions form, whose sickness dates modAbsenceRecording reads.
''' </summary>
Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form

    Friend WithEvents mecStartDate As MaskedTextBox
    Friend WithEvents mecEndDate As MaskedTextBox

    Public Sub New()
        mecStartDate = New MaskedTextBox("00/00/0000")
        mecEndDate = New MaskedTextBox("00/00/0000")
        mecEndDate.Top = 30
        Controls.AddRange(New Control() {mecStartDate, mecEndDate})
        Text = "Pay Additions and Deductions"
    End Sub
End Class

Friend Class frmPortalSettingsActivateLink
    Inherits System.Windows.Forms.Form

    Private Sub frmPortalSettingsActivateLink_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LayOutSubmissionForm(Me, "Activate Link", "Link this payroll to the portal.")
    End Sub
End Class

''' <summary>
''' The HMRC submission window; frmFBILogon opens it to poll a submission's status.
''' </summary>
Friend Class frmFBIMain
    Inherits System.Windows.Forms.Form

    Public Property QuerySubmissionStatus As Boolean
    Friend WithEvents tmrQueryStatus As Timer
    Friend WithEvents cmdSubmit As Button

    Public Sub New()
        tmrQueryStatus = New Timer
        cmdSubmit = New Button
        cmdSubmit.Text = "&Submit"
        cmdSubmit.Dock = DockStyle.Top
        Controls.Add(cmdSubmit)
    End Sub

    Private Sub frmFBIMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LayOutSubmissionForm(Me, "FBI Submission", "Query submission status: " & If(QuerySubmissionStatus, "Yes", "No"))
    End Sub
End Class

Friend Class frmFBIP35
    Inherits System.Windows.Forms.Form

    Public Property ValidationPassed As Boolean

    Private Sub frmFBIP35_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LayOutSubmissionForm(Me, "P35", "Validation passed: " & If(ValidationPassed, "Yes", "No"))
    End Sub
End Class

Friend Class frmFBIP38A
    Inherits System.Windows.Forms.Form

    Private Sub frmFBIP38A_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LayOutSubmissionForm(Me, "P38A", "")
    End Sub
End Class

Friend Class frmFBIP451
    Inherits System.Windows.Forms.Form

    Public Property P45Type As qgFBIType

    Private Sub frmFBIP451_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LayOutSubmissionForm(Me, If(P45Type = qgFBIType.qgFBIP453, "P45(3)", "P45(1)"), "")
    End Sub
End Class

Friend Class frmFBIP46Company
    Inherits System.Windows.Forms.Form

    Private Sub frmFBIP46Company_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LayOutSubmissionForm(Me, "P46", "")
    End Sub
End Class

Friend Class frmP46Pension
    Inherits System.Windows.Forms.Form

    Private Sub frmP46Pension_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LayOutSubmissionForm(Me, "P46 (Pension)", "")
    End Sub
End Class

Friend Class frmEPSSelection
    Inherits System.Windows.Forms.Form

    Private Sub frmEPSSelection_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LayOutSubmissionForm(Me, "Employer Payment Summary", "")
    End Sub
End Class

Friend Class frmFPSSelection
    Inherits System.Windows.Forms.Form

    Private Sub frmFPSSelection_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LayOutSubmissionForm(Me, "Full Payment Submission", "")
    End Sub
End Class

Friend Class frmCISMonthlyReturn
    Inherits System.Windows.Forms.Form

    Private Sub frmCISMonthlyReturn_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LayOutSubmissionForm(Me, "CIS Monthly Return", "")
    End Sub
End Class

Friend Class frmCISVerify
    Inherits System.Windows.Forms.Form

    Private Sub frmCISVerify_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LayOutSubmissionForm(Me, "CIS Verification", "")
    End Sub
End Class
