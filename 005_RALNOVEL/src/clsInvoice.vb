' Carries the header values of one invoice as typed fields behind read/write properties.
' clsInvoices.Add creates instances and keeps them in its collection. clsInvoiceDetail has an
' FKInvoice field of the same Integer type as PKInvoice. Setters store values unchanged, so
' nothing here keeps the totals in step or checks the order of PayPeriod and PayPeriodEnd.
Imports System.Runtime.InteropServices

<ProgId("clsInvoice_NET.clsInvoice")>
Public Class clsInvoice

	Private Const mstr_MODULE_NAME As String = "clsInvoice"

	''' <summary>
	''' Keys and counters are 32-bit Integer, so assigning a Long above 2,147,483,647 raises an
	''' overflow.
	''' </summary>
	Private mlngPKInvoice As Integer
	Private mlngFKCompany As Integer
    Private mlngFKCustomer As Integer
	Private mlngInvoiceNumber As Integer
	''' <summary>
	''' Dates start at Date.MinValue, midnight on 1 January of year 1, until they are set.
	''' </summary>
	Private mdtmInvoiceDate As Date
	''' <summary>
	''' InvoiceAmended is False on a new instance and changes only when a caller sets it.
	''' </summary>
	Private mblnInvoiceAmended As Boolean
	''' <summary>
	''' DraftType accepts any Integer, and no set of allowed values is defined in this class.
	''' </summary>
	Private mlngDraftType As Integer
	''' <summary>
	''' Totals are not derived from each other. With TotalNet 100.10 and TotalVAT 20.02,
	''' InvoiceTotal stays 0 until set, so all three must be written together to agree.
	''' </summary>
	Private mdblTotalNet As Double
	Private mdblTotalVAT As Double
	Private mdblInvoiceTotal As Double
	Private mlngPayPeriod As Integer
    Private mdtmDateCreated As Date
    Private mlngPayPeriodEnd As Integer
    '---------------------------------------------------------------------

    Public Property PKInvoice() As Integer
        Get
            PKInvoice = mlngPKInvoice
        End Get
        Set(ByVal vlngNewValue As Integer)
            mlngPKInvoice = vlngNewValue
        End Set
    End Property

    Public Property FKCompany() As Integer
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal vlngNewValue As Integer)
            mlngFKCompany = vlngNewValue
        End Set
    End Property

    Public Property FKCustomer() As Integer
        Get
            FKCustomer = mlngFKCustomer
        End Get
        Set(ByVal vlngNewValue As Integer)
            mlngFKCustomer = vlngNewValue
        End Set
    End Property

    Public Property InvoiceNumber() As Integer
        Get
            InvoiceNumber = mlngInvoiceNumber
        End Get
        Set(ByVal vlngNewValue As Integer)
            mlngInvoiceNumber = vlngNewValue
        End Set
    End Property

    Public Property InvoiceDate() As Date
        Get
            InvoiceDate = mdtmInvoiceDate
        End Get
        Set(ByVal vdtmNewValue As Date)
            mdtmInvoiceDate = vdtmNewValue
        End Set
    End Property

    Public Property InvoiceAmended() As Boolean
        Get
            InvoiceAmended = mblnInvoiceAmended
        End Get
		Set(ByVal vblnNewValue As Boolean)
			mblnInvoiceAmended = vblnNewValue
		End Set
	End Property

	Public Property DraftType() As Integer
		Get
			DraftType = mlngDraftType
		End Get
		Set(ByVal vlngNewValue As Integer)
			mlngDraftType = vlngNewValue
		End Set
	End Property

	Public Property TotalNet() As Double
		Get
			TotalNet = mdblTotalNet
		End Get
		Set(ByVal vdblNewValue As Double)
			mdblTotalNet = vdblNewValue
		End Set
	End Property

	Public Property TotalVAT() As Double
		Get
			TotalVAT = mdblTotalVAT
		End Get
		Set(ByVal vdblNewValue As Double)
			mdblTotalVAT = vdblNewValue
		End Set
	End Property

	Public Property InvoiceTotal() As Double
		Get
			InvoiceTotal = mdblInvoiceTotal
		End Get
		Set(ByVal vdblNewValue As Double)
			mdblInvoiceTotal = vdblNewValue
		End Set
	End Property

	Public Property PayPeriod() As Integer
		Get
			PayPeriod = mlngPayPeriod
		End Get
		Set(ByVal vlngNewValue As Integer)
			mlngPayPeriod = vlngNewValue
		End Set
	End Property

	Public Property DateCreated() As Date
		Get
			DateCreated = mdtmDateCreated
		End Get
		Set(ByVal vdtmNewValue As Date)
			mdtmDateCreated = vdtmNewValue
		End Set
	End Property

    ''' <summary>
    ''' PayPeriodEnd is independent of PayPeriod: a header with PayPeriod 5 and PayPeriodEnd 0 is
    ''' accepted as is.
    ''' </summary>
    Public Property PayPeriodEnd() As Integer
        Get
            PayPeriodEnd = mlngPayPeriodEnd
        End Get
        Set(ByVal vlngNewValue As Integer)
            mlngPayPeriodEnd = vlngNewValue
        End Set
    End Property

End Class
