Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one Location row (table tblLocation):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLocation_NET.clsLocation")> Public Class clsLocation
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLocation"
	
	'Properties
	Private mlngPKLocation As Integer
	Private mlngFKCompany As Integer
	Private mstrLocationName As String
	
	Public Property PKLocation() As Integer
		Get
			PKLocation = mlngPKLocation
		End Get
		Set(ByVal Value As Integer)
			mlngPKLocation = Value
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
	
	Public Property LocationName() As String
		Get
			LocationName = mstrLocationName
		End Get
		Set(ByVal Value As String)
			mstrLocationName = Value
		End Set
	End Property
End Class
