Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices

<Assembly: InternalsVisibleTo("DatabaseUpgrade1617.Tests")>

''' <summary>
''' The program's start: opens the payroll database that datafiles\payroll.ini beside the program
''' names, as the other programs read it, brings it up to the 2016/17 layout and says whether the
''' upgrade succeeded. The exit code is 0 when it did.
''' </summary>
Module modMain

  Private Const mstr_MODULE_NAME As String = "modMain"

  Public Function Main() As Integer

    Dim strConnectionString As String = ""
    Dim blnUpgraded As Boolean = False

    Try
      Call New BELNETIX.clsConnection().GetConnectionString(strConnectionString)
      Using cnn As New SqlConnection(strConnectionString)
        cnn.Open()
        blnUpgraded = UpdateTables(cnn, CStr(My.Application.Info.Version.Major), CStr(My.Application.Info.Version.Minor))
        MsgBox(If(blnUpgraded, "The database " & cnn.Database & " has been upgraded to 2016/17.", "The upgrade of the database " & cnn.Database & " did not finish."))
      End Using
    Catch ex As Exception
      DisplayError(ex, mstr_MODULE_NAME & ".Main")
    End Try

    Return If(blnUpgraded, 0, 1)

  End Function

  ''' <summary>
  ''' Shows an error that is not the database's own, with the routine where it happened.
  ''' </summary>
  Public Sub DisplayError(ByVal vexError As Exception, ByVal vstrMethodName As String)

    MsgBox(vexError.Message & vbCrLf & vbCrLf & "(" & vstrMethodName & ")", MsgBoxStyle.Critical)

  End Sub

End Module
