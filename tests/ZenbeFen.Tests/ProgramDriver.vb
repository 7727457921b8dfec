Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' What a test does in the program's main window: Act runs there once the window shows, and
''' keeps what it sees in the fields of the scenario, which comes back to the test by value.
''' </summary>
<Serializable>
Public MustInherit Class Scenario

    ''' <summary>The captions and texts of the message boxes that showed, closed as they came.</summary>
    Public Messages As New List(Of String)

    Public MustOverride Sub Act(ByVal vfrmMain As Form)

    ''' <summary>Selects the listed companies named and migrates them for the pay frequency, as the Migrate button does.</summary>
    Protected Shared Sub Migrate(ByVal vfrmMain As Form, ByVal vstrPayFrequency As String, ByVal ParamArray vstrCompanies() As String)
        Dim lstCompanies As ListBox = CType(vfrmMain.Controls("lstCompanies"), ListBox)
        CType(vfrmMain.Controls("cboPayFrequency"), ComboBox).SelectedItem = vstrPayFrequency
        lstCompanies.ClearSelected()
        For intIndex = 0 To lstCompanies.Items.Count - 1
            lstCompanies.SetSelected(intIndex, vstrCompanies.Any(Function(strName) CStr(lstCompanies.Items(intIndex)).Contains(strName)))
        Next
        CType(vfrmMain.Controls("cmdMigrate"), Button).PerformClick()
    End Sub

    ''' <summary>The newest log file the program wrote beside itself, as it stands.</summary>
    Protected Shared Function ReadLog() As String
        Dim strLog As String = Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Datafiles"), "TalmevikMigrationLog*.txt").OrderBy(Function(strFile) File.GetLastWriteTime(strFile)).Last()
        Using objReader As New StreamReader(New FileStream(strLog, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Return objReader.ReadToEnd()
        End Using
    End Function

End Class

''' <summary>
''' Runs ZenbeFen.exe in the application domain it is made in. A timer closes each message box
''' that shows, keeping its text, and hands the main window to the scenario once it shows, then
''' closes it, so that modMain.Main returns.
''' </summary>
Public Class ProgramDriver
    Inherits MarshalByRefObject

    Public Function Run(ByVal vstrProgram As String, ByVal vobjScenario As Scenario) As Scenario
        Dim objCloser As New Timer With {.Interval = 200}
        Dim objActor As New Timer With {.Interval = 200}

        ' Two timers: the closer still ticks while the scenario's Act waits in a message box.
        AddHandler objCloser.Tick,
            Sub()
                For Each objForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If Not TypeOf objForm Is frmMain AndAlso objForm.Visible Then
                        Dim objText = objForm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        vobjScenario.Messages.Add(objForm.Text & ": " & If(objText Is Nothing, "", CStr(objText.GetValue(objForm))))
                        objForm.Close()
                    End If
                Next
            End Sub
        AddHandler objActor.Tick,
            Sub()
                For Each objForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If TypeOf objForm Is frmMain AndAlso objForm.Visible Then
                        objActor.Stop()
                        Try
                            vobjScenario.Act(objForm)
                        Catch ex As Exception
                            vobjScenario.Messages.Add("Error in the test's scenario: " & ex.ToString())
                        End Try
                        objForm.Close()
                    End If
                Next
            End Sub
        objCloser.Start()
        objActor.Start()
        AppDomain.CurrentDomain.ExecuteAssembly(vstrProgram)
        objActor.Dispose()
        objCloser.Dispose()
        CloseLogFile()
        If gobjGlobalData.ProblemsFileTextStream IsNot Nothing Then CloseCommentsFile()
        Return vobjScenario
    End Function

End Class
