Option Strict Off
Option Explicit On

''' <summary>
''' One record of employer totals for a company and month. Nothing in this class stops two records
''' sharing both FKCompany and MonthNumber.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsEOYTotal")> Public Class clsEOYTotal

    '*************************************************************
    '* Name:             clsEoytotal
    '* Description:      Object to store information about Eoytotal table
    '* Created:          10/10/2006 
    '*************************************************************

    Private Const mstr_MODULE_NAME As String = "clsEOYTotal"


    ''' <summary>
    ''' Keys and the month are Long (64-bit) and start at 0 on a new record.
    ''' </summary>
    Private mlngPKEOYTotal As Long
    ''' <summary>
    ''' The company key is stored without any lookup, so a record can name a company that does not
    ''' exist, and 0 looks the same as a key never set.
    ''' </summary>
    Private mlngFKCompany As Long
    ''' <summary>
    ''' Under Option Strict Off a Double given to MonthNumber is turned into a Long by banker's
    ''' rounding, so 2.5 is stored as 2 and 3.5 as 4, with no error raised.
    ''' </summary>
    Private mlngMonthNumber As Long
    ''' <summary>
    ''' All amounts are Double. Summing many monthly figures can drift by fractions of a penny:
    ''' adding 0.1 ten times gives 0.9999999999999999, not 1.
    ''' </summary>
    Private mdblTaxFunding As Double
    ''' <summary>
    ''' This combined funding figure is kept apart from the per-type recovery fields below, so
    ''' changing one leaves the other as it was.
    ''' </summary>
    Private mdblSAPSMPSPPSSPFunding As Double
    Private mdblTaxCreditFunding As Double
    Private mdblIncentive As Double
    Private mdblCISDeductions As Double
    Private mdblSubContractorPayments As Double
    ''' <summary>
    ''' IRPayments and CalculatedIRReturns are two stored amounts, and nothing in this class
    ''' compares them or works out a difference.
    ''' </summary>
    Private mdblIRPayments As Double
    ''' <summary>
    ''' Recovery and compensation are separate fields for each pay type. Each is set on its own, and
    ''' nothing here keeps a pair in step.
    ''' </summary>
    Private mdblSSPRecovery As Double
    Private mdblSMPRecovery As Double
    Private mdblSMPNIComp As Double
    Private mdblSPPRecovery As Double
    Private mdblSPPNIComp As Double
    Private mdblSAPRecovery As Double
    Private mdblSAPNIComp As Double
    ''' <summary>
    ''' Despite its name, this value is only held here; the class never calculates it, so it keeps
    ''' whatever the caller last set, or 0.
    ''' </summary>
    Private mdblCalculatedIRReturns As Double
    ''' <summary>
    ''' Flags start False, so "not yet set" cannot be told from an explicit False.
    ''' </summary>
    Private mblnAlreadySentByBacs As Boolean
    ''' <summary>
    ''' String fields start as Nothing. Len() gives 0 for Nothing, but calling .Length or .Trim on
    ''' it directly throws a NullReferenceException.
    ''' </summary>
    Private mstrCISMRCorrelationID As String
    ''' <summary>
    ''' The three CISMR strings are set one at a time, so a status and an error text can disagree,
    ''' and nothing here clears the error when the status changes.
    ''' </summary>
    Private mstrCISMRStatus As String
    Private mstrCISMRError As String
    ''' <summary>
    ''' A negative amount is accepted and kept as given, because no setter in this class checks a
    ''' sign or a range.
    ''' </summary>
    Private mdblOverpaymentWithheld As Double
    Private mdblASPPRecovery As Double
    Private mdblASPPCompensation As Double
    Private mdblOSPPRecovery As Double
    Private mdblOSPPCompensation As Double
    ''' <summary>
    ''' FKRTILog and RTIError are set separately, so an error text can remain after the log key has
    ''' been changed or reset to 0.
    ''' </summary>
    Private mlngFKRTILog As Long
    Private mstrRTIError As String
    Private mdblNICHoliday As Double
    ''' <summary>
    ''' The two note fields are separate strings with no length limit here, so any limit on the
    ''' stored text has to be applied by whatever code saves the record.
    ''' </summary>
    Private mstrNotes As String
    Private mstrNotes2 As String
    Private mblnP32ReportRun As Boolean
    ''' <summary>
    ''' These four allowance figures are independent fields. No property works one out from the
    ''' others, so each must be set by the caller.
    ''' </summary>
    Private mdblEmploymentAllowance As Double
    ''' <summary>
    ''' Each of these amounts is written only through its own setter, and none of them is capped by
    ''' another, so a credit can be larger than the allowance it came from.
    ''' </summary>
    Private mdblCreditFromEmpAllow As Double
    Private mdblShPPRecovery As Double
    Private mdblShPPCompensation As Double
    Private mdblEmpAllowanceDue As Double
    Private mdblCFEmpAllowanceTaken As Double
    ''' <summary>
    ''' A separate key from PKEOYTotal. Both start at 0, and neither is ever set from the other
    ''' here.
    ''' </summary>
    Private mlngWPKEOYTotal As Long
    ''' <summary>
    ''' Stored as a plain Long, so any number is accepted, not only a fixed set of values.
    ''' </summary>
    Private mlngenmPortalRowStatus As Long

    ''' <summary>
    ''' Every property in this class is a straight pass-through to its private field, with no check,
    ''' event or side effect on Get or Set.
    ''' </summary>
    Public Property PKEOYTotal() As Long
        Get
            ' In VB, assigning to the property's own name sets the value the Get returns, which
            ' works the same way as a Return statement.
            PKEOYTotal = mlngPKEOYTotal
        End Get
        Set(ByVal Value As Long)
            ' With Option Strict Off a String such as "12" passed here is converted to a Long
            ' without a cast, but text such as "abc" raises an InvalidCastException in the caller.
            mlngPKEOYTotal = Value
        End Set
    End Property

    Public Property FKCompany() As Long
        Get
            FKCompany = mlngFKCompany
        End Get
        Set(ByVal Value As Long)
            mlngFKCompany = Value
        End Set
    End Property

    ''' <summary>
    ''' Any value is stored unchecked, so 0, negatives or 13 are kept as given.
    ''' </summary>
    Public Property MonthNumber() As Long
        Get
            MonthNumber = mlngMonthNumber
        End Get
        Set(ByVal Value As Long)
            mlngMonthNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' A String given to any Double property is converted using the current culture's number
    ''' format, so text like "1.5" can be read as a different number, or fail, under a culture that
    ''' writes decimals with a comma.
    ''' </summary>
    Public Property TaxFunding() As Double
        Get
            TaxFunding = mdblTaxFunding
        End Get
        Set(ByVal Value As Double)
            mdblTaxFunding = Value
        End Set
    End Property

    Public Property SAPSMPSPPSSPFunding() As Double
        Get
            SAPSMPSPPSSPFunding = mdblSAPSMPSPPSSPFunding
        End Get
        Set(ByVal Value As Double)
            mdblSAPSMPSPPSSPFunding = Value
        End Set
    End Property

    Public Property TaxCreditFunding() As Double
        Get
            TaxCreditFunding = mdblTaxCreditFunding
        End Get
        Set(ByVal Value As Double)
            mdblTaxCreditFunding = Value
        End Set
    End Property

    Public Property Incentive() As Double
        Get
            Incentive = mdblIncentive
        End Get
        Set(ByVal Value As Double)
            mdblIncentive = Value
        End Set
    End Property

    Public Property CISDeductions() As Double
        Get
            CISDeductions = mdblCISDeductions
        End Get
        Set(ByVal Value As Double)
            mdblCISDeductions = Value
        End Set
    End Property

    Public Property SubContractorPayments() As Double
        Get
            SubContractorPayments = mdblSubContractorPayments
        End Get
        Set(ByVal Value As Double)
            mdblSubContractorPayments = Value
        End Set
    End Property

    Public Property IRPayments() As Double
        Get
            IRPayments = mdblIRPayments
        End Get
        Set(ByVal Value As Double)
            mdblIRPayments = Value
        End Set
    End Property

    Public Property SSPRecovery() As Double
        Get
            SSPRecovery = mdblSSPRecovery
        End Get
        Set(ByVal Value As Double)
            mdblSSPRecovery = Value
        End Set
    End Property

    Public Property SMPRecovery() As Double
        Get
            SMPRecovery = mdblSMPRecovery
        End Get
        Set(ByVal Value As Double)
            mdblSMPRecovery = Value
        End Set
    End Property

    Public Property SMPNIComp() As Double
        Get
            SMPNIComp = mdblSMPNIComp
        End Get
        Set(ByVal Value As Double)
            mdblSMPNIComp = Value
        End Set
    End Property

    Public Property SPPRecovery() As Double
        Get
            SPPRecovery = mdblSPPRecovery
        End Get
        Set(ByVal Value As Double)
            mdblSPPRecovery = Value
        End Set
    End Property

    Public Property SPPNIComp() As Double
        Get
            SPPNIComp = mdblSPPNIComp
        End Get
        Set(ByVal Value As Double)
            mdblSPPNIComp = Value
        End Set
    End Property

    Public Property SAPRecovery() As Double
        Get
            SAPRecovery = mdblSAPRecovery
        End Get
        Set(ByVal Value As Double)
            mdblSAPRecovery = Value
        End Set
    End Property

    Public Property SAPNIComp() As Double
        Get
            SAPNIComp = mdblSAPNIComp
        End Get
        Set(ByVal Value As Double)
            mdblSAPNIComp = Value
        End Set
    End Property

    Public Property CalculatedIRReturns() As Double
        Get
            CalculatedIRReturns = mdblCalculatedIRReturns
        End Get
        Set(ByVal Value As Double)
            mdblCalculatedIRReturns = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting this flag to True does not lock the record, so the amounts can still be changed
    ''' afterwards.
    ''' </summary>
    Public Property AlreadySentByBacs() As Boolean
        Get
            AlreadySentByBacs = mblnAlreadySentByBacs
        End Get
        Set(ByVal Value As Boolean)
            ' Under Option Strict Off a number passed here becomes False for 0 and True for any
            ' other value, so 2 and -1 are both stored as True.
            mblnAlreadySentByBacs = Value
        End Set
    End Property

    ''' <summary>
    ''' A VB comparison with = "" is True for both Nothing and an empty string, so such a test
    ''' cannot show whether an ID was ever set.
    ''' </summary>
    Public Property CISMRCorrelationID() As String
        Get
            CISMRCorrelationID = mstrCISMRCorrelationID
        End Get
        Set(ByVal Value As String)
            ' The reference is stored as passed, so setting Nothing puts the field back to the
            ' same state as a new record.
            mstrCISMRCorrelationID = Value
        End Set
    End Property

    Public Property CISMRStatus() As String
        Get
            CISMRStatus = mstrCISMRStatus
        End Get
        Set(ByVal Value As String)
            mstrCISMRStatus = Value
        End Set
    End Property

    Public Property CISMRError() As String
        Get
            CISMRError = mstrCISMRError
        End Get
        Set(ByVal Value As String)
            mstrCISMRError = Value
        End Set
    End Property

    Public Property OverpaymentWithheld() As Double
        Get
            OverpaymentWithheld = mdblOverpaymentWithheld
        End Get
        Set(ByVal Value As Double)
            mdblOverpaymentWithheld = Value
        End Set
    End Property

    Public Property ASPPRecovery() As Double
        Get
            ASPPRecovery = mdblASPPRecovery
        End Get
        Set(ByVal Value As Double)
            mdblASPPRecovery = Value
        End Set
    End Property

    Public Property ASPPCompensation() As Double
        Get
            ASPPCompensation = mdblASPPCompensation
        End Get
        Set(ByVal Value As Double)
            mdblASPPCompensation = Value
        End Set
    End Property

    Public Property OSPPRecovery() As Double
        Get
            OSPPRecovery = mdblOSPPRecovery
        End Get
        Set(ByVal Value As Double)
            mdblOSPPRecovery = Value
        End Set
    End Property

    Public Property OSPPCompensation() As Double
        Get
            OSPPCompensation = mdblOSPPCompensation
        End Get
        Set(ByVal Value As Double)
            mdblOSPPCompensation = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting this key does not touch RTIError, so a caller that starts a new log entry must clear
    ''' the old error text itself.
    ''' </summary>
    Public Property FKRTILog() As Long
        Get
            FKRTILog = mlngFKRTILog
        End Get
        Set(ByVal Value As Long)
            mlngFKRTILog = Value
        End Set
    End Property

    Public Property RTIError() As String
        Get
            RTIError = mstrRTIError
        End Get
        Set(ByVal Value As String)
            mstrRTIError = Value
        End Set
    End Property

    Public Property NICHoliday() As Double
        Get
            NICHoliday = mdblNICHoliday
        End Get
        Set(ByVal Value As Double)
            mdblNICHoliday = Value
        End Set
    End Property

    ''' <summary>
    ''' Either note may be Nothing, an empty string or long text, because the setter stores any of
    ''' these unchanged.
    ''' </summary>
    Public Property Notes() As String
        Get
            Notes = mstrNotes
        End Get
        Set(ByVal Value As String)
            mstrNotes = Value
        End Set
    End Property

    Public Property Notes2() As String
        Get
            Notes2 = mstrNotes2
        End Get
        Set(ByVal Value As String)
            mstrNotes2 = Value
        End Set
    End Property

    ''' <summary>
    ''' This flag is only stored here. Nothing in this class sets it.
    ''' </summary>
    Public Property P32ReportRun() As Boolean
        Get
            P32ReportRun = mblnP32ReportRun
        End Get
        Set(ByVal Value As Boolean)
            mblnP32ReportRun = Value
        End Set
    End Property

    ''' <summary>
    ''' The stored allowance does not change EmpAllowanceDue or CFEmpAllowanceTaken, so after it
    ''' changes each of those must be set again by the caller.
    ''' </summary>
    Public Property EmploymentAllowance() As Double
        Get
            EmploymentAllowance = mdblEmploymentAllowance
        End Get
        Set(ByVal Value As Double)
            mdblEmploymentAllowance = Value
        End Set
    End Property

    Public Property CreditFromEmpAllow() As Double
        Get
            CreditFromEmpAllow = mdblCreditFromEmpAllow
        End Get
        Set(ByVal Value As Double)
            mdblCreditFromEmpAllow = Value
        End Set
    End Property

    Public Property ShPPRecovery() As Double
        Get
            ShPPRecovery = mdblShPPRecovery
        End Get
        Set(ByVal Value As Double)
            mdblShPPRecovery = Value
        End Set
    End Property

    Public Property ShPPCompensation() As Double
        Get
            ShPPCompensation = mdblShPPCompensation
        End Get
        Set(ByVal Value As Double)
            mdblShPPCompensation = Value
        End Set
    End Property

    ''' <summary>
    ''' The Get returns only what was last set; for example, setting EmploymentAllowance to 5000 and
    ''' CreditFromEmpAllow to 1200 leaves this at 0 until it is assigned.
    ''' </summary>
    Public Property EmpAllowanceDue() As Double
        Get
            EmpAllowanceDue = mdblEmpAllowanceDue
        End Get
        Set(ByVal Value As Double)
            mdblEmpAllowanceDue = Value
        End Set
    End Property

    Public Property CFEmpAllowanceTaken() As Double
        Get
            CFEmpAllowanceTaken = mdblCFEmpAllowanceTaken
        End Get
        Set(ByVal Value As Double)
            mdblCFEmpAllowanceTaken = Value
        End Set
    End Property

    Public Property WPKEOYTotal() As Long
        Get
            WPKEOYTotal = mlngWPKEOYTotal
        End Get
        Set(ByVal Value As Long)
            ' Changing this key does not touch PKEOYTotal, so code that copies records must set
            ' both keys if it needs them to match.
            mlngWPKEOYTotal = Value
        End Set
    End Property

    ''' <summary>
    ''' An Enum value passed in is widened to its Long number, so reading it back gives that number,
    ''' and a caller that needs the enum type must convert it again.
    ''' </summary>
    Public Property enmPortalRowStatus() As Long
        Get
            enmPortalRowStatus = mlngenmPortalRowStatus
        End Get
        Set(ByVal Value As Long)
            ' A number that matches no member of any enum is stored just the same, because nothing
            ' here checks it against a list of allowed values.
            mlngenmPortalRowStatus = Value
        End Set
    End Property
End Class
