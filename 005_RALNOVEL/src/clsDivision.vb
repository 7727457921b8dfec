Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one Division row (table tblDivision):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDivision_NET.clsDivision")> Public Class clsDivision
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsDivision"
	
	'Properties
	Private mlngPKDivision As Integer
	Private mlngFKCompany As Integer
	Private mstrDivisionName As String
	
	Public Property PKDivision() As Integer
		Get
			PKDivision = mlngPKDivision
		End Get
		Set(ByVal Value As Integer)
			mlngPKDivision = Value
		End Set
	End Property
	
	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngFKCompany = Value
		End Set
	End Property
	
	Public Property DivisionName() As String
		Get
			DivisionName = mstrDivisionName
		End Get
		Set(ByVal Value As String)
			mstrDivisionName = Value
		End Set
	End Property
End Class
