''' <summary>
''' Startup form: asks the live-update service, through the live proxy at the address in the
''' program's settings, for the current release of the program's tax year and lists the answers.
''' </summary>
Public Class frmMain

    Private Const mstrTAX_YEAR As String = "1617"

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        TaxYear = mstrTAX_YEAR
        Me.Text = "Version Responder " & TaxYear

        Using objService As New zalsadex.VersionResponse.VersionResponse

            AddAnswer("Service", objService.Url)
            AddAnswer("CurrentVersion", objService.CurrentVersion(TaxYear))
            AddAnswer("Filename", objService.Filename(TaxYear))
            AddAnswer("FileSize", CStr(objService.FileSize(TaxYear)))
            AddAnswer("BulletinNumber", objService.BulletinNumber(TaxYear))
            AddAnswer("BulletinSubject", objService.BulletinSubject(TaxYear))
            AddAnswer("BulletinPath", objService.BulletinPath(TaxYear))
            AddAnswer("CYNETECCurrentVersion", objService.CYNETECCurrentVersion(TaxYear))
            AddAnswer("CYNETECFilePath", objService.CYNETECFilePath(TaxYear))

        End Using

    End Sub

    Private Sub AddAnswer(ByVal vstrName As String, ByVal vstrValue As String)
        lvwRelease.Items.Add(vstrName).SubItems.Add(vstrValue)
    End Sub

End Class
