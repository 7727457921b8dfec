Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Reflection

''' <summary>
''' The 2015/16 entity layer's business object: opens a payroll database and fills entity
''' collections from it. Entity X is table tblX, class clsX and collection clsXs; each column fills
''' the property named as the column without its type prefix (lng, str, dtm, bln, cur, dbl, int,
''' byt, img; lngenmX fills enmX). A column with no such property, or a NULL, is passed over.
''' Every select adds its rows, in key order unless named otherwise, to the collection handed in
''' (a new one when Nothing is handed in) and returns True when it found at least one row.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsQTACBL_NET.clsQTACBL")> Public Class clsQTACBL

	' The name of this module for error-reporting purposes

	Private Const mstr_MODULE_NAME As String = "clsQTACBL"

	''' <summary>
	''' Every selection reads whole rows: callers read other fields after a key-field selection
	''' (003 modProcessing.LastYearPayLookupsAndConfiguration.vb reads FKVariant after qgEntitySelectionFieldsPK).
	''' </summary>
	Public Enum QGoldFieldSelectionEnum
		qgFieldsAll = 0
		QGoldFieldSelectionAll = 0
		gintGOLD_ALL = 0
		AllFields = 0
		QGoldFieldSelectionList = 1
		qgEntitySelectionFieldsPK = 2
	End Enum

	Public Enum QGoldSortOrderEnum
		qgNoOrder = 0
		gintGOLD_SORT_NONE = 0
		qgSortOrderNone = 0
	End Enum

	Private mcnnQGold As SqlConnection
	Private mintQGoldDatabaseType As Integer

	''' <summary>1 is SQL Server, the only kind there is.</summary>
	Public Property QGoldDatabaseType() As Integer
		Get
			QGoldDatabaseType = mintQGoldDatabaseType
		End Get
		Set(ByVal Value As Integer)
			mintQGoldDatabaseType = Value
		End Set
	End Property

	''' <summary>
	''' Opens the database named by the file (Payroll1516.mdf or Payroll1516) on the data source,
	''' with SQL Server authentication as the user (sa when none) and password, waiting the time-out
	''' in seconds; a connect string is added as further settings. The folder and the provider name
	''' the file-based database of old and are not needed by SQL Server. Returns False, with no
	''' connection held, when the database cannot be opened.
	''' </summary>
	Public Function QGoldOpenConnection(ByVal vstrDatabaseFile As String, ByVal vstrFolder As String, ByVal vstrPassword As String, ByVal vstrProvider As String, ByVal vstrDataSource As String, ByVal vstrConnectString As String, ByVal vstrUserID As String, ByVal vstrTimeOut As String) As Boolean
		Dim strDatabase As String = System.IO.Path.GetFileName(vstrDatabaseFile)
		Dim strConnection As String

		If strDatabase.EndsWith(".mdf", StringComparison.OrdinalIgnoreCase) Then
			strDatabase = strDatabase.Substring(0, strDatabase.Length - 4)
		End If
		strConnection = "Data Source=" & vstrDataSource & ";Initial Catalog=" & strDatabase & ";User ID=" & If(Trim(vstrUserID) = "", "sa", vstrUserID)
		If vstrPassword <> "" Then strConnection &= ";Password=" & vstrPassword
		If IsNumeric(vstrTimeOut) Then strConnection &= ";Connect Timeout=" & vstrTimeOut
		If Trim(vstrConnectString) <> "" Then strConnection &= ";" & Trim(vstrConnectString)

		QGoldCloseConnection()
		Try
			mcnnQGold = New SqlConnection(strConnection)
			mcnnQGold.Open()
			QGoldOpenConnection = True
		Catch ex As Exception
			QGoldCloseConnection()
			QGoldOpenConnection = False
		End Try
	End Function

	Public Function QGoldCloseConnection() As Boolean
		If Not mcnnQGold Is Nothing Then
			mcnnQGold.Dispose()
			mcnnQGold = Nothing
		End If
		QGoldCloseConnection = True
	End Function

	Public Function QGoldSelectEntity(ByVal vstrEntity As String, ByVal vlngPK As Integer, ByRef robjCollection As Object) As Boolean
		QGoldSelectEntity = SelectRows(vstrEntity, "SELECT * FROM tbl" & vstrEntity & " WHERE lngPK" & vstrEntity & " = @P0", robjCollection, vlngPK)
	End Function

	''' <summary>The rows of vstrEntity whose lngFK&lt;vstrFKEntity&gt; is vlngFK; callers pass "" as the last argument.</summary>
	Public Function QGoldSelectEntityByFK(ByVal vstrEntity As String, ByVal vstrFKEntity As String, ByVal vlngFK As Integer, ByRef robjCollection As Object, Optional ByVal vstrOption As String = "") As Boolean
		QGoldSelectEntityByFK = SelectRows(vstrEntity, "SELECT * FROM tbl" & vstrEntity & " WHERE lngFK" & vstrFKEntity & " = @P0 ORDER BY lngPK" & vstrEntity, robjCollection, vlngFK)
	End Function

	''' <summary>Every row of vstrEntity; callers pass Nothing as the criteria.</summary>
	Public Function QGoldSelectEntities(ByVal vstrEntity As String, ByVal venmFieldSelection As QGoldFieldSelectionEnum, ByRef robjCollection As Object, Optional ByVal vobjCriteria As Object = Nothing, Optional ByVal venmSortOrder As QGoldSortOrderEnum = QGoldSortOrderEnum.qgNoOrder) As Boolean
		QGoldSelectEntities = SelectRows(vstrEntity, "SELECT * FROM tbl" & vstrEntity & " ORDER BY lngPK" & vstrEntity, robjCollection)
	End Function

	Public Function QGoldSelectDepartmentsForCompany(ByVal vlngPKCompany As Integer, ByRef robjDepartments As Object) As Boolean
		QGoldSelectDepartmentsForCompany = QGoldSelectEntityByFK("Department", "Company", vlngPKCompany, robjDepartments)
	End Function

	Public Function QGoldSelectDivisionsForCompany(ByVal vlngPKCompany As Integer, ByRef robjDivisions As Object) As Boolean
		QGoldSelectDivisionsForCompany = QGoldSelectEntityByFK("Division", "Company", vlngPKCompany, robjDivisions)
	End Function

	Public Function QGoldSelectLocationsForCompany(ByVal vlngPKCompany As Integer, ByRef robjLocations As Object) As Boolean
		QGoldSelectLocationsForCompany = QGoldSelectEntityByFK("Location", "Company", vlngPKCompany, robjLocations)
	End Function

	''' <summary>The company's additions (blnAddition set), for the source side's SourceAdds.</summary>
	Public Function QGoldSelectAdditionsForCompany(ByVal vlngPKCompany As Integer, ByRef robjAdditionDeductions As Object) As Boolean
		QGoldSelectAdditionsForCompany = SelectRows("AdditionDeduction", "SELECT * FROM tblAdditionDeduction WHERE lngFKCompany = @P0 AND blnAddition = 1 ORDER BY lngPKAdditionDeduction", robjAdditionDeductions, vlngPKCompany)
	End Function

	''' <summary>The company's deductions (blnAddition clear), for the source side's SourceDeds.</summary>
	Public Function QGoldSelectDeductionsForCompany(ByVal vlngPKCompany As Integer, ByRef robjAdditionDeductions As Object) As Boolean
		QGoldSelectDeductionsForCompany = SelectRows("AdditionDeduction", "SELECT * FROM tblAdditionDeduction WHERE lngFKCompany = @P0 AND blnAddition = 0 ORDER BY lngPKAdditionDeduction", robjAdditionDeductions, vlngPKCompany)
	End Function

	''' <summary>The employee's addition/deduction rows whose AdditionDeduction is an addition.</summary>
	Public Function QGoldSelectEmployeeAdditions(ByVal vlngPKEmployee As Integer, ByRef robjEmployeeAdditionDeductions As Object) As Boolean
		QGoldSelectEmployeeAdditions = SelectEmployeeAdditionDeductions(vlngPKEmployee, True, robjEmployeeAdditionDeductions)
	End Function

	''' <summary>The employee's addition/deduction rows whose AdditionDeduction is a deduction.</summary>
	Public Function QGoldSelectEmployeeDeductions(ByVal vlngPKEmployee As Integer, ByRef robjEmployeeAdditionDeductions As Object) As Boolean
		QGoldSelectEmployeeDeductions = SelectEmployeeAdditionDeductions(vlngPKEmployee, False, robjEmployeeAdditionDeductions)
	End Function

	Public Function QGoldSelectEmployeePensionFunds(ByVal vlngPKEmployee As Integer, ByRef robjEmployeePensionFunds As Object) As Boolean
		QGoldSelectEmployeePensionFunds = QGoldSelectEntityByFK("EmployeePensionFund", "Employee", vlngPKEmployee, robjEmployeePensionFunds)
	End Function

	Public Function QGoldSelectPayForEmployee(ByVal vlngPKEmployee As Integer, ByRef robjPays As Object) As Boolean
		QGoldSelectPayForEmployee = QGoldSelectEntityByFK("Pay", "Employee", vlngPKEmployee, robjPays)
	End Function

	Public Function QGoldSelectPayNIs(ByVal vlngPKPay As Integer, ByRef robjPayNIs As Object) As Boolean
		QGoldSelectPayNIs = QGoldSelectEntityByFK("PayNI", "Pay", vlngPKPay, robjPayNIs)
	End Function

	Public Function QGoldSelectPayAdditionDeductions(ByVal vlngPKPay As Integer, ByRef robjPayAdditionDeductions As Object) As Boolean
		QGoldSelectPayAdditionDeductions = QGoldSelectEntityByFK("PayAdditionDeduction", "Pay", vlngPKPay, robjPayAdditionDeductions)
	End Function

	''' <summary>Takes the collection first and the employee second, as 003 calls it.</summary>
	Public Function QGoldSelectPayHistoryByEmployee(ByRef robjPayHistorys As Object, ByVal vlngPKEmployee As Integer) As Boolean
		QGoldSelectPayHistoryByEmployee = QGoldSelectEntityByFK("PayHistory", "Employee", vlngPKEmployee, robjPayHistorys)
	End Function

	''' <summary>
	''' Sets NESTEmployerRef (of the fund's beneficiary), FKAEGroup and FKPaymentSource on
	''' robjCompanyPensionFundDetail from the company's pension fund vlngPKPensionFund. False, with
	''' nothing set, when the company has no such fund.
	''' </summary>
	Public Function QGoldSelectCompanyPensionFundDetailByEmployerRef(ByVal vlngPKCompany As Integer, ByVal vlngPKPensionFund As Integer, ByRef robjCompanyPensionFundDetail As Object) As Boolean
		Using cmd As New SqlCommand("SELECT tblBeneficiary.strNESTEmployerRef, tblPensionFund.lngFKAEGroup, tblPensionFund.lngFKPaymentSource FROM tblPensionFund LEFT JOIN tblBeneficiary ON tblBeneficiary.lngPKBeneficiary = tblPensionFund.lngFKBeneficiary WHERE tblPensionFund.lngFKCompany = @P0 AND tblPensionFund.lngPKPensionFund = @P1", mcnnQGold)
			cmd.Parameters.AddWithValue("@P0", vlngPKCompany)
			cmd.Parameters.AddWithValue("@P1", vlngPKPensionFund)
			Using rdr As SqlDataReader = cmd.ExecuteReader()
				If rdr.Read() Then
					robjCompanyPensionFundDetail.NESTEmployerRef = If(rdr.IsDBNull(0), "", rdr.GetString(0))
					robjCompanyPensionFundDetail.FKAEGroup = rdr.GetInt32(1)
					robjCompanyPensionFundDetail.FKPaymentSource = rdr.GetInt32(2)
					QGoldSelectCompanyPensionFundDetailByEmployerRef = True
				End If
			End Using
		End Using
	End Function

	Private Function SelectEmployeeAdditionDeductions(ByVal vlngPKEmployee As Integer, ByVal vblnAddition As Boolean, ByRef robjEmployeeAdditionDeductions As Object) As Boolean
		SelectEmployeeAdditionDeductions = SelectRows("EmployeeAdditionDeduction", "SELECT tblEmployeeAdditionDeduction.* FROM tblEmployeeAdditionDeduction INNER JOIN tblAdditionDeduction ON tblAdditionDeduction.lngPKAdditionDeduction = tblEmployeeAdditionDeduction.lngFKAdditionDeduction WHERE tblEmployeeAdditionDeduction.lngFKEmployee = @P0 AND tblAdditionDeduction.blnAddition = @P1 ORDER BY tblEmployeeAdditionDeduction.lngPKEmployeeAdditionDeduction", robjEmployeeAdditionDeductions, vlngPKEmployee, vblnAddition)
	End Function

	''' <summary>
	''' Runs the query with its values as parameters @P0, @P1, … and adds one entity to the
	''' collection for each row; the collection clsXs of the entity is made when Nothing is handed in.
	''' </summary>
	Private Function SelectRows(ByVal vstrEntity As String, ByVal vstrSQL As String, ByRef robjCollection As Object, ByVal ParamArray vobjValues() As Object) As Boolean
		Dim intIndex As Integer
		Dim objEntity As Object

		If robjCollection Is Nothing Then
			robjCollection = Activator.CreateInstance(GetType(clsQTACBL).Assembly.GetType("RALNOVEL.cls" & vstrEntity & "s", True, True))
		End If

		Using cmd As New SqlCommand(vstrSQL, mcnnQGold)
			For intIndex = 0 To UBound(vobjValues)
				cmd.Parameters.AddWithValue("@P" & intIndex, vobjValues(intIndex))
			Next
			Using rdr As SqlDataReader = cmd.ExecuteReader()
				Do While rdr.Read()
					objEntity = robjCollection.Add()
					FillEntity(objEntity, rdr)
					SelectRows = True
				Loop
			End Using
		End Using
	End Function

	Private Sub FillEntity(ByVal vobjEntity As Object, ByVal vrdrRow As SqlDataReader)
		Dim intField As Integer
		Dim objProperty As PropertyInfo
		Dim objValue As Object

		For intField = 0 To vrdrRow.FieldCount - 1
			objProperty = vobjEntity.GetType().GetProperty(PropertyName(vrdrRow.GetName(intField)), BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
			If Not objProperty Is Nothing AndAlso objProperty.CanWrite AndAlso Not vrdrRow.IsDBNull(intField) Then
				objValue = vrdrRow.GetValue(intField)
				If Not objProperty.PropertyType.IsInstanceOfType(objValue) Then
					objValue = Convert.ChangeType(objValue, objProperty.PropertyType)
				End If
				objProperty.SetValue(vobjEntity, objValue, Nothing)
			End If
		Next
	End Sub

	''' <summary>lngPKCompany gives PKCompany, lngenmPortalStatus gives enmPortalStatus.</summary>
	Private Function PropertyName(ByVal vstrColumn As String) As String
		Dim strPrefix As String

		For Each strPrefix In New String() {"lng", "str", "dtm", "bln", "cur", "dbl", "int", "byt", "img"}
			If vstrColumn.StartsWith(strPrefix, StringComparison.Ordinal) AndAlso vstrColumn.Length > 3 Then
				Return vstrColumn.Substring(3)
			End If
		Next
		PropertyName = vstrColumn
	End Function

End Class
