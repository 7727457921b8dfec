Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one Variant row (table tblVariant):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsVariant_NET.clsVariant")> Public Class clsVariant
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsVariant"
	
	'Properties
	Private mlngPKVariant As Integer
	Private mstrApplicationTitle As String
	Private mlngVariantType As Integer
	
	Public Property PKVariant() As Integer
		Get
			PKVariant = mlngPKVariant
		End Get
		Set(ByVal Value As Integer)
			mlngPKVariant = Value
		End Set
	End Property
	
	Public Property ApplicationTitle() As String
		Get
			ApplicationTitle = mstrApplicationTitle
		End Get
		Set(ByVal Value As String)
			mstrApplicationTitle = Value
		End Set
	End Property
	
	Public Property VariantType() As Integer
		Get
			VariantType = mlngVariantType
		End Get
		Set(ByVal Value As Integer)
			mlngVariantType = Value
		End Set
	End Property
End Class
