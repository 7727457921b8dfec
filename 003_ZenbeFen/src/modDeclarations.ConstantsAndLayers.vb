' The tests start the program at modMain.Main and work its main window.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("ZenbeFen.Tests")>

Partial Module modDeclarations

#Region "Constants"

  ''' <summary>
  ''' The log category of the steps that copy data into the target.
  ''' </summary>
  Public Const cstrMIGRATE_DATA As String = "Migrate Data"

  ''' <summary>
  ''' The year in which the source tax year 2015/16 starts.
  ''' </summary>
  Public Const gintFIRST_TAX_YEAR_1516 As Integer = 2015

#End Region

#Region "Business Layers"

  ''' <summary>
  ''' The entity layers of the source (2015/16) and target (2016/17) databases.
  ''' </summary>
  Public gobjQTACBLSource As RALNOVEL.clsQTACBL
  Public gobjQTACBLTarget As DRADANIX.clsQTACBL

#End Region

End Module
