' Holds one link row: its own key plus a portal transaction key and a portal update key, each a
' Long. Setters store values as given. Nothing here checks that a key is non-zero or that a pair
' appears only once.
Imports System.Runtime.InteropServices

<ProgId("clsTempHolMaint_NET.clsLinkPortalTransactionToPortalUpdate")>
Public Class clsLinkPortalTransactionToPortalUpdate

	Private Const mstr_MODULE_NAME As String = "clsLinkPortalTransactionToPortalUpdate"

	Private mlngPKLinkPortalTransactionToPortalUpdate As Long
	Private mlngFKPortalTransaction As Long
	Private mlngFKPortalUpdate As Long

	Public Property PKLinkPortalTransactionToPortalUpdate() As Long
		Get
			PKLinkPortalTransactionToPortalUpdate = mlngPKLinkPortalTransactionToPortalUpdate
		End Get
		Set(ByVal lngPKLinkPortalTransactionToPortalUpdate As Long)
			mlngPKLinkPortalTransactionToPortalUpdate = lngPKLinkPortalTransactionToPortalUpdate
		End Set
	End Property

	Public Property FKPortalTransaction() As Long
		Get
			FKPortalTransaction = mlngFKPortalTransaction
		End Get
		Set(ByVal lngFKPortalTransaction As Long)
			mlngFKPortalTransaction = lngFKPortalTransaction
		End Set
	End Property

	Public Property FKPortalUpdate() As Long
		Get
			FKPortalUpdate = mlngFKPortalUpdate
		End Get
		Set(ByVal lngFKPortalUpdate As Long)
			mlngFKPortalUpdate = lngFKPortalUpdate
		End Set
	End Property

End Class
