Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one PayHistory row (table tblPayHistory):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayHistory_NET.clsPayHistory")> Public Class clsPayHistory
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPayHistory"
	
	'Properties
	Private mlngPKPayHistory As Integer
	Private mlngFKEmployee As Integer
	Private mlngFKPayFrequency As Integer
	Private mdtmPayDate As Date
	
	Public Property PKPayHistory() As Integer
		Get
			PKPayHistory = mlngPKPayHistory
		End Get
		Set(ByVal Value As Integer)
			mlngPKPayHistory = Value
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
	
	Public Property FKPayFrequency() As Integer
		Get
			FKPayFrequency = mlngFKPayFrequency
		End Get
		Set(ByVal Value As Integer)
			mlngFKPayFrequency = Value
		End Set
	End Property
	
	Public Property PayDate() As Date
		Get
			PayDate = mdtmPayDate
		End Get
		Set(ByVal Value As Date)
			mdtmPayDate = Value
		End Set
	End Property
End Class
