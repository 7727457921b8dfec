Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one PensionExport row (table tblPensionExport):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPensionExport_NET.clsPensionExport")> Public Class clsPensionExport
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPensionExport"
	
	'Properties
	Private mlngPKPensionExport As Integer
	Private mstrFileDefinitionName As String
	Private mlngFKBeneficiary As Integer
	Private mstrDefinitionName As String
	Private mstrSQLFrom As String
	
	Public Property PKPensionExport() As Integer
		Get
			PKPensionExport = mlngPKPensionExport
		End Get
		Set(ByVal Value As Integer)
			mlngPKPensionExport = Value
		End Set
	End Property
	
	Public Property FileDefinitionName() As String
		Get
			FileDefinitionName = mstrFileDefinitionName
		End Get
		Set(ByVal Value As String)
			mstrFileDefinitionName = Value
		End Set
	End Property
	
	Public Property FKBeneficiary() As Integer
		Get
			FKBeneficiary = mlngFKBeneficiary
		End Get
		Set(ByVal Value As Integer)
			mlngFKBeneficiary = Value
		End Set
	End Property
	
	Public Property DefinitionName() As String
		Get
			DefinitionName = mstrDefinitionName
		End Get
		Set(ByVal Value As String)
			mstrDefinitionName = Value
		End Set
	End Property
	
	Public Property SQLFrom() As String
		Get
			SQLFrom = mstrSQLFrom
		End Get
		Set(ByVal Value As String)
			mstrSQLFrom = Value
		End Set
	End Property
End Class
