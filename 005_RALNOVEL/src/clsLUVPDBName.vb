Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one LUVPDBName row (table tblLUVPDBName):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUVPDBName_NET.clsLUVPDBName")> Public Class clsLUVPDBName
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUVPDBName"
	
	'Properties
	Private mlngPKLUVPDBName As Integer
	Private mlngSortOrder As Integer
	Private mstrVPDBName As String
	
	Public Property PKLUVPDBName() As Integer
		Get
			PKLUVPDBName = mlngPKLUVPDBName
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUVPDBName = Value
		End Set
	End Property
	
	Public Property SortOrder() As Integer
		Get
			SortOrder = mlngSortOrder
		End Get
		Set(ByVal Value As Integer)
			mlngSortOrder = Value
		End Set
	End Property
	
	Public Property VPDBName() As String
		Get
			VPDBName = mstrVPDBName
		End Get
		Set(ByVal Value As String)
			mstrVPDBName = Value
		End Set
	End Property
End Class
