Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one AEGroup row (table tblAEGroup):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsAEGroup_NET.clsAEGroup")> Public Class clsAEGroup
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsAEGroup"
	
	'Properties
	Private mlngPKAEGroup As Integer
	Private mlngFKCompany As Integer
	Private mstrAEGroup As String
	
	Public Property PKAEGroup() As Integer
		Get
			PKAEGroup = mlngPKAEGroup
		End Get
		Set(ByVal Value As Integer)
			mlngPKAEGroup = Value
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
	
	Public Property AEGroup() As String
		Get
			AEGroup = mstrAEGroup
		End Get
		Set(ByVal Value As String)
			mstrAEGroup = Value
		End Set
	End Property
End Class
