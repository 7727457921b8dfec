Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one AutoEnrolHistory row (table tblAutoEnrolHistory):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsAutoEnrolHistory_NET.clsAutoEnrolHistory")> Public Class clsAutoEnrolHistory
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsAutoEnrolHistory"
	
	'Properties
	Private mlngPKAutoEnrolHistory As Integer
	Private mlngFKEmployee As Integer
	Private mlngFKpay As Integer
	Private mdtmTypeDate As Date
	Private mlngAutoEnrolType As Integer
	Private mlngenmLetterStatus As Integer
	
	Public Property PKAutoEnrolHistory() As Integer
		Get
			PKAutoEnrolHistory = mlngPKAutoEnrolHistory
		End Get
		Set(ByVal Value As Integer)
			mlngPKAutoEnrolHistory = Value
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
	
	Public Property FKpay() As Integer
		Get
			FKpay = mlngFKpay
		End Get
		Set(ByVal Value As Integer)
			mlngFKpay = Value
		End Set
	End Property
	
	Public Property TypeDate() As Date
		Get
			TypeDate = mdtmTypeDate
		End Get
		Set(ByVal Value As Date)
			mdtmTypeDate = Value
		End Set
	End Property
	
	Public Property AutoEnrolType() As Integer
		Get
			AutoEnrolType = mlngAutoEnrolType
		End Get
		Set(ByVal Value As Integer)
			mlngAutoEnrolType = Value
		End Set
	End Property
	
	Public Property enmLetterStatus() As Integer
		Get
			enmLetterStatus = mlngenmLetterStatus
		End Get
		Set(ByVal Value As Integer)
			mlngenmLetterStatus = Value
		End Set
	End Property
End Class
