Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one EmployeeSAP row (table tblEmployeeSAP):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeeSAP_NET.clsEmployeeSAP")> Public Class clsEmployeeSAP
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsEmployeeSAP"
	
	'Properties
	Private mlngPKEmployeeSAP As Integer
	Private mlngFKEmployee As Integer
	Private mdtmNotifiedLeaveStart As Date
	Private mdtmSAPStop As Date
	
	Public Property PKEmployeeSAP() As Integer
		Get
			PKEmployeeSAP = mlngPKEmployeeSAP
		End Get
		Set(ByVal Value As Integer)
			mlngPKEmployeeSAP = Value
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
	
	Public Property NotifiedLeaveStart() As Date
		Get
			NotifiedLeaveStart = mdtmNotifiedLeaveStart
		End Get
		Set(ByVal Value As Date)
			mdtmNotifiedLeaveStart = Value
		End Set
	End Property
	
	Public Property SAPStop() As Date
		Get
			SAPStop = mdtmSAPStop
		End Get
		Set(ByVal Value As Date)
			mdtmSAPStop = Value
		End Set
	End Property
End Class
