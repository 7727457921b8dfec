' Creates a RALNOVEL.clsQTACBL as soon as an instance is built and keeps it in a private field;
' the ADODB connection field is left as Nothing by this class.
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports TALMEVIK1516DAEOY.modGeneral
Imports TALMEVIK1516DAEOY.modDataAccess

Public Class clsImportFromTempEmployee

#Region "CONSTANTS - Module Name"
	Private Const mstr_MODULE_NAME As String = "clsImportFromTempCompany"
#End Region

#Region "PRIVATE MEMBER VARIABLES"
    Private gobjTALMEVIK1516BL As RALNOVEL.clsQTACBL
    Private mcnnQGold As ADODB.Connection
#End Region

    Public Sub New()
        gobjTALMEVIK1516BL = New RALNOVEL.clsQTACBL

    End Sub

End Class
