''' <summary>
''' The values that the reports of an HMRC submission share; frmFBILogon starts a fresh set before
''' each submission. Nothing in these files reads one yet.
''' </summary>
Public Class clsReportValues
End Class
