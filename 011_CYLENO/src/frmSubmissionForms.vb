''' <summary>
''' The forms that frmFBILogon, frmRegistration and modAbsenceRecording open or
''' read and that these files do not hold: each has the members its callers use and shows what they
''' set for it. The HMRC documents themselves are built and sent by code that is not part of these
''' files.
''' </summary>
Friend Class frmSubmission
    Inherits System.Windows.Forms.Form

    Private ReadOnly mstrTitle As String

    Public Sub New(ByVal vstrTitle As String)
        mstrTitle = vstrTitle
    End Sub

    ''' <summary>
    ''' What the caller set for the form, shown under its title and company.
    ''' </summary>
    Protected Overridable Function Details() As String
        Return ""
    End Function

    ''' <summary>
    ''' Lays the form out as a dialog that shows its details above a Close button.
    ''' </summary>
    Private Sub frmSubmission_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim llblDetails As New Label
        Dim lcmdClose As New Button

        llblDetails.Dock = DockStyle.Fill
        llblDetails.Padding = New Padding(12)
        llblDetails.Text = mstrTitle & vbCrLf & "Company: " & If(gobjGlobalData.CurrentCompany Is Nothing, "", gobjGlobalData.CurrentCompany.CompanyName) & vbCrLf & Details()
        lcmdClose.Text = "&Close"
        lcmdClose.Dock = DockStyle.Bottom
        lcmdClose.DialogResult = DialogResult.Cancel
        Controls.Add(llblDetails)
        Controls.Add(lcmdClose)
        llblDetails.BringToFront()
        CancelButton = lcmdClose
        Text = mstrTitle
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(420, 160)
    End Sub

End Class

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

''' <summary>
''' The HMRC submission window; frmFBILogon opens it to poll a submission's status.
''' </summary>
Friend Class frmFBIMain
    Inherits frmSubmission

    Public Property QuerySubmissionStatus As Boolean
    Friend WithEvents tmrQueryStatus As Timer
    Friend WithEvents cmdSubmit As Button

    Public Sub New()
        MyBase.New("FBI Submission")
        tmrQueryStatus = New Timer
        cmdSubmit = New Button
        cmdSubmit.Text = "&Submit"
        cmdSubmit.Dock = DockStyle.Top
        Controls.Add(cmdSubmit)
    End Sub

    Protected Overrides Function Details() As String
        Return "Query submission status: " & If(QuerySubmissionStatus, "Yes", "No")
    End Function
End Class

Friend Class frmFBIP35
    Inherits frmSubmission

    Public Property ValidationPassed As Boolean

    Public Sub New()
        MyBase.New("P35")
    End Sub

    Protected Overrides Function Details() As String
        Return "Validation passed: " & If(ValidationPassed, "Yes", "No")
    End Function
End Class

Friend Class frmFBIP451
    Inherits frmSubmission

    Public Property P45Type As qgFBIType

    Public Sub New()
        MyBase.New("P45")
    End Sub

    Protected Overrides Function Details() As String
        Return If(P45Type = qgFBIType.qgFBIP453, "P45(3)", "P45(1)")
    End Function
End Class

Friend Class frmFBIP38A
    Inherits frmSubmission

    Public Sub New()
        MyBase.New("P38A")
    End Sub
End Class

Friend Class frmFBIP46Company
    Inherits frmSubmission

    Public Sub New()
        MyBase.New("P46")
    End Sub
End Class

Friend Class frmP46Pension
    Inherits frmSubmission

    Public Sub New()
        MyBase.New("P46 (Pension)")
    End Sub
End Class

Friend Class frmEPSSelection
    Inherits frmSubmission

    Public Sub New()
        MyBase.New("Employer Payment Summary")
    End Sub
End Class

Friend Class frmFPSSelection
    Inherits frmSubmission

    Public Sub New()
        MyBase.New("Full Payment Submission")
    End Sub
End Class

Friend Class frmCISMonthlyReturn
    Inherits frmSubmission

    Public Sub New()
        MyBase.New("CIS Monthly Return")
    End Sub
End Class

Friend Class frmCISVerify
    Inherits frmSubmission

    Public Sub New()
        MyBase.New("CIS Verification")
    End Sub
End Class
