#Region "Imports"

Imports ADODB

#End Region

Partial Module modDeclarations

#Region "Structures Etc"

  ''' <summary>
  ''' Pairs a tax year number with the dates that bound it.
  ''' </summary>
  Public Structure tTaxYear

		Dim TaxYearNumber As Integer
		Dim StartDate As Date
		Dim EndDate As Date

  End Structure


#End Region

#Region "Form Object"

  ''' <summary>
  ''' The processing functions read this form and the global data object directly, so both must be
  ''' set before any of them run.
  ''' </summary>
  Public gfrmMainObject As frmMain

#End Region

#Region "Business Object"

  Public gobjGlobalData As clsGlobalData

#End Region

End Module
