Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one Configuration row (table tblConfiguration):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsConfiguration_NET.clsConfiguration")> Public Class clsConfiguration
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsConfiguration"
	
	'Properties
	Private mlngPKConfiguration As Integer
	''' <summary>
	''' Boolean fields start False, strings start as Nothing, Integers as 0, and Dates at the Date
	''' type's default. An instance straight from New reports those values for every property not
	''' yet assigned.
	''' </summary>
	Private mblnAutoAdjustForStatutoryFunding As Boolean
	Private mblnAutoAllocateFunding As Boolean
	Private mblnClientCodeSet As Boolean
	Private mblnCompRefInCompCbo As Boolean
	''' <summary>
	''' This field is typed as Integer, not as an Enum. Any Integer is accepted and stored, with no
	''' check against a set of named values, so 99 is kept as readily as 0.
	''' </summary>
	Private mlngCustomerTypeEnum As Integer
	''' <summary>
	''' Date fields cannot hold Nothing. Assigning Nothing through the setter stores the Date
	''' default, so there is no separate unset state to test for.
	''' </summary>
	Private mdtmDateLastArchived As Date
	Private mdtmDemoEndDate As Date
	Private mblnDoNotAdjustEffectiveDates As Boolean
	Private mblnEmploymentAgencyBilling As Boolean
	''' <summary>
	''' String fields stay Nothing until assigned. Len and String.IsNullOrEmpty treat Nothing as
	''' length 0, but calling an instance method such as Trim on it raises NullReferenceException.
	''' </summary>
	Private mstrEP45EmailSubject As String
	Private mstrEP45FolderPath As String
	Private mstrEP60FolderPath As String
	Private mstrEPayslipFolderPath As String
	Private mblnFBINoDelay As Boolean
	Private mblnHourlyNetCalculations As Boolean
	Private mblnIncludeEOYDeclarations As Boolean
	Private mblnLeaveClosed As Boolean
	Private mstrMAMUTIniLocation As String
	Private mstrMAMUTInstanceName As String
	Private mstrMAMUTServerName As String
	Private mlngMAMUTSystemDatabaseID As Integer
	Private mstrMigrationPath As String
	Private mblnNoParallelRun As Boolean
	Private mstrP32EmailSubject As String
	Private mstrP32FolderPath As String
	Private mblnPasswordEmployeePayslips As Boolean
	Private mblnPayrollLiteDemo As Boolean
	Private mstrPayslipEmailSubject As String
	Private mstrPdfPayslipFilePath As String
	''' <summary>
	''' There is no range check on this field: -1 or 70000 is stored as given.
	''' </summary>
	Private mlngPortNumber As Integer
	''' <summary>
	''' The value is stored as a bare Integer, and this class applies no unit or scaling to it.
	''' </summary>
	Private mlngReportTimeDelay As Integer
	Private mblnRTICompression As Boolean
	Private mblnRTIEnabled As Boolean
	Private mstrSageJournalPath As String
	Private mblnSearchAllCompaniesForEmployee As Boolean
	Private mlngSelectNumberofCompanies As Integer
	Private mstrServer As String
	Private mblnThreePartP45Stat As Boolean
	Private mblnUseSystemDate As Boolean
	Private mblnWinDefPrinter As Boolean
	Private mlngFKVariant As Integer
	Private mblnPasswordP32Reports As Boolean
	Private mblnUmbrellaCompany As Boolean
	
	''' <summary>
	''' Getters return the field directly with no fallback or default substitution. Whatever was
	''' last assigned, or the type default, is what the caller receives.
	''' </summary>
	Public Property PKConfiguration() As Integer
		Get
			PKConfiguration = mlngPKConfiguration
		End Get
		Set(ByVal Value As Integer)
			mlngPKConfiguration = Value
		End Set
	End Property
	
	Public Property AutoAdjustForStatutoryFunding() As Boolean
		Get
			AutoAdjustForStatutoryFunding = mblnAutoAdjustForStatutoryFunding
		End Get
		Set(ByVal Value As Boolean)
			' Under Option Strict Off a number passed here is converted first, so 0 becomes False
			' and any other number True. A string must read True or False (in any case) or be
			' numeric, otherwise InvalidCastException is raised before the setter runs.
			mblnAutoAdjustForStatutoryFunding = Value
		End Set
	End Property
	
	Public Property AutoAllocateFunding() As Boolean
		Get
			AutoAllocateFunding = mblnAutoAllocateFunding
		End Get
		Set(ByVal Value As Boolean)
			mblnAutoAllocateFunding = Value
		End Set
	End Property
	
	Public Property ClientCodeSet() As Boolean
		Get
			ClientCodeSet = mblnClientCodeSet
		End Get
		Set(ByVal Value As Boolean)
			mblnClientCodeSet = Value
		End Set
	End Property
	
	Public Property CompRefInCompCbo() As Boolean
		Get
			CompRefInCompCbo = mblnCompRefInCompCbo
		End Get
		Set(ByVal Value As Boolean)
			mblnCompRefInCompCbo = Value
		End Set
	End Property
	
	Public Property CustomerTypeEnum() As Integer
		Get
			CustomerTypeEnum = mlngCustomerTypeEnum
		End Get
		Set(ByVal Value As Integer)
			mlngCustomerTypeEnum = Value
		End Set
	End Property
	
	Public Property DateLastArchived() As Date
		Get
			DateLastArchived = mdtmDateLastArchived
		End Get
		Set(ByVal Value As Date)
			mdtmDateLastArchived = Value
		End Set
	End Property
	
	Public Property DemoEndDate() As Date
		Get
			DemoEndDate = mdtmDemoEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmDemoEndDate = Value
		End Set
	End Property
	
	Public Property DoNotAdjustEffectiveDates() As Boolean
		Get
			DoNotAdjustEffectiveDates = mblnDoNotAdjustEffectiveDates
		End Get
		Set(ByVal Value As Boolean)
			mblnDoNotAdjustEffectiveDates = Value
		End Set
	End Property
	
	Public Property EmploymentAgencyBilling() As Boolean
		Get
			EmploymentAgencyBilling = mblnEmploymentAgencyBilling
		End Get
		Set(ByVal Value As Boolean)
			mblnEmploymentAgencyBilling = Value
		End Set
	End Property
	
	Public Property EP45EmailSubject() As String
		Get
			EP45EmailSubject = mstrEP45EmailSubject
		End Get
		Set(ByVal Value As String)
			mstrEP45EmailSubject = Value
		End Set
	End Property
	
	Public Property EP45FolderPath() As String
		Get
			EP45FolderPath = mstrEP45FolderPath
		End Get
		Set(ByVal Value As String)
			mstrEP45FolderPath = Value
		End Set
	End Property
	
	Public Property EP60FolderPath() As String
		Get
			EP60FolderPath = mstrEP60FolderPath
		End Get
		Set(ByVal Value As String)
			mstrEP60FolderPath = Value
		End Set
	End Property
	
	Public Property EPayslipFolderPath() As String
		Get
			EPayslipFolderPath = mstrEPayslipFolderPath
		End Get
		Set(ByVal Value As String)
			mstrEPayslipFolderPath = Value
		End Set
	End Property
	
	Public Property FBINoDelay() As Boolean
		Get
			FBINoDelay = mblnFBINoDelay
		End Get
		Set(ByVal Value As Boolean)
			mblnFBINoDelay = Value
		End Set
	End Property
	
	Public Property HourlyNetCalculations() As Boolean
		Get
			HourlyNetCalculations = mblnHourlyNetCalculations
		End Get
		Set(ByVal Value As Boolean)
			mblnHourlyNetCalculations = Value
		End Set
	End Property
	
	Public Property IncludeEOYDeclarations() As Boolean
		Get
			IncludeEOYDeclarations = mblnIncludeEOYDeclarations
		End Get
		Set(ByVal Value As Boolean)
			mblnIncludeEOYDeclarations = Value
		End Set
	End Property
	
	Public Property LeaveClosed() As Boolean
		Get
			LeaveClosed = mblnLeaveClosed
		End Get
		Set(ByVal Value As Boolean)
			mblnLeaveClosed = Value
		End Set
	End Property
	
	''' <summary>
	''' This string property and the three that follow are independent values. No check ensures they
	''' agree, and setting one never updates another.
	''' </summary>
	Public Property MAMUTIniLocation() As String
		Get
			MAMUTIniLocation = mstrMAMUTIniLocation
		End Get
		Set(ByVal Value As String)
			mstrMAMUTIniLocation = Value
		End Set
	End Property
	
	Public Property MAMUTInstanceName() As String
		Get
			MAMUTInstanceName = mstrMAMUTInstanceName
		End Get
		Set(ByVal Value As String)
			mstrMAMUTInstanceName = Value
		End Set
	End Property
	
	Public Property MAMUTServerName() As String
		Get
			MAMUTServerName = mstrMAMUTServerName
		End Get
		Set(ByVal Value As String)
			mstrMAMUTServerName = Value
		End Set
	End Property
	
	Public Property MAMUTSystemDatabaseID() As Integer
		Get
			MAMUTSystemDatabaseID = mlngMAMUTSystemDatabaseID
		End Get
		Set(ByVal Value As Integer)
			mlngMAMUTSystemDatabaseID = Value
		End Set
	End Property
	
	Public Property MigrationPath() As String
		Get
			MigrationPath = mstrMigrationPath
		End Get
		Set(ByVal Value As String)
			' The path is kept exactly as given. No separator is added or trimmed, and the class
			' does not check that the location exists.
			mstrMigrationPath = Value
		End Set
	End Property
	
	Public Property NoParallelRun() As Boolean
		Get
			NoParallelRun = mblnNoParallelRun
		End Get
		Set(ByVal Value As Boolean)
			mblnNoParallelRun = Value
		End Set
	End Property
	
	Public Property P32EmailSubject() As String
		Get
			P32EmailSubject = mstrP32EmailSubject
		End Get
		Set(ByVal Value As String)
			mstrP32EmailSubject = Value
		End Set
	End Property
	
	Public Property P32FolderPath() As String
		Get
			P32FolderPath = mstrP32FolderPath
		End Get
		Set(ByVal Value As String)
			mstrP32FolderPath = Value
		End Set
	End Property
	
	Public Property PasswordEmployeePayslips() As Boolean
		Get
			PasswordEmployeePayslips = mblnPasswordEmployeePayslips
		End Get
		Set(ByVal Value As Boolean)
			mblnPasswordEmployeePayslips = Value
		End Set
	End Property
	
	Public Property PayrollLiteDemo() As Boolean
		Get
			PayrollLiteDemo = mblnPayrollLiteDemo
		End Get
		Set(ByVal Value As Boolean)
			mblnPayrollLiteDemo = Value
		End Set
	End Property
	
	Public Property PayslipEmailSubject() As String
		Get
			PayslipEmailSubject = mstrPayslipEmailSubject
		End Get
		Set(ByVal Value As String)
			mstrPayslipEmailSubject = Value
		End Set
	End Property
	
	Public Property PdfPayslipFilePath() As String
		Get
			PdfPayslipFilePath = mstrPdfPayslipFilePath
		End Get
		Set(ByVal Value As String)
			mstrPdfPayslipFilePath = Value
		End Set
	End Property
	
	Public Property PortNumber() As Integer
		Get
			PortNumber = mlngPortNumber
		End Get
		Set(ByVal Value As Integer)
			mlngPortNumber = Value
		End Set
	End Property
	
	Public Property ReportTimeDelay() As Integer
		Get
			ReportTimeDelay = mlngReportTimeDelay
		End Get
		Set(ByVal Value As Integer)
			mlngReportTimeDelay = Value
		End Set
	End Property
	
	Public Property RTICompression() As Boolean
		Get
			RTICompression = mblnRTICompression
		End Get
		Set(ByVal Value As Boolean)
			mblnRTICompression = Value
		End Set
	End Property
	
	Public Property RTIEnabled() As Boolean
		Get
			RTIEnabled = mblnRTIEnabled
		End Get
		Set(ByVal Value As Boolean)
			' Converted back with CInt, True gives -1 and False gives 0. Keep this in mind when
			' these flags are written to numeric columns or compared with 1.
			mblnRTIEnabled = Value
		End Set
	End Property
	
	Public Property SageJournalPath() As String
		Get
			SageJournalPath = mstrSageJournalPath
		End Get
		Set(ByVal Value As String)
			mstrSageJournalPath = Value
		End Set
	End Property
	
	Public Property SearchAllCompaniesForEmployee() As Boolean
		Get
			SearchAllCompaniesForEmployee = mblnSearchAllCompaniesForEmployee
		End Get
		Set(ByVal Value As Boolean)
			mblnSearchAllCompaniesForEmployee = Value
		End Set
	End Property
	
	Public Property SelectNumberofCompanies() As Integer
		Get
			SelectNumberofCompanies = mlngSelectNumberofCompanies
		End Get
		Set(ByVal Value As Integer)
			mlngSelectNumberofCompanies = Value
		End Set
	End Property
	
	Public Property Server() As String
		Get
			Server = mstrServer
		End Get
		Set(ByVal Value As String)
			' The server string is stored without parsing, so any format the caller supplies,
			' including Nothing, is returned unchanged by the getter.
			mstrServer = Value
		End Set
	End Property
	
	Public Property ThreePartP45Stat() As Boolean
		Get
			ThreePartP45Stat = mblnThreePartP45Stat
		End Get
		Set(ByVal Value As Boolean)
			mblnThreePartP45Stat = Value
		End Set
	End Property
	
	Public Property UseSystemDate() As Boolean
		Get
			UseSystemDate = mblnUseSystemDate
		End Get
		Set(ByVal Value As Boolean)
			mblnUseSystemDate = Value
		End Set
	End Property
	
	Public Property WinDefPrinter() As Boolean
		Get
			WinDefPrinter = mblnWinDefPrinter
		End Get
		Set(ByVal Value As Boolean)
			mblnWinDefPrinter = Value
		End Set
	End Property
	
	''' <summary>
	''' This is the last Integer member. Like the rest it defaults to 0, which cannot be told apart
	''' from an explicit 0.
	''' </summary>
	Public Property FKVariant() As Integer
		Get
			FKVariant = mlngFKVariant
		End Get
		Set(ByVal Value As Integer)
			mlngFKVariant = Value
		End Set
	End Property
	
	Public Property PasswordP32Reports() As Boolean
		Get
			PasswordP32Reports = mblnPasswordP32Reports
		End Get
		Set(ByVal Value As Boolean)
			mblnPasswordP32Reports = Value
		End Set
	End Property
	
	''' <summary>
	''' Values are held per instance with no shared state. Two configuration objects can hold
	''' different settings, and neither sees the other's changes.
	''' </summary>
	Public Property UmbrellaCompany() As Boolean
		Get
			UmbrellaCompany = mblnUmbrellaCompany
		End Get
		Set(ByVal Value As Boolean)
			' As with every setter here, the assignment is the whole effect: no validation and no
			' change to any other property.
			mblnUmbrellaCompany = Value
		End Set
	End Property
End Class
