''' <summary>
''' The program's state that every form reads through gobjGlobalData: the stored registration,
''' configuration, variant, user and current company that frmMDI loads, the licence outcome, and
''' what the HMRC submission forms hand on to each other.
''' </summary>
Public Class clsGlobalData

    Public Property RegistrationDetails As DRADANIX.clsRegistration
    Public Property CurrentConfiguration As DRADANIX.clsConfiguration
    Public Property CurrentVariant As DRADANIX.clsVariant
    Public Property CurrentUser As DRADANIX.clsUser
    Public Property CurrentUserCompany As DRADANIX.clsUserCompany
    Public Property CurrentCompany As DRADANIX.clsCompany
    Public Property CurrentEmployee As DRADANIX.clsEmployee

    ''' <summary>
    ''' The tax year the program works in, as "yyyy-yyyy".
    ''' </summary>
    Public Property TaxYear As String = DraleRix.Payroll.clsConstTaxYear.strTaxYear

    Public Property DemoMode As Boolean
    Public Property AutoEnrolmentPIN As Boolean
    Public Property MaxEmployees As Integer
    Public Property Bureau As Boolean
    Public Property Specialist As Boolean

    Public Property FBIType As qgFBIType
    Public Property FBIMode As Boolean
    Public Property FBITest As Boolean
    Public Property TestWebsite As String = ""
    Public Property SenderID As String = ""
    Public Property Password As String = ""
    Public Property TimeStamp As String = ""
    Public Property EASNumberOfParts As Integer
    Public Property EASUniquePartID As String = ""
    Public Property BulkEYU As Boolean
    Public Property EYUTaxYear As String = ""
    Public Property GlobalEPSYearEndDeclarations As Boolean
    Public Property EPSFuturePeriodOfInactivity As Boolean

End Class
