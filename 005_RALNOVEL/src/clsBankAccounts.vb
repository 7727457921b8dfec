Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsBankAccount records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsBankAccounts_NET.clsBankAccounts")> Public Class clsBankAccounts
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsBankAccounts"
	
	'Collections declarations
	Private mcolBankAccount As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolBankAccount
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsBankAccount
		'Creates a new BankAccount object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjBankAccount As clsBankAccount
		pobjBankAccount = New clsBankAccount
		
		If Len(vstrKey) = 0 Then
			mcolBankAccount.Add(pobjBankAccount)
		Else
			mcolBankAccount.Add(pobjBankAccount, vstrKey)
		End If
		
		Add = pobjBankAccount
		pobjBankAccount = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsBankAccounts.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsBankAccount
		'Used to retrieve BankAccounts from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolBankAccount.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of BankAccounts in the collection
		Get
			Count = mcolBankAccount.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolBankAccount.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolBankAccount.Count To 1 Step -1
			mcolBankAccount.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolBankAccount = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
