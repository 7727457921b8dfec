Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one Section row (table tblSection):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsSection_NET.clsSection")> Public Class clsSection
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsSection"
	
	'Properties
	Private mlngPKSection As Integer
	Private mstrDescription As String
	Private mstrSection As String
	
	Public Property PKSection() As Integer
		Get
			PKSection = mlngPKSection
		End Get
		Set(ByVal Value As Integer)
			mlngPKSection = Value
		End Set
	End Property
	
	Public Property Description() As String
		Get
			Description = mstrDescription
		End Get
		Set(ByVal Value As String)
			mstrDescription = Value
		End Set
	End Property
	
	Public Property Section() As String
		Get
			Section = mstrSection
		End Get
		Set(ByVal Value As String)
			mstrSection = Value
		End Set
	End Property
End Class
