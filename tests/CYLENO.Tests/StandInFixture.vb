Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' Starts the SQL Server stand-in once for the run with a payroll database made from
''' database/payroll/ and a portal database, points datafiles\payroll.ini beside the tests at the
''' payroll one (the program and its business layer read it there), and puts in what every job of
''' the program needs: a variant and its configuration, the pay frequencies and a user. The
''' program's globals are then set as frmMDI sets them.
''' </summary>
Public NotInheritable Class StandInFixture
    Implements IDisposable

    Private ReadOnly mobjStandIn As New StandIn.StandInServer("payroll", "portal")
    Private mobjPortalApi As StandIn.PortalApiServer

    Public ReadOnly Property ConnectionString As String
        Get
            Return mobjStandIn.ConnectionString("payroll")
        End Get
    End Property

    Public Sub New()
        mobjStandIn.WriteIni(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datafiles", "payroll.ini"), "payroll")
        For Each lstrFrequency In {"Monthly", "Weekly", "2-weekly", "4-weekly"}
            Exec("INSERT INTO tblLUPayFrequency (strPayFrequency) VALUES (@p0)", lstrFrequency)
        Next
        Exec("INSERT INTO tblVariant (strApplicationTitle, lngVariantType) VALUES ('Payroll 2016-2017', 2)")
        Exec("INSERT INTO tblConfiguration (lngFKVariant, blnRTIEnabled, dtmDemoEndDate) VALUES (1, 1, '18000101')")
        Exec("INSERT INTO tblUser (strUserName) VALUES ('admin')")
    End Sub

    ''' <summary>
    ''' Opens the database through the entity layer and loads the globals for a company, as the
    ''' main window does on load and when a company is chosen in its tree.
    ''' </summary>
    Public Sub UseCompany(ByVal vlngPKCompany As Integer)
        Dim lobjCompanys As New DRADANIX.clsCompanys
        Dim lobjConfigurations As New DRADANIX.clsConfigurations
        Dim lobjVariants As New DRADANIX.clsVariants

        CYLENO.gobjMessage = New LORVAFEN.Message.clsMessage
        CYLENO.gobjDRADANIX = New DRADANIX.clsQTACBL
        Assert.True(CYLENO.gobjDRADANIX.QGoldOpenConnection("payroll", "payroll", "", "", "127.0.0.1," & mobjStandIn.Port, "", "sa", "15"))
        CYLENO.gobjGlobalData = New CYLENO.clsGlobalData
        CYLENO.gobjGlobalData.DemoMode = True
        CYLENO.gobjDRADANIX.QGoldSelectEntities("Configuration", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.AllFieldsSelected, lobjConfigurations)
        CYLENO.gobjGlobalData.CurrentConfiguration = lobjConfigurations.Item(1)
        CYLENO.gobjDRADANIX.QGoldSelectEntity("Variant", 1, lobjVariants)
        CYLENO.gobjGlobalData.CurrentVariant = lobjVariants.Item(1)
        If vlngPKCompany > 0 Then
            CYLENO.gobjDRADANIX.QGoldSelectEntity("Company", vlngPKCompany, lobjCompanys)
            CYLENO.gobjGlobalData.CurrentCompany = lobjCompanys.Item(1)
        End If
    End Sub

    ''' <summary>
    ''' Runs one statement with its values as parameters @p0, @p1, ...; gives the key of the row
    ''' an INSERT made.
    ''' </summary>
    Public Function Exec(ByVal vstrSQL As String, ByVal ParamArray vavntValues As Object()) As Integer
        Using lcnn As New SqlConnection(ConnectionString)
            lcnn.Open()
            Using lcmd As New SqlCommand(vstrSQL & If(vstrSQL.StartsWith("INSERT"), "; SELECT CAST(SCOPE_IDENTITY() AS int)", ""), lcnn)
                For lintIndex = 0 To vavntValues.Length - 1
                    lcmd.Parameters.AddWithValue("@p" & lintIndex, vavntValues(lintIndex))
                Next
                Dim lobjResult = lcmd.ExecuteScalar()
                Return If(lobjResult Is Nothing OrElse IsDBNull(lobjResult), 0, CInt(lobjResult))
            End Using
        End Using
    End Function

    Public Function Scalar(ByVal vstrSQL As String, ByVal ParamArray vavntValues As Object()) As Object
        Using lcnn As New SqlConnection(ConnectionString)
            lcnn.Open()
            Using lcmd As New SqlCommand(vstrSQL, lcnn)
                For lintIndex = 0 To vavntValues.Length - 1
                    lcmd.Parameters.AddWithValue("@p" & lintIndex, vavntValues(lintIndex))
                Next
                Return lcmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' A company of the 2016-17 tax year, RTI-enabled, that shares no PAYE scheme, with its
    ''' extension (a contractor's UTR).
    ''' </summary>
    Public Function NewCompany(ByVal vstrName As String, Optional ByVal vdtmThreeYearAnniversary As Date = #1/1/1800#) As Integer
        Dim llngPKCompany = Exec("INSERT INTO tblCompany (strCompanyName, lngFKLUPayFrequency, blnRTIEnabled, lngFKTaxDistrict, strTaxRef, strCOTAXUTR, strAccountOfficeRef, strSenderId, strAuthenicationValue, dtmThreeYearAnniversary, dtmReEnrolmentDate, dtmNextThreeYearAnniversary) " &
                    "VALUES (@p0, 1, 1, @p1, @p2, '1234567890', '120PA00012345', 'GATEWAY', 'secret', @p3, '18000101', '18000101')",
                    vstrName, vstrName.Length, vstrName, vdtmThreeYearAnniversary)
        Exec("INSERT INTO tblCompanyExtension (lngFKCompany, dblContractorUTR) VALUES (@p0, 1234567890)", llngPKCompany)
        Return llngPKCompany
    End Function

    Public Function NewEmployee(ByVal vlngPKCompany As Integer, ByVal vstrSurname As String) As Integer
        Return Exec("INSERT INTO tblEmployee (lngFKCompany, lngFKLUPayFrequency, strStaffNo, strForenames, strSurname, strNINumber, dtmDOB) VALUES (@p0, 1, '1', 'Sam', @p1, 'AB123456C', '19800101')",
                    vlngPKCompany, vstrSurname)
    End Function

    ''' <summary>
    ''' A closed monthly pay of tax month vlngTaxWM with its NI gross.
    ''' </summary>
    Public Function NewPay(ByVal vlngPKEmployee As Integer, ByVal vlngTaxWM As Integer, ByVal vdtmPayDate As Date, ByVal vdblGrossPay As Double) As Integer
        Dim llngPKPay = Exec("INSERT INTO tblPay (lngFKEmployee, lngFKLUPayFrequency, lngTaxWM, lngPayWM, lngPayStatus, dtmPayDate, dblGrossPay) VALUES (@p0, 1, @p1, @p1, 3, @p2, @p3)",
                             vlngPKEmployee, vlngTaxWM, vdtmPayDate, vdblGrossPay)
        Exec("INSERT INTO tblPayNI (lngFKPay, dblNIGrs) VALUES (@p0, @p1)", llngPKPay, vdblGrossPay)
        Return llngPKPay
    End Function

    ''' <summary>
    ''' The portal Web API stand-in on the portal database, started when first asked for.
    ''' </summary>
    Public Function PortalApi() As StandIn.PortalApiServer
        If mobjPortalApi Is Nothing Then mobjPortalApi = New StandIn.PortalApiServer(mobjStandIn, "portal")
        Return mobjPortalApi
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If mobjPortalApi IsNot Nothing Then mobjPortalApi.Dispose()
        mobjStandIn.Dispose()
    End Sub

End Class

<CollectionDefinition("stand-in")>
Public Class StandInCollection
    Implements ICollectionFixture(Of StandInFixture)
End Class
