Imports System.Data.SqlClient
Imports System.IO
Imports StandIn
Imports Xunit

''' <summary>
''' Starts the SQL Server stand-in once for the run with a payroll database made from
''' database/payroll/, and writes the program's datafiles\payroll.ini beside it (the tests run
''' without shadow copies, so the program's folder is the tests' folder).
''' </summary>
Public NotInheritable Class StandInFixture
    Implements IDisposable

    Private ReadOnly mobjStandIn As New StandInServer("payroll")

    Public ReadOnly Property IniFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datafiles", "payroll.ini")

    Public Sub New()
        mobjStandIn.WriteIni(IniFile, "payroll")
    End Sub

    ''' <summary>Runs SQL that puts a test's rows in place; returns the first value it selects.</summary>
    Public Function Execute(ByVal vstrSQL As String) As Object
        Using cnn As New SqlConnection(mobjStandIn.ConnectionString("payroll")), cmd As New SqlCommand(vstrSQL, cnn)
            cnn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>The rows a query selects, each as its values.</summary>
    Public Function Rows(ByVal vstrSQL As String) As List(Of Object())
        Rows = New List(Of Object())
        Using cnn As New SqlConnection(mobjStandIn.ConnectionString("payroll")), cmd As New SqlCommand(vstrSQL, cnn)
            cnn.Open()
            Using rdr = cmd.ExecuteReader()
                While rdr.Read()
                    Dim avntValues(rdr.FieldCount - 1) As Object
                    rdr.GetValues(avntValues)
                    Rows.Add(avntValues)
                End While
            End Using
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        mobjStandIn.Dispose()
    End Sub
End Class

<CollectionDefinition("stand-in")>
Public Class StandInCollection
    Implements ICollectionFixture(Of StandInFixture)
End Class

''' <summary>
''' Closes each message box that the form shows (its modal loop runs this timer) and keeps the
''' text of its fields, where the message is.
''' </summary>
Public NotInheritable Class clsMessageBoxes
    Implements IDisposable

    Private WithEvents mtmrWatch As New Timer With {.Interval = 50}

    Public ReadOnly Property Texts As New List(Of String)

    Public Sub New()
        mtmrWatch.Start()
    End Sub

    Private Sub mtmrWatch_Tick(sender As Object, e As EventArgs) Handles mtmrWatch.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
            Dim strText = String.Join(" ", frm.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                    Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) CStr(f.GetValue(frm))))
            Texts.Add(strText)
            Console.WriteLine(strText)
            frm.Close()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mtmrWatch.Dispose()
    End Sub
End Class

''' <summary>
''' The tests' assembly run as its own process: shows the form and lists its employees; the
''' message boxes print their text, and the program's End stops the process before the last line.
''' </summary>
Public Module modStopTest
    Public Sub Main()
        Using objMessages As New clsMessageBoxes, frm As New FixActiveFlag.frmAEFlags
            frm.Show()
            frm.PopulateList()
            Console.WriteLine("not stopped")
        End Using
    End Sub
End Module
