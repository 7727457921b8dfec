Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one GeneralLedger row (table tblGeneralLedger):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsGeneralLedger_NET.clsGeneralLedger")> Public Class clsGeneralLedger
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsGeneralLedger"
	
	'Properties
	Private mlngPKGeneralLedger As Integer
	Private mstrGLCode As String
	Private mblnModifiable As Boolean
	Private mlngFKCompany As Integer
	Private mstrGLDescription As String
	
	Public Property PKGeneralLedger() As Integer
		Get
			PKGeneralLedger = mlngPKGeneralLedger
		End Get
		Set(ByVal Value As Integer)
			mlngPKGeneralLedger = Value
		End Set
	End Property
	
	Public Property GLCode() As String
		Get
			GLCode = mstrGLCode
		End Get
		Set(ByVal Value As String)
			mstrGLCode = Value
		End Set
	End Property
	
	Public Property Modifiable() As Boolean
		Get
			Modifiable = mblnModifiable
		End Get
		Set(ByVal Value As Boolean)
			mblnModifiable = Value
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
	
	Public Property GLDescription() As String
		Get
			GLDescription = mstrGLDescription
		End Get
		Set(ByVal Value As String)
			mstrGLDescription = Value
		End Set
	End Property
End Class
