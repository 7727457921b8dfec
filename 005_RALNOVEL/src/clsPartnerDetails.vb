Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one PartnerDetails row (table tblPartnerDetails):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPartnerDetails_NET.clsPartnerDetails")> Public Class clsPartnerDetails
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPartnerDetails"
	
	'Properties
	Private mlngPKPartnerDetails As Integer
	Private mlngFKEmployee As Integer
	
	Public Property PKPartnerDetails() As Integer
		Get
			PKPartnerDetails = mlngPKPartnerDetails
		End Get
		Set(ByVal Value As Integer)
			mlngPKPartnerDetails = Value
		End Set
	End Property
	
	Public Property FKEmployee() As Integer
		Get
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal Value As Integer)
			mlngFKEmployee = Value
		End Set
	End Property
End Class
