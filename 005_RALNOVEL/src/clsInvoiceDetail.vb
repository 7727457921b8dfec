' Holds one invoice line as plain typed fields: a description, an amount, an employee key, several
' other keys and a pay period. clsInvoiceDetails.Add creates instances and stores them. FKInvoice
' has the same Integer type as clsInvoice.PKInvoice, and nothing here checks that a matching
' invoice exists.
Imports System.Runtime.InteropServices

<ProgId("clsInvoiceDetail_NET.clsInvoiceDetail")>
Public Class clsInvoiceDetail

	Private Const mstr_MODULE_NAME As String = "clsInvoiceDetail"

	Private mlngPKInvoiceDetail As Integer
	Private mlngFKInvoice As Integer
	''' <summary>
	''' Description is Nothing until set, not an empty string.
	''' </summary>
	Private mstrDescription As String
	''' <summary>
	''' Amount accepts any Double, negatives included. Nothing here adds line amounts into the
	''' invoice totals.
	''' </summary>
	Private mdblAmount As Double
	Private mlngFKEmployee As Integer
	''' <summary>
	''' FKAdditionDeduction, FKBillingRate and FKPayAdditionDeduction are independent. Any of them
	''' may be set, or left at 0, on the same line.
	''' </summary>
	Private mlngFKAdditionDeduction As Integer
	Private mlngFKBillingRate As Integer
	Private mlngFKPayAdditionDeduction As Integer
	Private mlngPayPeriod As Integer
	'---------------------------------------------------------------------

	Public Property PKInvoiceDetail() As Integer
		Get
			PKInvoiceDetail = mlngPKInvoiceDetail
		End Get
		Set(ByVal vlngNewValue As Integer)
			mlngPKInvoiceDetail = vlngNewValue
		End Set
	End Property

	Public Property FKInvoice() As Integer
		Get
			FKInvoice = mlngFKInvoice
		End Get
		Set(ByVal vlngNewValue As Integer)
			mlngFKInvoice = vlngNewValue
		End Set
	End Property

	Public Property Description() As String
		Get
			Description = mstrDescription
		End Get
		Set(ByVal vstrNewValue As String)
			mstrDescription = vstrNewValue
		End Set
	End Property

	Public Property Amount() As Double
		Get
			Amount = mdblAmount
		End Get
		Set(ByVal vdblNewValue As Double)
			mdblAmount = vdblNewValue
		End Set
	End Property

	Public Property FKEmployee() As Integer
		Get
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal vlngNewValue As Integer)
			mlngFKEmployee = vlngNewValue
		End Set
	End Property

	Public Property FKAdditionDeduction() As Integer
		Get
			FKAdditionDeduction = mlngFKAdditionDeduction
		End Get
		Set(ByVal vlngNewValue As Integer)
			mlngFKAdditionDeduction = vlngNewValue
		End Set
	End Property

	Public Property FKBillingRate() As Integer
		Get
			FKBillingRate = mlngFKBillingRate
		End Get
		Set(ByVal vlngNewValue As Integer)
			mlngFKBillingRate = vlngNewValue
		End Set
	End Property

	Public Property FKPayAdditionDeduction() As Integer
		Get
			FKPayAdditionDeduction = mlngFKPayAdditionDeduction
		End Get
		Set(ByVal vlngNewValue As Integer)
			mlngFKPayAdditionDeduction = vlngNewValue
		End Set
	End Property

	''' <summary>
	''' PayPeriod is stored per line, apart from the invoice's own PayPeriod, so the two can differ.
	''' </summary>
	Public Property PayPeriod() As Integer
		Get
			PayPeriod = mlngPayPeriod
		End Get
		Set(ByVal vlngNewValue As Integer)
			mlngPayPeriod = vlngNewValue
		End Set
	End Property

End Class
