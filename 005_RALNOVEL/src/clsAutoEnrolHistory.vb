Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one AutoEnrolHistory row (table tblAutoEnrolHistory):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsAutoEnrolHistory_NET.clsAutoEnrolHistory")> Public Class clsAutoEnrolHistory
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsAutoEnrolHistory"
	
	'Properties
	Private mlngPKAutoEnrolHistory As Integer
	''' <summary>
	''' Every Date field here is a value type that starts at Date.MinValue, not Nothing, so an unset
	''' Created, Modified or LetterSent cannot be told from a stored minimum date.
	''' </summary>
	Private mdtmCreated As Date
	''' <summary>
	''' Status codes are held as plain Integers rather than Enum types, so the compiler ties them to
	''' no set of members.
	''' </summary>
	Private mlngenmSubmissionStatus As Integer
	Private mdtmModified As Date
	Private mdtmPertinentDate As Date
	Private mlngFKEmployee As Integer
	''' <summary>
	''' Visual Basic names are not case-sensitive, so FKPay and FKpay reach this same field and
	''' property.
	''' </summary>
	Private mlngFKpay As Integer
	Private mdtmTypeDate As Date
	Private mlngAutoEnrolType As Integer
	Private mlngenmLetterStatus As Integer
	Private mdtmLetterSent As Date
	
	''' <summary>
	''' Changing this key leaves unchanged the key under which clsAutoEnrolHistorys.Add stored the
	''' object, since Add keys by its own argument.
	''' </summary>
	Public Property PKAutoEnrolHistory() As Integer
		Get
			PKAutoEnrolHistory = mlngPKAutoEnrolHistory
		End Get
		Set(ByVal Value As Integer)
			mlngPKAutoEnrolHistory = Value
		End Set
	End Property
	
	Public Property Created() As Date
		Get
			Created = mdtmCreated
		End Get
		Set(ByVal Value As Date)
			mdtmCreated = Value
		End Set
	End Property
	
	Public Property enmSubmissionStatus() As Integer
		Get
			enmSubmissionStatus = mlngenmSubmissionStatus
		End Get
		Set(ByVal Value As Integer)
			mlngenmSubmissionStatus = Value
		End Set
	End Property
	
	''' <summary>
	''' Created and Modified are set independently, and nothing here keeps Modified on or after
	''' Created.
	''' </summary>
	Public Property Modified() As Date
		Get
			Modified = mdtmModified
		End Get
		Set(ByVal Value As Date)
			mdtmModified = Value
		End Set
	End Property
	
	Public Property PertinentDate() As Date
		Get
			PertinentDate = mdtmPertinentDate
		End Get
		Set(ByVal Value As Date)
			mdtmPertinentDate = Value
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
	
	''' <summary>
	''' AutoEnrolType is a plain Integer with a separate TypeDate, and setting one does not touch
	''' the other.
	''' </summary>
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
	
	Public Property LetterSent() As Date
		Get
			LetterSent = mdtmLetterSent
		End Get
		Set(ByVal Value As Date)
			mdtmLetterSent = Value
		End Set
	End Property
End Class
