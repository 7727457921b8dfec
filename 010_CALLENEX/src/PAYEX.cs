/*
 * Holds a large set of named pay, tax, pension, insurance and statutory-payment values as one
 * COM-visible object, along with several fixed-size rate and band tables. Most values live in
 * public fields of type object. The matching property converts the field through the Visual Basic
 * runtime Conversions helpers on each read and stores the boxed typed value on each write, so a
 * field assigned directly with some other type is still converted when it is read through its
 * property. Decimal properties marshal to COM as currency, and the indexed tables are reached
 * through get_/set_ method pairs over arrays that the constructor allocates. Apart from the text
 * parse in the PayTaxNIC_VB6 setter, no member does any calculation: callers write the inputs and
 * read back whatever values have been stored.
 */
#pragma warning disable 108
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;
namespace CALLENEX
{
	[ComClass("6d6646f6-1aa9-45f6-b451-e64649110640", "72156400-7ef5-4d10-9ec1-b48e84fd9954", "9ece9147-a0d7-4230-8f2e-111e0305fbd6"), Guid("6d6646f6-1aa9-45f6-b451-e64649110640"), ClassInterface(ClassInterfaceType.None)]
	public partial class PAYEX : PAYEX._PAYEX
	{
		/// <summary>
		/// These three GUID strings repeat the ComClass attribute arguments in the same order
		/// (class, interface, events), and ClassId also matches the Guid attribute. They must stay
		/// identical to those attribute values, because changing any one of them gives COM clients
		/// a different identity to bind to.
		/// </summary>
		public const string ClassId = "6d6646f6-1aa9-45f6-b451-e64649110640";
		public const string InterfaceId = "72156400-7ef5-4d10-9ec1-b48e84fd9954";
		public const string EventsId = "9ece9147-a0d7-4230-8f2e-111e0305fbd6";
		/// <summary>
		/// Private integer year constant. The public string constant below carries the same year in
		/// four-character form: the last two digits of this year ("16") are followed by those of
		/// the next ("17"), giving "1617".
		/// </summary>
		private const int mlng_CURRENT_TAX_YEAR = 2016;
		/// <summary>
		/// Public, so it is visible to callers, unlike the integer year constants around it. If the
		/// year constant above is changed, this string has to be changed by hand to match; nothing
		/// derives one from the other.
		/// </summary>
		public const string mstr_CURRENT_TAX_YEARS = "1617";
		/// <summary>
		/// Together with the current-year constant this bounds a span of seven years counted
		/// inclusively, 2010 through 2016; both values are compile-time constants.
		/// </summary>
		private const int mlng_EARLIEST_TAX_YEAR = 2010;
		private const int mlng_PAYEDLL_PRODUCT_NO_SINGLE_USER = 7003;
		private const int mlng_PAYEDLL_PRODUCT_NO_MULTI_USER = 7004;
		/// <summary>
		/// Held as object so it accepts whatever a caller assigns. AEPayFrequency reads it back
		/// through Conversions.ToLong, so a null field reads as 0 and a non-numeric string throws
		/// on read rather than on write.
		/// </summary>
		public object mlngAEPayFrequency;
		/// <summary>
		/// Flags held as object. Reading them through Conversions.ToBoolean turns null into false
		/// and any nonzero number into true, so a caller that writes 0 or 1 straight into the field
		/// still gets a proper bool back from the property.
		/// </summary>
		public object mblnGrossUpableAddition;
		public object mblnNISecondaryThresholdGreaterThanPrimaryThreshold;
		public object mblnNITableMethod;
		/// <summary>
		/// Unlike the object-typed flags above, these two are typed bool fields. They start false
		/// on a new instance and their properties return them with no conversion.
		/// </summary>
		public bool mblbERPensionablePayAdjustedByQEThresholds;
		public bool mblbEEPensionablePayAdjustedByQEThresholds;
		/// <summary>
		/// The LET, UET and AutoEnroleTrigger groups each hold one value per period: Annually,
		/// Weekly, Monthly, 2Weekly, 4Weekly, Quarterly and Biannually, seven fields per group. No
		/// member derives one period's figure from another, so a caller must fill every period it
		/// relies on; any period left unset reads back as 0.0.
		/// </summary>
		public object mdblWorkplacePensionQualEarnLETAnnually;
		public object mdblWorkplacePensionQualEarnLETWeekly;
		public object mdblWorkplacePensionQualEarnLETMonthly;
		public object mdblWorkplacePensionQualEarnLET2Weekly;
		public object mdblWorkplacePensionQualEarnLET4Weekly;
		public object mdblWorkplacePensionQualEarnLETQuarterly;
		public object mdblWorkplacePensionQualEarnLETBiannually;
		/// <summary>
		/// The UET group repeats the seven-period shape of the LET group. The class keeps no
		/// ordering between a period's LET and UET values, so any consistency between them is up to
		/// whoever writes them.
		/// </summary>
		public object mdblWorkplacePensionQualEarnUETAnnually;
		public object mdblWorkplacePensionQualEarnUETWeekly;
		public object mdblWorkplacePensionQualEarnUETMonthly;
		public object mdblWorkplacePensionQualEarnUET2Weekly;
		public object mdblWorkplacePensionQualEarnUET4Weekly;
		public object mdblWorkplacePensionQualEarnUETQuarterly;
		public object mdblWorkplacePensionQualEarnUETBiannually;
		/// <summary>
		/// Third seven-period group. Like the LET and UET groups it is plain storage: each field is
		/// written and read independently through its own double property.
		/// </summary>
		public object mdblWorkplacePensionAutoEnroleTriggerAnnually;
		public object mdblWorkplacePensionAutoEnroleTriggerWeekly;
		public object mdblWorkplacePensionAutoEnroleTriggerMonthly;
		public object mdblWorkplacePensionAutoEnroleTrigger2Weekly;
		public object mdblWorkplacePensionAutoEnroleTrigger4Weekly;
		public object mdblWorkplacePensionAutoEnroleTriggerQuarterly;
		public object mdblWorkplacePensionAutoEnroleTriggerBiannually;

		/// <summary>
		/// Text fields such as this one are read through Conversions.ToString, so a number stored
		/// straight into the field comes back as its string form instead of failing.
		/// </summary>
		public object mstrPIN;
		/// <summary>
		/// Read as short. A value written through TaxYear is already a boxed short, but a double or
		/// string put directly into the field must fit the Int16 range of -32768 to 32767, or the
		/// read throws.
		/// </summary>
		public object mshoTaxYear;
		public object mstrPayFreq;
		/// <summary>
		/// This single backing field serves two properties, mblnNISingleWeekCalc and
		/// NISingleWeekCalc. A write through either one changes what both of them return.
		/// </summary>
		public object mblnmblnNISingleWeekCalc;
		/// <summary>
		/// Short-valued field read through the PAYErr property. The class only stores it; no member
		/// in this class assigns it on its own.
		/// </summary>
		public object mshoPAYErr;
		public object mstrTaxCode;
		public object mshoTaxBasis;
		public object mshoTaxWM;
		public object mshoPayDate;
		/// <summary>
		/// Decimal amount held as object. BasicPay converts it with Conversions.ToDecimal, so null
		/// reads as 0 and a numeric string stored directly is parsed.
		/// </summary>
		public object mdecBasicPay;
		/// <summary>
		/// Written in two ways: by the PayTaxNIC setter, and by the PayTaxNIC_VB6 setter after it
		/// parses its text. The text field below is not refreshed when PayTaxNIC is set, so the two
		/// can disagree.
		/// </summary>
		public object mdecPayTaxNIC;
		private decimal _money;
		
		/// <summary>
		/// Keeps the exact text last passed to PayTaxNIC_VB6. The PayTaxNIC_VB6 getter returns this
		/// text, not the decimal held in mdecPayTaxNIC.
		/// </summary>
		public object mstrPayTaxNIC_VB6;
		/// <summary>
		/// Together with mdecPayTaxNIC, these fields cover every combination of the Tax/NoTax and
		/// NIC/NoNIC name parts, two by two, giving four pay fields. The deduction fields below
		/// follow the same pattern.
		/// </summary>
		public object mdecPayTaxNoNIC;
		public object mdecPayNoTaxNIC;
		public object mdecPayNoTaxNoNIC;
		/// <summary>
		/// There are four employee pension amount slots but only three employer ones. Slot 4 exists
		/// on the employee side only, in both the amount field and the Pens4 settings further down.
		/// </summary>
		public object mdecEePens1;
		public object mdecEePens2;
		public object mdecEePens3;
		/// <summary>
		/// These two contribution figures are doubles rather than decimals, so their properties
		/// carry no currency marshalling and hold binary floating-point values.
		/// </summary>
		public object mdblAVCGovPenContribution;
		public object mdblEePens3GovPenContribution;
		public object mdecEePens4;
		public object mdecErPens1;
		public object mdecErPens2;
		public object mdecErPens3;
		/// <summary>
		/// Four deduction amounts named on the same Tax/NoTax × NIC/NoNIC pattern as the four pay
		/// fields. Each is a decimal held as object and marshalled as currency by its property.
		/// </summary>
		public object mdecDedTaxNIC;
		public object mdecDedTaxNoNIC;
		public object mdecDedNoTaxNIC;
		public object mdecDedNoTaxNoNIC;
		/// <summary>
		/// The BF-prefixed fields and the CF-prefixed fields further down are separate storage.
		/// Nothing in the class copies one set into the other, so any carrying of values between
		/// runs is left to the caller.
		/// </summary>
		public object mdecBFPayTD;
		public object mdecBFTaxPaid;
		public object mdecBFTaxDue;
		public object mdecBFKTax;
		/// <summary>
		/// Read as short through ZeroRebate, like the other sho-prefixed fields. A double stored
		/// here directly is rounded on read, with halves going to the nearest even number.
		/// </summary>
		public object mshoZeroRebate;
		/// <summary>
		/// Double fields, together with two object-held flags for directors with a second NI code
		/// or more than two NI codes. The class stores these values but does not relate them to one
		/// another.
		/// </summary>
		public object mdblPayonOtherNICodeForDirector;
		public object mdblPayonOtherNICodeForDirectorYTD;
		public object mblnSecondDirectorNICode;
		public object mblnDirectorWithMoreThan2NICodes;
		/// <summary>
		/// The brought-forward band earnings are doubles, while the current-period band earnings
		/// further down are decimals that marshal as currency. Moving a figure between the two sets
		/// crosses into binary floating point, where a value such as 0.1 has no exact
		/// representation.
		/// </summary>
		public object mdblBFUP2LELEarn;
		public object mdblBFLEL2ETEarn;
		public object mdblBFET2UELEarn;
		public object mdblBFET2UAPEarn;
		public object mdblBFUAP2UELEarn;
		public object mdblBFAboveUEL;
		public object mdblBFLEL2SecTEarn;
		public object mdblBFSecT2PriTEarn;
		public object mdblBFPriT2UAPEarn;
		public object mdblBFLEL2PriTEarn;
		public object mdblBFPriT2SecTEarn;
		public object mdblBFSecT2UAPEarn;
		public object mdblBFSecT2UELEarn;
		/// <summary>
		/// CF and TD-suffixed figures. Like every other field here, they change only when a caller
		/// or another member writes them; reading a property never updates them.
		/// </summary>
		public object mdecCFPayTD;
		public object mdecFreePayTD;
		public object mdecAddPayTD;
		public object mdecTaxPayTD;
		public object mdecTaxDueTD;
		public object mdecKTaxDue;
		public object mdecKRegLimit;
		/// <summary>
		/// A period total plus two regional parts, SRIT and RestOfUK. The class keeps the three
		/// apart and does not check that the parts add up to the total.
		/// </summary>
		public object mdecTaxTP;
		public object mdecSRITTaxTP;
		public object mdecRestOfUKTaxTP;
		public object mdecCFKTax;
		public object mdecCFTaxPaid;
		public object mdecRebateHeld;
		/// <summary>
		/// Each of the three split arrays has six elements, indexes 0 to 5, the same length as the
		/// four rate arrays below. mintTaxBand has only five elements, so index 5 is valid for a
		/// rate or a split but throws IndexOutOfRangeException for a band.
		/// </summary>
		public decimal[] mdecTaxSplit;
		public decimal[] mdecSRITTaxSplit;
		public decimal[] mdecRestOfUKTaxSplit;
		/// <summary>
		/// Plain text read through Conversions.ToString. The class neither parses nor validates it.
		/// </summary>
		public object mstrEmergencyTaxCode;
		/// <summary>
		/// Five integer band values, indexes 0 to 4. They are reached through get_TaxBand and
		/// set_TaxBand, which index the array directly and do no range check of their own.
		/// </summary>
		public int[] mintTaxBand;
		/// <summary>
		/// Four parallel six-element rate tables of doubles. Each has its own get_/set_ pair and
		/// nothing links an index in one table to the same index in another.
		/// </summary>
		public double[] mdblTaxRate;
		public double[] mdblSTaxRate;
		public double[] mdblSRITRate;
		public double[] mdblRestOfUKRate;
		/// <summary>
		/// The short-valued and double-valued settings that follow are independent scalars, each
		/// read through the matching Conversions helper for its declared property type.
		/// </summary>
		public object mshoGpointer;
		public object mdblMaxRate;
		public object mshoRebLimit;
		public object mdblSCRate;
		public object mdblSCIRate;
		/// <summary>
		/// Three pensionable pay amounts, each a decimal held as object. PensPay, PensPay2 and
		/// PensPay3 read them back and marshal them as currency.
		/// </summary>
		public object mdecPensPay;
		public object mdecPensPay2;
		public object mdecPensPay3;
		/// <summary>
		/// A week count held as short, so it reads back as a whole number within the Int16 range.
		/// </summary>
		public object mshoPensWks;
		/// <summary>
		/// Per-scheme settings come in numbered sets. Scheme 1 alone has the EeLimits, ErLimits and
		/// ErPays fields, while schemes 2 and 3 carry only the scheme name, contributions and
		/// percentages.
		/// </summary>
		public object mstrPens1Scheme;
		/// <summary>
		/// Contributions are currency decimals, but percentages are shorts, so they read back as
		/// whole numbers. Conversions.ToShort rounds halves to even: a 2.5 stored directly in a
		/// Perc field reads as 2, and a 3.5 reads as 4.
		/// </summary>
		public object mdecPens1EeCont;
		public object mshoPens1EePerc;
		public object mdecPens1ErCont;
		public object mshoPens1ErPerc;
		public object mshoPens1EeLimits;
		public object mshoPens1ErLimits;
		public object mshoPens1ErPays;
		public object mstrPens2Scheme;
		public object mdecPens2EeCont;
		public object mshoPens2EePerc;
		public object mdecPens2ErCont;
		public object mshoPens2ErPerc;
		public object mstrPens3Scheme;
		public object mdecPens3EeCont;
		/// <summary>
		/// The Pens4 set has only employee fields, a contribution and a percentage. This matches
		/// the single employee-only EePens4 amount above.
		/// </summary>
		public object mdecPens4EeCont;
		public object mshoPens4EePerc;
		public object mshoPens3EePerc;
		public object mdecPens3ErCont;
		public object mshoPens3ErPerc;
		/// <summary>
		/// Per-scheme calculation flags, each in an Ee and an Er form and ending in the scheme
		/// number 1 to 3. Several can be true at once; the class stores each flag on its own and
		/// enforces no exclusivity between them.
		/// </summary>
		public object mblnEeGrossLessBasicRateTax1;
		public object mblnErGrossLessBasicRateTax1;
		public object mblnEeCalcBetweenLELandUAP1;
		public object mblnErCalcBetweenLELandUAP1;
		public object mblnEeCalcBetweenLELandUEL1;
		public object mblnErCalcBetweenLELandUEL1;
		public object mblnEeGrossLessBasicRateTax2;
		public object mblnErGrossLessBasicRateTax2;
		public object mblnEeCalcBetweenLELandUAP2;
		public object mblnErCalcBetweenLELandUAP2;
		public object mblnEeCalcBetweenLELandUEL2;
		public object mblnErCalcBetweenLELandUEL2;
		/// <summary>
		/// This Lower-and-Upper pair exists only for scheme 3, and it is spelt with EE and ER in
		/// capitals, unlike the Ee/Er spelling of the other scheme flags. The property names keep
		/// the same spelling.
		/// </summary>
		public object mblnEECalcAELowerAndUpper3;
		public object mblnERCalcAELowerAndUpper3;
		public object mblnEeGrossLessBasicRateTax3;
		public object mblnErGrossLessBasicRateTax3;
		public object mblnEeCalcBetweenLELandUAP3;
		public object mblnErCalcBetweenLELandUAP3;
		public object mblnEeCalcBetweenLELandUEL3;
		public object mblnErCalcBetweenLELandUEL3;
		/// <summary>
		/// AboveLEL flags for schemes 1 to 3, again in Ee and Er forms. Like the other flags, they
		/// are object fields that read as false until they are set.
		/// </summary>
		public object mblnEeCalcAboveLEL1;
		public object mblnErCalcAboveLEL1;
		public object mblnEeCalcAboveLEL2;
		public object mblnErCalcAboveLEL2;
		public object mblnEeCalcAboveLEL3;
		public object mblnErCalcAboveLEL3;
		/// <summary>
		/// Pensionable pay per scheme as doubles. There are seven fields: Ee for schemes 1 to 4, Er
		/// for schemes 1 to 3.
		/// </summary>
		public object mdblEePensPay1;
		public object mdblErPensPay1;
		public object mdblEePensPay2;
		public object mdblErPensPay2;
		public object mdblEePensPay3;
		public object mdblErPensPay3;
		public object mdblEePensPay4;
		/// <summary>
		/// Typed bool field, so its property returns it with no conversion and it starts false.
		/// </summary>
		public bool mblnNetPayArrangementPens3;
		/// <summary>
		/// Read through Conversions.ToInteger, so a whole-number double stored directly comes back
		/// unchanged, and one outside the Int32 range throws on read.
		/// </summary>
		public object mintCompanySchemeType;
		public object mdecEeRebate;
		public object mdecErRebate;
		/// <summary>
		/// Two text settings, read through Conversions.ToString like the other str-prefixed fields.
		/// </summary>
		public object mstrNICalc;
		public object mstrNICode;
		public object mshoNIContOut;
		public object mshoAPP;
		public object mshoPayWks;
		public object mshoDirector;
		public object mshoDirDate;
		/// <summary>
		/// Brought-forward NI pay and employee NI amounts. Like the other BF fields, they are
		/// decimals held as object and marshalled as currency by their properties.
		/// </summary>
		public object mdecBFNIPayTD;
		public object mdecBFNIEE;
		public object mshoSLoanInd;
		/// <summary>
		/// Current-period earnings split into named bands, each a currency decimal. The class does
		/// not check that the bands sum to any pay figure, and it does not check that they fit the
		/// band limits.
		/// </summary>
		public object mdecUP2LELEarn;
		public object mdecLEL2EeTEarn;
		public object mdecEeT2ErTEarn;
		public object mdecErT2UELEarn;
		public object mdecET2UAPEarn;
		public object mdecUAP2UELEarn;
		public object mdecLEL2SecTEarn;
		public object mdecSecT2PriTEarn;
		public object mdecPriT2UAPEarn;
		public object mdecLEL2PriTEarn;
		public object mdecPriT2SecTEarn;
		public object mdecSecT2UAPEarn;
		public object mdecSecT2UELEarn;
		public object mdecAboveUEL;
		/// <summary>
		/// NI result amounts. Each field is set independently, and no member here totals them or
		/// checks them against TotNI.
		/// </summary>
		public object mdecTotNI;
		public object mdecNIEE;
		public object mdecNIEENet;
		public object mdecNIEEPaid;
		public object mdecNIER;
		public object mdecNIERNet;
		public object mdecNIERAboveUEL;
		public object mdecNIEEUptoUEL;
		public object mdecNIEEAboveUEL;
		/// <summary>
		/// Each rebate has a BeforeAdjustment companion, so both figures can be read back later.
		/// The class never derives one of them from the other.
		/// </summary>
		public object mdecNIEeRebate;
		public object mdecNIEeRebateBeforeAdjustment;
		public object mdecNIErRebate;
		public object mdecNIErRebateBeforeAdjustment;
		public object mdecNIEEuptoUAP;
		public object mdecNIEEUAPtoUEL;
		public object mdecNIERuptoUAP;
		public object mdecNIERUAPtoUEL;
		public object mdecNIEeRebatePaidToEr;
		/// <summary>
		/// A single decimal amount held as object and read back as currency through SLoanDedn.
		/// </summary>
		public object mdecSLoanDedn;
		/// <summary>
		/// Two short-valued table selectors, read through TableM and TableW.
		/// </summary>
		public object mshoTableM;
		public object mshoTableW;
		/// <summary>
		/// Three nine-element integer band tables, indexes 0 to 8, reached through
		/// get_/set_NICBandM, NICBandW and NICBandA. An index of 9 or more, or a negative index,
		/// throws IndexOutOfRangeException.
		/// </summary>
		public int[] mintNICBandM;
		public int[] mintNICBandW;
		public int[] mintNICBandA;
		/// <summary>
		/// A rectangular 17 by 34 table of doubles, with the first index running 0 to 16 and the
		/// second 0 to 33, 578 cells in all. The last valid cell is get_NICRates(16, 33), and every
		/// cell reads 0.0 until it is set.
		/// </summary>
		public double[,] mdblNICRates;
		/// <summary>
		/// SSP settings. They mix currency amounts with integer day and week counts, each read
		/// through the Conversions helper that matches its property type.
		/// </summary>
		public object mdecSSPEarnThresh;
		public object mdecSSPWklyRate;
		public object mdecSSPReimburseThresh;
		public object mdecSSPReclaimRate;
		public object mintSSPPIWLinkDays;
		public object mintSSPWaitingDays;
		public object mintSSPMaxWeeksSSPPayable;
		public object mdecSSPWklyRateLastYear;
		public object mintSSPMaxKITDays;
		/// <summary>
		/// Each statutory-payment group repeats the same shape: prior weeks of employment, Higher
		/// and Lower currency amounts, weeks at each rate, and a MaxKITDays count. SAP and SMP add
		/// a second standard-rate week count and an EWCLaterThan string.
		/// </summary>
		public object mintSAPPriorWeeksofEmployment;
		public object mdecSAPHigher;
		public object mdecSAPLower;
		public object mintSAPWeeksatHigherRate;
		public object mintSAPWeeksatStandardRate;
		public object mintSAPWeeksatStandardRate2;
		public object mstrSAPEWCLaterThan;
		public object mintSAPMaxKITDays;
		public object mintSPPPriorWeeksofEmployment;
		public object mdecSPPHigher;
		public object mdecSPPLower;
		public object mintSPPWeeksatHigherRate;
		public object mintSPPWeeksatStandardRate;
		public object mintSPPMaxKITDays;
		public object mintASPPPriorWeeksofEmployment;
		public object mdecASPPHigher;
		public object mdecASPPLower;
		public object mintASPPWeeksatHigherRate;
		public object mintASPPWeeksatStandardRate;
		public object mintASPPMaxKITDays;
		public object mintOSPPPriorWeeksofEmployment;
		public object mdecOSPPHigher;
		public object mdecOSPPLower;
		public object mintOSPPWeeksatHigherRate;
		public object mintOSPPWeeksatStandardRate;
		public object mintOSPPMaxKITDays;
		public object mintSPPAPriorWeeksofEmployment;
		public object mdecSPPAHigher;
		public object mdecSPPALower;
		public object mintSPPAWeeksatHigherRate;
		public object mintSPPAWeeksatStandardRate;
		public object mintSPPAMaxKITDays;
		/// <summary>
		/// Of the statutory groups, only SMP carries the four SER/NoSER reclaim and NIComp amounts,
		/// all stored as currency decimals.
		/// </summary>
		public object mdecSMPHigher;
		public object mdecSMPLower;
		public object mdecSMPSERReclaim;
		public object mdecSMPSERNIComp;
		public object mdecSMPNoSERReclaim;
		public object mdecSMPNoSERNIComp;
		public object mintSMPPriorWeeksofEmployment;
		public object mintSMPWeeksatHigherRate;
		public object mintSMPWeeksatStandardRate;
		public object mintSMPWeeksatStandardRate2;
		public object mstrSMPEWCLaterThan;
		public object mintSMPMaxKITDays;
		/// <summary>
		/// Typed int field with no conversion. The class holds thresholds and rates for plans 1 and
		/// 2 only, and no member maps a plan type onto them.
		/// </summary>
		public int mintStudentLoanPlanType;
		public object mdecSLoanAnnualThreshPlan1;
		public object mdecSLoanAnnualThreshPlan2;
		/// <summary>
		/// Recovery rates are held as currency decimals, not doubles. A COM caller therefore gets
		/// at most four decimal places for them.
		/// </summary>
		public object mdecSLoanRecoveryRatePlan1;
		public object mdecSLoanRecoveryRatePlan2;
		/// <summary>
		/// Minimum-wage figures come in PreOct and PostOct pairs per category. The class stores
		/// both values but does not choose between them.
		/// </summary>
		public object mdecNMWAPreOct;
		public object mdecNMW1821PreOct;
		public object mdecNMW1617PreOct;
		public object mdecNMWAPostOct;
		public object mdecNMW1821PostOct;
		public object mdecNMW1617PostOct;
		public object mdecNMWApprenticePreOct;
		public object mdecNMWApprenticePostOct;
		public object mdecNLWPreOct;
		public object mdecNLWPostOct;
		/// <summary>
		/// NetPay and TargetNetPay are separate fields. Setting one never changes the other.
		/// </summary>
		public object mdecNetPay;
		public object mdecNICErHol;
		public object mdecTargetNetPay;
		/// <summary>
		/// Adjustment settings stored as short and currency, each read back through its own
		/// property with no cross-checks.
		/// </summary>
		public object mshoAdjPens;
		public object mdecN2GPayAdj;
		public object mshoN2GCnt;
		/// <summary>
		/// Shared parental pay settings follow the same pattern as the statutory groups, but with a
		/// MaxSplitDays count in place of a KIT-day maximum.
		/// </summary>
		public object mintSharedParentalPayPriorWeeksofEmployment;
		public object mdecSharedParentalPayHigher;
		public object mdecSharedParentalPayLower;
		public object mintSharedParentalPayWeeksatHigherRate;
		public object mintSharedParentalPayWeeksatStandardRate;
		public object mintSharedParentalPayMaxSplitDays;
		/// <summary>
		/// Typed string field, read and written directly by Message with no conversion. It is null
		/// on a new instance.
		/// </summary>
		private string mvarMessage;
		/// <summary>
		/// Allocates each fixed-size table so the get_/set_ accessors work on a new instance. The
		/// object-typed fields stay null, so numeric and flag properties read back as zero or false
		/// until they are written. Because the arrays are public fields, a caller can replace one
		/// with an array of another length, and the accessor bounds then follow that new array.
		/// </summary>
		public PAYEX()
		{
			// All three split arrays are allocated with six elements, matching the six elements of
			// each rate array below.
			mdecTaxSplit = new decimal[6];
			mdecSRITTaxSplit = new decimal[6];
			mdecRestOfUKTaxSplit = new decimal[6];
			// Five elements, one fewer than the rate and split tables, so band indexes stop at 4.
			mintTaxBand = new int[5];
			mdblTaxRate = new double[6];
			mdblSTaxRate = new double[6];
			mdblSRITRate = new double[6];
			mdblRestOfUKRate = new double[6];
			// Each NIC band table holds nine elements; the three tables are sized alike so the
			// same index is valid in each of them.
			mintNICBandM = new int[9];
			mintNICBandW = new int[9];
			mintNICBandA = new int[9];
			// A single rectangular allocation covers all 17 rows of 34 columns, and every cell
			// starts at 0.0.
			mdblNICRates = new double[17, 34];
		}

		/// <summary>
		/// A write boxes the long, and a read converts it back, so a round trip through the
		/// property returns the same value. A double put straight into the field is rounded on
		/// read: 3.5 becomes 4 and 2.5 becomes 2, because halves go to the nearest even number.
		/// </summary>
		public long AEPayFrequency
		{
			get
			{
				return Conversions.ToLong(this.mlngAEPayFrequency);
			}
			set
			{
				this.mlngAEPayFrequency = value;
			}
		}

		/// <summary>
		/// Reads convert the object field with Conversions.ToBoolean, so a number written directly
		/// into the field reads as true whenever it is nonzero.
		/// </summary>
		public bool GrossUpableAddition
		{
			get
			{
				return Conversions.ToBoolean(this.mblnGrossUpableAddition);
			}
			set
			{
				this.mblnGrossUpableAddition = value;
			}
		}

		/// <summary>
		/// Stored independently of the NI band and rate tables. The class never compares thresholds
		/// itself; it only keeps whatever flag the caller sets here.
		/// </summary>
		public bool NISecondaryThresholdGreaterThanPrimaryThreshold
		{
			get
			{
				return Conversions.ToBoolean(this.mblnNISecondaryThresholdGreaterThanPrimaryThreshold);
			}
			set
			{
				this.mblnNISecondaryThresholdGreaterThanPrimaryThreshold = value;
			}
		}

		public bool NITableMethod
		{
			get
			{
				return Conversions.ToBoolean(this.mblnNITableMethod);
			}
			set
			{
				this.mblnNITableMethod = value;
			}
		}

		/// <summary>
		/// Direct access to a typed bool field, so unlike the object-backed flags no conversion
		/// happens in either direction.
		/// </summary>
		public bool ERPensionablePayAdjustedByQEThresholds
		{
			get
			{
				return this.mblbERPensionablePayAdjustedByQEThresholds;
			}
			set
			{
				this.mblbERPensionablePayAdjustedByQEThresholds = value;
			}
		}

		public bool EEPensionablePayAdjustedByQEThresholds
		{
			get
			{
				return this.mblbEEPensionablePayAdjustedByQEThresholds;
			}
			set
			{
				this.mblbEEPensionablePayAdjustedByQEThresholds = value;
			}
		}

		public double WorkplacePensionQualEarnLETAnnually
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionQualEarnLETAnnually);
			}
			set
			{
				this.mdblWorkplacePensionQualEarnLETAnnually = value;
			}
		}

		public double WorkplacePensionQualEarnLETWeekly
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionQualEarnLETWeekly);
			}
			set
			{
				this.mdblWorkplacePensionQualEarnLETWeekly = value;
			}
		}

		public double WorkplacePensionQualEarnLETMonthly
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionQualEarnLETMonthly);
			}
			set
			{
				this.mdblWorkplacePensionQualEarnLETMonthly = value;
			}
		}

		public double WorkplacePensionQualEarnLET2Weekly
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionQualEarnLET2Weekly);
			}
			set
			{
				this.mdblWorkplacePensionQualEarnLET2Weekly = value;
			}
		}

		public double WorkplacePensionQualEarnLET4Weekly
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionQualEarnLET4Weekly);
			}
			set
			{
				this.mdblWorkplacePensionQualEarnLET4Weekly = value;
			}
		}

		public double WorkplacePensionQualEarnLETQuarterly
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionQualEarnLETQuarterly);
			}
			set
			{
				this.mdblWorkplacePensionQualEarnLETQuarterly = value;
			}
		}

		public double WorkplacePensionQualEarnLETBiannually
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionQualEarnLETBiannually);
			}
			set
			{
				this.mdblWorkplacePensionQualEarnLETBiannually = value;
			}
		}

		/// <summary>
		/// Same conversion as the LET properties. Each period has its own property and field, and
		/// writing one period leaves the other six untouched.
		/// </summary>
		public double WorkplacePensionQualEarnUETAnnually
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionQualEarnUETAnnually);
			}
			set
			{
				this.mdblWorkplacePensionQualEarnUETAnnually = value;
			}
		}

		public double WorkplacePensionQualEarnUETWeekly
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionQualEarnUETWeekly);
			}
			set
			{
				this.mdblWorkplacePensionQualEarnUETWeekly = value;
			}
		}

		public double WorkplacePensionQualEarnUETMonthly
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionQualEarnUETMonthly);
			}
			set
			{
				this.mdblWorkplacePensionQualEarnUETMonthly = value;
			}
		}

		public double WorkplacePensionQualEarnUET2Weekly
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionQualEarnUET2Weekly);
			}
			set
			{
				this.mdblWorkplacePensionQualEarnUET2Weekly = value;
			}
		}

		public double WorkplacePensionQualEarnUET4Weekly
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionQualEarnUET4Weekly);
			}
			set
			{
				this.mdblWorkplacePensionQualEarnUET4Weekly = value;
			}
		}

		public double WorkplacePensionQualEarnUETQuarterly
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionQualEarnUETQuarterly);
			}
			set
			{
				this.mdblWorkplacePensionQualEarnUETQuarterly = value;
			}
		}

		public double WorkplacePensionQualEarnUETBiannually
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionQualEarnUETBiannually);
			}
			set
			{
				this.mdblWorkplacePensionQualEarnUETBiannually = value;
			}
		}

		/// <summary>
		/// Same conversion pattern again, for the seven AutoEnroleTrigger periods.
		/// </summary>
		public double WorkplacePensionAutoEnroleTriggerAnnually
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionAutoEnroleTriggerAnnually);
			}
			set
			{
				this.mdblWorkplacePensionAutoEnroleTriggerAnnually = value;
			}
		}

		public double WorkplacePensionAutoEnroleTriggerWeekly
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionAutoEnroleTriggerWeekly);
			}
			set
			{
				this.mdblWorkplacePensionAutoEnroleTriggerWeekly = value;
			}
		}

		public double WorkplacePensionAutoEnroleTriggerMonthly
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionAutoEnroleTriggerMonthly);
			}
			set
			{
				this.mdblWorkplacePensionAutoEnroleTriggerMonthly = value;
			}
		}

		public double WorkplacePensionAutoEnroleTrigger2Weekly
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionAutoEnroleTrigger2Weekly);
			}
			set
			{
				this.mdblWorkplacePensionAutoEnroleTrigger2Weekly = value;
			}
		}

		public double WorkplacePensionAutoEnroleTrigger4Weekly
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionAutoEnroleTrigger4Weekly);
			}
			set
			{
				this.mdblWorkplacePensionAutoEnroleTrigger4Weekly = value;
			}
		}

		public double WorkplacePensionAutoEnroleTriggerQuarterly
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionAutoEnroleTriggerQuarterly);
			}
			set
			{
				this.mdblWorkplacePensionAutoEnroleTriggerQuarterly = value;
			}
		}

		public double WorkplacePensionAutoEnroleTriggerBiannually
		{
			get
			{
				return Conversions.ToDouble(this.mdblWorkplacePensionAutoEnroleTriggerBiannually);
			}
			set
			{
				this.mdblWorkplacePensionAutoEnroleTriggerBiannually = value;
			}
		}

		/// <summary>
		/// Returns the field through Conversions.ToString, so a number assigned straight into
		/// mstrPIN comes back as its text form.
		/// </summary>
		public string PIN
		{
			get
			{
				return Conversions.ToString(this.mstrPIN);
			}
			set
			{
				this.mstrPIN = value;
			}
		}
		/// <summary>
		/// The setter widens the short to a boxed object, and the getter narrows whatever is stored
		/// back to short, throwing OverflowException if the stored number lies outside -32768 to
		/// 32767.
		/// </summary>
		public short TaxYear
		{
			get
			{
				return Conversions.ToShort(this.mshoTaxYear);
			}
			set
			{
				this.mshoTaxYear = value;
			}
		}

		public string PayFreq
		{
			get
			{
				return Conversions.ToString(this.mstrPayFreq);
			}
			set
			{
				this.mstrPayFreq = value;
			}
		}

		/// <summary>
		/// This property has the m-prefixed name of a field, but it is the same flag as
		/// NISingleWeekCalc further down: both read and write mblnmblnNISingleWeekCalc.
		/// </summary>
		public bool mblnNISingleWeekCalc
		{
			get
			{
				return Conversions.ToBoolean(this.mblnmblnNISingleWeekCalc);
			}
			set
			{
				this.mblnmblnNISingleWeekCalc = value;
			}
		}
		
		/// <summary>
		/// Short-valued property over an object field, read and written the same way as TaxYear.
		/// </summary>
		public short PAYErr
		{
			get
			{
				return Conversions.ToShort(this.mshoPAYErr);
			}
			set
			{
				this.mshoPAYErr = value;
			}
		}

		public string TaxCode
		{
			get
			{
				return Conversions.ToString(this.mstrTaxCode);
			}
			set
			{
				this.mstrTaxCode = value;
			}
		}

		public short TaxBasis
		{
			get
			{
				return Conversions.ToShort(this.mshoTaxBasis);
			}
			set
			{
				this.mshoTaxBasis = value;
			}
		}

		public short TaxWM
		{
			get
			{
				return Conversions.ToShort(this.mshoTaxWM);
			}
			set
			{
				this.mshoTaxWM = value;
			}
		}

		public short PayDate
		{
			get
			{
				return Conversions.ToShort(this.mshoPayDate);
			}
			set
			{
				this.mshoPayDate = value;
			}
		}

		/// <summary>
		/// For COM callers the decimal crosses as a CY value, a 64-bit integer scaled by 10,000, so
		/// only four decimal places are carried. An amount such as 12.3456 crosses unchanged, but a
		/// fifth decimal place cannot be represented.
		/// </summary>
		public decimal BasicPay
		{
			[return: MarshalAs(UnmanagedType.Currency)]
			get
			{
				return Conversions.ToDecimal(this.mdecBasicPay);
			}
			[param: MarshalAs(UnmanagedType.Currency)]
			set
			{
				this.mdecBasicPay = value;
			}
		}

		/// <summary>
		/// Reads the decimal that is shared with PayTaxNIC_VB6. After a string has been set through
		/// that property, this getter returns the parsed amount.
		/// </summary>
		public decimal PayTaxNIC
		{
			[return: MarshalAs(UnmanagedType.Currency)]
			get
			{
				return Conversions.ToDecimal(this.mdecPayTaxNIC);
			}
			[param: MarshalAs(UnmanagedType.Currency)]
			set
			{
				this.mdecPayTaxNIC = value;
			}
		}

		/// <summary>
		/// The getter returns the stored text rather than the decimal. If PayTaxNIC is later set on
		/// its own, this property keeps returning the older text.
		/// </summary>
		public string PayTaxNIC_VB6
		{
			get
			{
				return Conversions.ToString(this.mstrPayTaxNIC_VB6);
			}
			set
			{
				// The text is stored before it is parsed. If Conversions.ToDecimal then throws on
				// text it cannot read, the string field already holds the new text while
				// mdecPayTaxNIC keeps its previous amount. Parsing follows the current culture's
				// number format.
				this.mstrPayTaxNIC_VB6 = value;

				//Convert String to Currency
				this.mdecPayTaxNIC = Conversions.ToDecimal(value);
			}
		}


		/// <summary>
		/// Same currency-marshalled decimal pattern as BasicPay, over its own field.
		/// </summary>
		public decimal PayTaxNoNIC
		{
			[return: MarshalAs(UnmanagedType.Currency)]
			get
			{
				return Conversions.ToDecimal(this.mdecPayTaxNoNIC);
			}
			[param: MarshalAs(UnmanagedType.Currency)]
			set
			{
				this.mdecPayTaxNoNIC = value;
			}
		}

		public decimal PayNoTaxNIC
		{
			[return: MarshalAs(UnmanagedType.Currency)]
			get
			{
				return Conversions.ToDecimal(this.mdecPayNoTaxNIC);
			}
			[param: MarshalAs(UnmanagedType.Currency)]
			set
			{
				this.mdecPayNoTaxNIC = value;
			}
		}

		public decimal PayNoTaxNoNIC
		{
			[return: MarshalAs(UnmanagedType.Currency)]
			get
			{
				return Conversions.ToDecimal(this.mdecPayNoTaxNoNIC);
			}
			[param: MarshalAs(UnmanagedType.Currency)]
			set
			{
				this.mdecPayNoTaxNoNIC = value;
			}
		}

		/// <summary>
		/// Employee pension amount for slot 1. Slots 2 to 4 below repeat the same
		/// currency-marshalled getter and setter over their own fields.
		/// </summary>
		public decimal EePens1
		{
			[return: MarshalAs(UnmanagedType.Currency)]
			get
			{
				return Conversions.ToDecimal(this.mdecEePens1);
			}
			[param: MarshalAs(UnmanagedType.Currency)]
			set
			{
				this.mdecEePens1 = value;
			}
		}

		public decimal EePens2
		{
			[return: MarshalAs(UnmanagedType.Currency)]
			get
			{
				return Conversions.ToDecimal(this.mdecEePens2);
			}
			[param: MarshalAs(UnmanagedType.Currency)]
			set
			{
				this.mdecEePens2 = value;
			}
		}

		public decimal EePens3
		{
			[return: MarshalAs(UnmanagedType.Currency)]
			get
			{
				return Conversions.ToDecimal(this.mdecEePens3);
			}
			[param: MarshalAs(UnmanagedType.Currency)]
			set
			{
				this.mdecEePens3 = value;
			}
		}

		/// <summary>
		/// A double property with no currency marshalling, so COM callers receive a floating-point
		/// value rather than a CY.
		/// </summary>
		public double AVCGovPenContribution
		{
			get
			{
				return Conversions.ToDouble(this.mdblAVCGovPenContribution);
			}
			set
			{
				this.mdblAVCGovPenContribution = value;
			}
		}

		public double EePens3GovPenContribution
		{
			get
			{
				return Conversions.ToDouble(this.mdblEePens3GovPenContribution);
			}
			set
			{
				this.mdblEePens3GovPenContribution = value;
			}
		}

		public decimal EePens4
		{
			[return: MarshalAs(UnmanagedType.Currency)]
			get
			{
				return Conversions.ToDecimal(this.mdecEePens4);
			}
			[param: MarshalAs(UnmanagedType.Currency)]
			set
			{
				this.mdecEePens4 = value;
			}
		}

		/// <summary>
		/// Employer pension amount for slot 1. Only three employer slots exist, so there is no
		/// ErPens4.
		/// </summary>
		public decimal ErPens1
		{
			[return: MarshalAs(UnmanagedType.Currency)]
			get
			{
				return Conversions.ToDecimal(this.mdecErPens1);
			}
			[param: MarshalAs(UnmanagedType.Currency)]
			set
			{
				this.mdecErPens1 = value;
			}
		}

		public decimal ErPens2
		{
			[return: MarshalAs(UnmanagedType.Currency)]
			get
			{
				return Conversions.ToDecimal(this.mdecErPens2);
			}
			[param: MarshalAs(UnmanagedType.Currency)]
			set
			{
				this.mdecErPens2 = value;
			}
		}

		public decimal ErPens3
		{
			[return: MarshalAs(UnmanagedType.Currency)]
			get
			{
				return Conversions.ToDecimal(this.mdecErPens3);
			}
			[param: MarshalAs(UnmanagedType.Currency)]
			set
			{
				this.mdecErPens3 = value;
			}
		}

		/// <summary>
		/// First of the four deduction properties; each is a currency decimal over its own object
		/// field.
		/// </summary>
		public decimal DedTaxNIC
		{
			[return: MarshalAs(UnmanagedType.Currency)]
			get
			{
				return Conversions.ToDecimal(this.mdecDedTaxNIC);
			}
			[param: MarshalAs(UnmanagedType.Currency)]
			set
			{
				this.mdecDedTaxNIC = value;
			}
		}

		public decimal DedTaxNoNIC
		{
			[return: MarshalAs(UnmanagedType.Currency)]
			get
			{
				return Conversions.ToDecimal(this.mdecDedTaxNoNIC);
			}
			[param: MarshalAs(UnmanagedType.Currency)]
			set
			{
				this.mdecDedTaxNoNIC = value;
			}
		}


		// DispId 54 onwards. Each property reads and writes the field of its name, converted as above.
		public decimal DedNoTaxNIC { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecDedNoTaxNIC); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecDedNoTaxNIC = value; } }
		/// <summary>
		/// Completes the four Ded properties; this line and the next few use the same single-line
		/// getter and setter form.
		/// </summary>
		public decimal DedNoTaxNoNIC { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecDedNoTaxNoNIC); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecDedNoTaxNoNIC = value; } }
		public decimal BFPayTD { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecBFPayTD); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecBFPayTD = value; } }
		public decimal BFTaxPaid { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecBFTaxPaid); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecBFTaxPaid = value; } }
		public decimal BFTaxDue { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecBFTaxDue); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecBFTaxDue = value; } }
		public decimal BFKTax { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecBFKTax); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecBFKTax = value; } }
		/// <summary>
		/// Short-valued flag or count. A null field reads as 0, and a double stored directly is
		/// rounded half to even.
		/// </summary>
		public short ZeroRebate { get { return Conversions.ToShort(this.mshoZeroRebate); } set { this.mshoZeroRebate = value; } }
		/// <summary>
		/// Director figures are doubles, so these properties carry no currency marshalling.
		/// </summary>
		public double PayonOtherNICodeForDirector { get { return Conversions.ToDouble(this.mdblPayonOtherNICodeForDirector); } set { this.mdblPayonOtherNICodeForDirector = value; } }
		public double PayonOtherNICodeForDirectorYTD { get { return Conversions.ToDouble(this.mdblPayonOtherNICodeForDirectorYTD); } set { this.mdblPayonOtherNICodeForDirectorYTD = value; } }
		/// <summary>
		/// Both director flags read through Conversions.ToBoolean, so they are false until set and
		/// true for any nonzero number stored directly.
		/// </summary>
		public bool SecondDirectorNICode { get { return Conversions.ToBoolean(this.mblnSecondDirectorNICode); } set { this.mblnSecondDirectorNICode = value; } }
		public bool DirectorWithMoreThan2NICodes { get { return Conversions.ToBoolean(this.mblnDirectorWithMoreThan2NICodes); } set { this.mblnDirectorWithMoreThan2NICodes = value; } }
		/// <summary>
		/// Brought-forward band earnings, each returned as a double, with 0.0 while the field is
		/// null.
		/// </summary>
		public double BFUP2LELEarn { get { return Conversions.ToDouble(this.mdblBFUP2LELEarn); } set { this.mdblBFUP2LELEarn = value; } }
		public double BFLEL2ETEarn { get { return Conversions.ToDouble(this.mdblBFLEL2ETEarn); } set { this.mdblBFLEL2ETEarn = value; } }
		public double BFET2UELEarn { get { return Conversions.ToDouble(this.mdblBFET2UELEarn); } set { this.mdblBFET2UELEarn = value; } }
		public double BFET2UAPEarn { get { return Conversions.ToDouble(this.mdblBFET2UAPEarn); } set { this.mdblBFET2UAPEarn = value; } }
		public double BFUAP2UELEarn { get { return Conversions.ToDouble(this.mdblBFUAP2UELEarn); } set { this.mdblBFUAP2UELEarn = value; } }
		public double BFAboveUEL { get { return Conversions.ToDouble(this.mdblBFAboveUEL); } set { this.mdblBFAboveUEL = value; } }
		public double BFLEL2SecTEarn { get { return Conversions.ToDouble(this.mdblBFLEL2SecTEarn); } set { this.mdblBFLEL2SecTEarn = value; } }
		public double BFSecT2PriTEarn { get { return Conversions.ToDouble(this.mdblBFSecT2PriTEarn); } set { this.mdblBFSecT2PriTEarn = value; } }
		public double BFPriT2UAPEarn { get { return Conversions.ToDouble(this.mdblBFPriT2UAPEarn); } set { this.mdblBFPriT2UAPEarn = value; } }
		public double BFLEL2PriTEarn { get { return Conversions.ToDouble(this.mdblBFLEL2PriTEarn); } set { this.mdblBFLEL2PriTEarn = value; } }
		public double BFPriT2SecTEarn { get { return Conversions.ToDouble(this.mdblBFPriT2SecTEarn); } set { this.mdblBFPriT2SecTEarn = value; } }
		public double BFSecT2UAPEarn { get { return Conversions.ToDouble(this.mdblBFSecT2UAPEarn); } set { this.mdblBFSecT2UAPEarn = value; } }
		public double BFSecT2UELEarn { get { return Conversions.ToDouble(this.mdblBFSecT2UELEarn); } set { this.mdblBFSecT2UELEarn = value; } }
		/// <summary>
		/// CF and TD-suffixed amounts, each a currency decimal. Reading one never touches its BF
		/// counterpart.
		/// </summary>
		public decimal CFPayTD { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecCFPayTD); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecCFPayTD = value; } }
		public decimal FreePayTD { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecFreePayTD); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecFreePayTD = value; } }
		public decimal AddPayTD { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecAddPayTD); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecAddPayTD = value; } }
		public decimal TaxPayTD { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecTaxPayTD); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecTaxPayTD = value; } }
		public decimal TaxDueTD { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecTaxDueTD); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecTaxDueTD = value; } }
		public decimal KTaxDue { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecKTaxDue); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecKTaxDue = value; } }
		public decimal KRegLimit { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecKRegLimit); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecKRegLimit = value; } }
		/// <summary>
		/// Three separate period totals. Setting SRITTaxTP or RestOfUKTaxTP does not change TaxTP.
		/// </summary>
		public decimal TaxTP { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecTaxTP); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecTaxTP = value; } }
		public decimal SRITTaxTP { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSRITTaxTP); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSRITTaxTP = value; } }
		public decimal RestOfUKTaxTP { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecRestOfUKTaxTP); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecRestOfUKTaxTP = value; } }
		public decimal CFKTax { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecCFKTax); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecCFKTax = value; } }
		public decimal CFTaxPaid { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecCFTaxPaid); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecCFTaxPaid = value; } }
		public decimal RebateHeld { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecRebateHeld); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecRebateHeld = value; } }
		/// <summary>
		/// The index must be 0 to 5 for the six-element array. The setter's Value marshals as
		/// currency, while the getter's return carries no MarshalAs, so it is not marshalled as
		/// currency the way the setter's argument is.
		/// </summary>
		public decimal get_SRITTaxSplit(int intIndex) { return this.mdecSRITTaxSplit[intIndex]; }
		public void set_SRITTaxSplit(int intIndex, [MarshalAs(UnmanagedType.Currency)] decimal Value) { this.mdecSRITTaxSplit[intIndex] = Value; }
		/// <summary>
		/// Same indexing as the SRIT split: valid indexes are 0 to 5, and any other index throws
		/// IndexOutOfRangeException.
		/// </summary>
		public decimal get_RestOfUKTaxSplit(int intIndex) { return this.mdecRestOfUKTaxSplit[intIndex]; }
		public void set_RestOfUKTaxSplit(int intIndex, [MarshalAs(UnmanagedType.Currency)] decimal Value) { this.mdecRestOfUKTaxSplit[intIndex] = Value; }
		/// <summary>
		/// Plain text property, with no validation of the code's format.
		/// </summary>
		public string EmergencyTaxCode { get { return Conversions.ToString(this.mstrEmergencyTaxCode); } set { this.mstrEmergencyTaxCode = value; } }
		/// <summary>
		/// Five-element table, so only indexes 0 to 4 work. Calling get_TaxBand(5) throws even
		/// though index 5 is valid for every rate and split table.
		/// </summary>
		public int get_TaxBand(int intIndex) { return this.mintTaxBand[intIndex]; }
		public void set_TaxBand(int intIndex, int Value) { this.mintTaxBand[intIndex] = Value; }
		/// <summary>
		/// Each rate table has six elements, indexes 0 to 5, and values are read and written as
		/// doubles with no conversion.
		/// </summary>
		public double get_TaxRate(int intIndex) { return this.mdblTaxRate[intIndex]; }
		public void set_TaxRate(int intIndex, double Value) { this.mdblTaxRate[intIndex] = Value; }
		public double get_STaxRate(int intIndex) { return this.mdblSTaxRate[intIndex]; }
		public void set_STaxRate(int intIndex, double Value) { this.mdblSTaxRate[intIndex] = Value; }
		public double get_SRITRate(int intIndex) { return this.mdblSRITRate[intIndex]; }
		public void set_SRITRate(int intIndex, double Value) { this.mdblSRITRate[intIndex] = Value; }
		public double get_RestOfUKRate(int intIndex) { return this.mdblRestOfUKRate[intIndex]; }
		public void set_RestOfUKRate(int intIndex, double Value) { this.mdblRestOfUKRate[intIndex] = Value; }
		/// <summary>
		/// Short-valued scalar settings followed by double rates; each converts its object field on
		/// read.
		/// </summary>
		public short Gpointer { get { return Conversions.ToShort(this.mshoGpointer); } set { this.mshoGpointer = value; } }
		public double MaxRate { get { return Conversions.ToDouble(this.mdblMaxRate); } set { this.mdblMaxRate = value; } }
		public short RebLimit { get { return Conversions.ToShort(this.mshoRebLimit); } set { this.mshoRebLimit = value; } }
		public double SCRate { get { return Conversions.ToDouble(this.mdblSCRate); } set { this.mdblSCRate = value; } }
		public double SCIRate { get { return Conversions.ToDouble(this.mdblSCIRate); } set { this.mdblSCIRate = value; } }
		/// <summary>
		/// Three pensionable pay amounts marshalled as currency, independent of the per-scheme
		/// EePensPay and ErPensPay doubles below.
		/// </summary>
		public decimal PensPay { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecPensPay); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecPensPay = value; } }
		public decimal PensPay2 { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecPensPay2); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecPensPay2 = value; } }
		public decimal PensPay3 { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecPensPay3); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecPensPay3 = value; } }
		public short PensWks { get { return Conversions.ToShort(this.mshoPensWks); } set { this.mshoPensWks = value; } }
		/// <summary>
		/// Scheme names read through Conversions.ToString, so a number stored directly in the field
		/// reads back as text.
		/// </summary>
		public string Pens1Scheme { get { return Conversions.ToString(this.mstrPens1Scheme); } set { this.mstrPens1Scheme = value; } }
		public decimal Pens1EeCont { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecPens1EeCont); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecPens1EeCont = value; } }
		/// <summary>
		/// Percentages read as shorts, so fractional values stored directly are rounded half to
		/// even: 2.5 reads as 2, and 3.5 reads as 4.
		/// </summary>
		public short Pens1EePerc { get { return Conversions.ToShort(this.mshoPens1EePerc); } set { this.mshoPens1EePerc = value; } }
		public decimal Pens1ErCont { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecPens1ErCont); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecPens1ErCont = value; } }
		public short Pens1ErPerc { get { return Conversions.ToShort(this.mshoPens1ErPerc); } set { this.mshoPens1ErPerc = value; } }
		/// <summary>
		/// Scheme 1 alone has these three short-valued settings; schemes 2 and 3 have no matching
		/// properties.
		/// </summary>
		public short Pens1EeLimits { get { return Conversions.ToShort(this.mshoPens1EeLimits); } set { this.mshoPens1EeLimits = value; } }
		public short Pens1ErLimits { get { return Conversions.ToShort(this.mshoPens1ErLimits); } set { this.mshoPens1ErLimits = value; } }
		public short Pens1ErPays { get { return Conversions.ToShort(this.mshoPens1ErPays); } set { this.mshoPens1ErPays = value; } }
		public string Pens2Scheme { get { return Conversions.ToString(this.mstrPens2Scheme); } set { this.mstrPens2Scheme = value; } }
		public decimal Pens2EeCont { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecPens2EeCont); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecPens2EeCont = value; } }
		public short Pens2EePerc { get { return Conversions.ToShort(this.mshoPens2EePerc); } set { this.mshoPens2EePerc = value; } }
		public decimal Pens2ErCont { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecPens2ErCont); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecPens2ErCont = value; } }
		public short Pens2ErPerc { get { return Conversions.ToShort(this.mshoPens2ErPerc); } set { this.mshoPens2ErPerc = value; } }
		public string Pens3Scheme { get { return Conversions.ToString(this.mstrPens3Scheme); } set { this.mstrPens3Scheme = value; } }
		public decimal Pens3EeCont { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecPens3EeCont); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecPens3EeCont = value; } }
		/// <summary>
		/// Pens4 offers only employee contribution and percentage properties.
		/// </summary>
		public decimal Pens4EeCont { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecPens4EeCont); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecPens4EeCont = value; } }
		public short Pens4EePerc { get { return Conversions.ToShort(this.mshoPens4EePerc); } set { this.mshoPens4EePerc = value; } }
		public short Pens3EePerc { get { return Conversions.ToShort(this.mshoPens3EePerc); } set { this.mshoPens3EePerc = value; } }
		public decimal Pens3ErCont { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecPens3ErCont); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecPens3ErCont = value; } }
		public short Pens3ErPerc { get { return Conversions.ToShort(this.mshoPens3ErPerc); } set { this.mshoPens3ErPerc = value; } }
		/// <summary>
		/// Per-scheme flags read through Conversions.ToBoolean; each property maps to exactly one
		/// field, and no flag affects another.
		/// </summary>
		public bool EeGrossLessBasicRateTax1 { get { return Conversions.ToBoolean(this.mblnEeGrossLessBasicRateTax1); } set { this.mblnEeGrossLessBasicRateTax1 = value; } }
		public bool ErGrossLessBasicRateTax1 { get { return Conversions.ToBoolean(this.mblnErGrossLessBasicRateTax1); } set { this.mblnErGrossLessBasicRateTax1 = value; } }
		public bool EeCalcBetweenLELandUAP1 { get { return Conversions.ToBoolean(this.mblnEeCalcBetweenLELandUAP1); } set { this.mblnEeCalcBetweenLELandUAP1 = value; } }
		public bool ErCalcBetweenLELandUAP1 { get { return Conversions.ToBoolean(this.mblnErCalcBetweenLELandUAP1); } set { this.mblnErCalcBetweenLELandUAP1 = value; } }
		public bool EeCalcBetweenLELandUEL1 { get { return Conversions.ToBoolean(this.mblnEeCalcBetweenLELandUEL1); } set { this.mblnEeCalcBetweenLELandUEL1 = value; } }
		public bool ErCalcBetweenLELandUEL1 { get { return Conversions.ToBoolean(this.mblnErCalcBetweenLELandUEL1); } set { this.mblnErCalcBetweenLELandUEL1 = value; } }
		public bool EeGrossLessBasicRateTax2 { get { return Conversions.ToBoolean(this.mblnEeGrossLessBasicRateTax2); } set { this.mblnEeGrossLessBasicRateTax2 = value; } }
		public bool ErGrossLessBasicRateTax2 { get { return Conversions.ToBoolean(this.mblnErGrossLessBasicRateTax2); } set { this.mblnErGrossLessBasicRateTax2 = value; } }
		public bool EeCalcBetweenLELandUAP2 { get { return Conversions.ToBoolean(this.mblnEeCalcBetweenLELandUAP2); } set { this.mblnEeCalcBetweenLELandUAP2 = value; } }
		public bool ErCalcBetweenLELandUAP2 { get { return Conversions.ToBoolean(this.mblnErCalcBetweenLELandUAP2); } set { this.mblnErCalcBetweenLELandUAP2 = value; } }
		public bool EeCalcBetweenLELandUEL2 { get { return Conversions.ToBoolean(this.mblnEeCalcBetweenLELandUEL2); } set { this.mblnEeCalcBetweenLELandUEL2 = value; } }
		public bool ErCalcBetweenLELandUEL2 { get { return Conversions.ToBoolean(this.mblnErCalcBetweenLELandUEL2); } set { this.mblnErCalcBetweenLELandUEL2 = value; } }
		/// <summary>
		/// Scheme-3-only pair, spelt with capital EE and ER.
		/// </summary>
		public bool EECalcAELowerAndUpper3 { get { return Conversions.ToBoolean(this.mblnEECalcAELowerAndUpper3); } set { this.mblnEECalcAELowerAndUpper3 = value; } }
		public bool ERCalcAELowerAndUpper3 { get { return Conversions.ToBoolean(this.mblnERCalcAELowerAndUpper3); } set { this.mblnERCalcAELowerAndUpper3 = value; } }
		public bool EeGrossLessBasicRateTax3 { get { return Conversions.ToBoolean(this.mblnEeGrossLessBasicRateTax3); } set { this.mblnEeGrossLessBasicRateTax3 = value; } }
		public bool ErGrossLessBasicRateTax3 { get { return Conversions.ToBoolean(this.mblnErGrossLessBasicRateTax3); } set { this.mblnErGrossLessBasicRateTax3 = value; } }
		public bool EeCalcBetweenLELandUAP3 { get { return Conversions.ToBoolean(this.mblnEeCalcBetweenLELandUAP3); } set { this.mblnEeCalcBetweenLELandUAP3 = value; } }
		public bool ErCalcBetweenLELandUAP3 { get { return Conversions.ToBoolean(this.mblnErCalcBetweenLELandUAP3); } set { this.mblnErCalcBetweenLELandUAP3 = value; } }
		public bool EeCalcBetweenLELandUEL3 { get { return Conversions.ToBoolean(this.mblnEeCalcBetweenLELandUEL3); } set { this.mblnEeCalcBetweenLELandUEL3 = value; } }
		public bool ErCalcBetweenLELandUEL3 { get { return Conversions.ToBoolean(this.mblnErCalcBetweenLELandUEL3); } set { this.mblnErCalcBetweenLELandUEL3 = value; } }
		public bool EeCalcAboveLEL1 { get { return Conversions.ToBoolean(this.mblnEeCalcAboveLEL1); } set { this.mblnEeCalcAboveLEL1 = value; } }
		public bool ErCalcAboveLEL1 { get { return Conversions.ToBoolean(this.mblnErCalcAboveLEL1); } set { this.mblnErCalcAboveLEL1 = value; } }
		public bool EeCalcAboveLEL2 { get { return Conversions.ToBoolean(this.mblnEeCalcAboveLEL2); } set { this.mblnEeCalcAboveLEL2 = value; } }
		public bool ErCalcAboveLEL2 { get { return Conversions.ToBoolean(this.mblnErCalcAboveLEL2); } set { this.mblnErCalcAboveLEL2 = value; } }
		public bool EeCalcAboveLEL3 { get { return Conversions.ToBoolean(this.mblnEeCalcAboveLEL3); } set { this.mblnEeCalcAboveLEL3 = value; } }
		public bool ErCalcAboveLEL3 { get { return Conversions.ToBoolean(this.mblnErCalcAboveLEL3); } set { this.mblnErCalcAboveLEL3 = value; } }
		/// <summary>
		/// Per-scheme pensionable pay as doubles; scheme 4 has an employee value only.
		/// </summary>
		public double EePensPay1 { get { return Conversions.ToDouble(this.mdblEePensPay1); } set { this.mdblEePensPay1 = value; } }
		public double ErPensPay1 { get { return Conversions.ToDouble(this.mdblErPensPay1); } set { this.mdblErPensPay1 = value; } }
		public double EePensPay2 { get { return Conversions.ToDouble(this.mdblEePensPay2); } set { this.mdblEePensPay2 = value; } }
		public double ErPensPay2 { get { return Conversions.ToDouble(this.mdblErPensPay2); } set { this.mdblErPensPay2 = value; } }
		public double EePensPay3 { get { return Conversions.ToDouble(this.mdblEePensPay3); } set { this.mdblEePensPay3 = value; } }
		public double ErPensPay3 { get { return Conversions.ToDouble(this.mdblErPensPay3); } set { this.mdblErPensPay3 = value; } }
		public double EePensPay4 { get { return Conversions.ToDouble(this.mdblEePensPay4); } set { this.mdblEePensPay4 = value; } }
		/// <summary>
		/// Direct typed-bool access, so no conversion happens in either direction.
		/// </summary>
		public bool NetPayArrangementPens3 { get { return this.mblnNetPayArrangementPens3; } set { this.mblnNetPayArrangementPens3 = value; } }
		/// <summary>
		/// Read through Conversions.ToInteger, so a double stored directly is rounded half to even,
		/// and a value beyond the Int32 range throws.
		/// </summary>
		public int CompanySchemeType { get { return Conversions.ToInteger(this.mintCompanySchemeType); } set { this.mintCompanySchemeType = value; } }
		public decimal EeRebate { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecEeRebate); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecEeRebate = value; } }
		public decimal ErRebate { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecErRebate); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecErRebate = value; } }
		/// <summary>
		/// Two text properties, returned through Conversions.ToString.
		/// </summary>
		public string NICalc { get { return Conversions.ToString(this.mstrNICalc); } set { this.mstrNICalc = value; } }
		public string NICode { get { return Conversions.ToString(this.mstrNICode); } set { this.mstrNICode = value; } }
		/// <summary>
		/// Short-valued settings; each is 0 until written.
		/// </summary>
		public short NIContOut { get { return Conversions.ToShort(this.mshoNIContOut); } set { this.mshoNIContOut = value; } }
		public short APP { get { return Conversions.ToShort(this.mshoAPP); } set { this.mshoAPP = value; } }
		public short PayWks { get { return Conversions.ToShort(this.mshoPayWks); } set { this.mshoPayWks = value; } }
		public short Director { get { return Conversions.ToShort(this.mshoDirector); } set { this.mshoDirector = value; } }
		public short DirDate { get { return Conversions.ToShort(this.mshoDirDate); } set { this.mshoDirDate = value; } }
		/// <summary>
		/// Brought-forward NI amounts as currency decimals.
		/// </summary>
		public decimal BFNIPayTD { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecBFNIPayTD); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecBFNIPayTD = value; } }
		public decimal BFNIEE { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecBFNIEE); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecBFNIEE = value; } }
		public short SLoanInd { get { return Conversions.ToShort(this.mshoSLoanInd); } set { this.mshoSLoanInd = value; } }
		/// <summary>
		/// Current-period band earnings, each a currency decimal over its own field, with no
		/// cross-checking against the band limits.
		/// </summary>
		public decimal UP2LELEarn { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecUP2LELEarn); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecUP2LELEarn = value; } }
		public decimal LEL2EeTEarn { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecLEL2EeTEarn); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecLEL2EeTEarn = value; } }
		public decimal EeT2ErTEarn { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecEeT2ErTEarn); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecEeT2ErTEarn = value; } }
		public decimal ErT2UELEarn { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecErT2UELEarn); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecErT2UELEarn = value; } }
		public decimal ET2UAPEarn { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecET2UAPEarn); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecET2UAPEarn = value; } }
		public decimal UAP2UELEarn { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecUAP2UELEarn); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecUAP2UELEarn = value; } }
		public decimal LEL2SecTEarn { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecLEL2SecTEarn); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecLEL2SecTEarn = value; } }
		public decimal SecT2PriTEarn { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSecT2PriTEarn); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSecT2PriTEarn = value; } }
		public decimal PriT2UAPEarn { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecPriT2UAPEarn); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecPriT2UAPEarn = value; } }
		public decimal LEL2PriTEarn { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecLEL2PriTEarn); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecLEL2PriTEarn = value; } }
		public decimal PriT2SecTEarn { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecPriT2SecTEarn); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecPriT2SecTEarn = value; } }
		public decimal SecT2UAPEarn { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSecT2UAPEarn); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSecT2UAPEarn = value; } }
		public decimal SecT2UELEarn { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSecT2UELEarn); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSecT2UELEarn = value; } }
		public decimal AboveUEL { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecAboveUEL); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecAboveUEL = value; } }
		/// <summary>
		/// NI totals and their parts. Each is stored as written, and no property adds up the
		/// others.
		/// </summary>
		public decimal TotNI { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecTotNI); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecTotNI = value; } }
		public decimal NIEE { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNIEE); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNIEE = value; } }
		public decimal NIEENet { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNIEENet); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNIEENet = value; } }
		public decimal NIEEPaid { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNIEEPaid); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNIEEPaid = value; } }
		public decimal NIER { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNIER); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNIER = value; } }
		public decimal NIERNet { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNIERNet); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNIERNet = value; } }
		public decimal NIERAboveUEL { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNIERAboveUEL); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNIERAboveUEL = value; } }
		public decimal NIEEUptoUEL { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNIEEUptoUEL); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNIEEUptoUEL = value; } }
		public decimal NIEEAboveUEL { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNIEEAboveUEL); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNIEEAboveUEL = value; } }
		/// <summary>
		/// Each rebate and its BeforeAdjustment copy are separate fields, so writing one leaves the
		/// other unchanged.
		/// </summary>
		public decimal NIEeRebate { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNIEeRebate); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNIEeRebate = value; } }
		public decimal NIEeRebateBeforeAdjustment { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNIEeRebateBeforeAdjustment); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNIEeRebateBeforeAdjustment = value; } }
		public decimal NIErRebate { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNIErRebate); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNIErRebate = value; } }
		public decimal NIErRebateBeforeAdjustment { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNIErRebateBeforeAdjustment); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNIErRebateBeforeAdjustment = value; } }
		public decimal NIEEuptoUAP { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNIEEuptoUAP); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNIEEuptoUAP = value; } }
		public decimal NIEEUAPtoUEL { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNIEEUAPtoUEL); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNIEEUAPtoUEL = value; } }
		public decimal NIERuptoUAP { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNIERuptoUAP); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNIERuptoUAP = value; } }
		public decimal NIERUAPtoUEL { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNIERUAPtoUEL); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNIERUAPtoUEL = value; } }
		public decimal NIEeRebatePaidToEr { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNIEeRebatePaidToEr); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNIEeRebatePaidToEr = value; } }
		public decimal SLoanDedn { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSLoanDedn); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSLoanDedn = value; } }
		/// <summary>
		/// Two short-valued table selectors.
		/// </summary>
		public short TableM { get { return Conversions.ToShort(this.mshoTableM); } set { this.mshoTableM = value; } }
		public short TableW { get { return Conversions.ToShort(this.mshoTableW); } set { this.mshoTableW = value; } }
		/// <summary>
		/// The M, W and A band tables have nine elements each, so valid indexes are 0 to 8.
		/// </summary>
		public int get_NICBandM(int intIndex) { return this.mintNICBandM[intIndex]; }
		public void set_NICBandM(int intIndex, int Value) { this.mintNICBandM[intIndex] = Value; }
		public int get_NICBandW(int intIndex) { return this.mintNICBandW[intIndex]; }
		public void set_NICBandW(int intIndex, int Value) { this.mintNICBandW[intIndex] = Value; }
		public int get_NICBandA(int intIndex) { return this.mintNICBandA[intIndex]; }
		public void set_NICBandA(int intIndex, int Value) { this.mintNICBandA[intIndex] = Value; }
		/// <summary>
		/// The first argument selects the row, 0 to 16, and the second the column, 0 to 33.
		/// Swapping them fails for any column above 16, for example get_NICRates(0, 20) works but
		/// get_NICRates(20, 0) throws.
		/// </summary>
		public double get_NICRates(int intIndex, int intIndex2) { return this.mdblNICRates[intIndex, intIndex2]; }
		public void set_NICRates(int intIndex, int intIndex2, double Value) { this.mdblNICRates[intIndex, intIndex2] = Value; }
		/// <summary>
		/// SSP amounts as currency decimals, with day and week counts as ints.
		/// </summary>
		public decimal SSPEarnThresh { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSSPEarnThresh); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSSPEarnThresh = value; } }
		public decimal SSPWklyRate { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSSPWklyRate); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSSPWklyRate = value; } }
		public decimal SSPReimburseThresh { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSSPReimburseThresh); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSSPReimburseThresh = value; } }
		public decimal SSPReclaimRate { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSSPReclaimRate); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSSPReclaimRate = value; } }
		/// <summary>
		/// Integer counts read through Conversions.ToInteger, so a null field reads as 0.
		/// </summary>
		public int SSPPIWLinkDays { get { return Conversions.ToInteger(this.mintSSPPIWLinkDays); } set { this.mintSSPPIWLinkDays = value; } }
		public int SSPWaitingDays { get { return Conversions.ToInteger(this.mintSSPWaitingDays); } set { this.mintSSPWaitingDays = value; } }
		public int SSPMaxWeeksSSPPayable { get { return Conversions.ToInteger(this.mintSSPMaxWeeksSSPPayable); } set { this.mintSSPMaxWeeksSSPPayable = value; } }
		public decimal SSPWklyRateLastYear { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSSPWklyRateLastYear); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSSPWklyRateLastYear = value; } }
		public int SSPMaxKITDays { get { return Conversions.ToInteger(this.mintSSPMaxKITDays); } set { this.mintSSPMaxKITDays = value; } }
		/// <summary>
		/// The statutory groups all use the same int, currency and text conversions, one property
		/// per field.
		/// </summary>
		public int SAPPriorWeeksofEmployment { get { return Conversions.ToInteger(this.mintSAPPriorWeeksofEmployment); } set { this.mintSAPPriorWeeksofEmployment = value; } }
		public decimal SAPHigher { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSAPHigher); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSAPHigher = value; } }
		public decimal SAPLower { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSAPLower); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSAPLower = value; } }
		public int SAPWeeksatHigherRate { get { return Conversions.ToInteger(this.mintSAPWeeksatHigherRate); } set { this.mintSAPWeeksatHigherRate = value; } }
		public int SAPWeeksatStandardRate { get { return Conversions.ToInteger(this.mintSAPWeeksatStandardRate); } set { this.mintSAPWeeksatStandardRate = value; } }
		public int SAPWeeksatStandardRate2 { get { return Conversions.ToInteger(this.mintSAPWeeksatStandardRate2); } set { this.mintSAPWeeksatStandardRate2 = value; } }
		/// <summary>
		/// Text field read through Conversions.ToString; it is not parsed as a date or checked in
		/// any way.
		/// </summary>
		public string SAPEWCLaterThan { get { return Conversions.ToString(this.mstrSAPEWCLaterThan); } set { this.mstrSAPEWCLaterThan = value; } }
		public int SAPMaxKITDays { get { return Conversions.ToInteger(this.mintSAPMaxKITDays); } set { this.mintSAPMaxKITDays = value; } }
		public int SPPPriorWeeksofEmployment { get { return Conversions.ToInteger(this.mintSPPPriorWeeksofEmployment); } set { this.mintSPPPriorWeeksofEmployment = value; } }
		public decimal SPPHigher { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSPPHigher); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSPPHigher = value; } }
		public decimal SPPLower { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSPPLower); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSPPLower = value; } }
		public int SPPWeeksatHigherRate { get { return Conversions.ToInteger(this.mintSPPWeeksatHigherRate); } set { this.mintSPPWeeksatHigherRate = value; } }
		public int SPPWeeksatStandardRate { get { return Conversions.ToInteger(this.mintSPPWeeksatStandardRate); } set { this.mintSPPWeeksatStandardRate = value; } }
		public int SPPMaxKITDays { get { return Conversions.ToInteger(this.mintSPPMaxKITDays); } set { this.mintSPPMaxKITDays = value; } }
		public int ASPPPriorWeeksofEmployment { get { return Conversions.ToInteger(this.mintASPPPriorWeeksofEmployment); } set { this.mintASPPPriorWeeksofEmployment = value; } }
		public decimal ASPPHigher { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecASPPHigher); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecASPPHigher = value; } }
		public decimal ASPPLower { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecASPPLower); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecASPPLower = value; } }
		public int ASPPWeeksatHigherRate { get { return Conversions.ToInteger(this.mintASPPWeeksatHigherRate); } set { this.mintASPPWeeksatHigherRate = value; } }
		public int ASPPWeeksatStandardRate { get { return Conversions.ToInteger(this.mintASPPWeeksatStandardRate); } set { this.mintASPPWeeksatStandardRate = value; } }
		public int ASPPMaxKITDays { get { return Conversions.ToInteger(this.mintASPPMaxKITDays); } set { this.mintASPPMaxKITDays = value; } }
		public int OSPPPriorWeeksofEmployment { get { return Conversions.ToInteger(this.mintOSPPPriorWeeksofEmployment); } set { this.mintOSPPPriorWeeksofEmployment = value; } }
		public decimal OSPPHigher { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecOSPPHigher); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecOSPPHigher = value; } }
		public decimal OSPPLower { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecOSPPLower); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecOSPPLower = value; } }
		public int OSPPWeeksatHigherRate { get { return Conversions.ToInteger(this.mintOSPPWeeksatHigherRate); } set { this.mintOSPPWeeksatHigherRate = value; } }
		public int OSPPWeeksatStandardRate { get { return Conversions.ToInteger(this.mintOSPPWeeksatStandardRate); } set { this.mintOSPPWeeksatStandardRate = value; } }
		public int OSPPMaxKITDays { get { return Conversions.ToInteger(this.mintOSPPMaxKITDays); } set { this.mintOSPPMaxKITDays = value; } }
		public int SPPAPriorWeeksofEmployment { get { return Conversions.ToInteger(this.mintSPPAPriorWeeksofEmployment); } set { this.mintSPPAPriorWeeksofEmployment = value; } }
		public decimal SPPAHigher { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSPPAHigher); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSPPAHigher = value; } }
		public decimal SPPALower { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSPPALower); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSPPALower = value; } }
		public int SPPAWeeksatHigherRate { get { return Conversions.ToInteger(this.mintSPPAWeeksatHigherRate); } set { this.mintSPPAWeeksatHigherRate = value; } }
		public int SPPAWeeksatStandardRate { get { return Conversions.ToInteger(this.mintSPPAWeeksatStandardRate); } set { this.mintSPPAWeeksatStandardRate = value; } }
		public int SPPAMaxKITDays { get { return Conversions.ToInteger(this.mintSPPAMaxKITDays); } set { this.mintSPPAMaxKITDays = value; } }
		public decimal SMPHigher { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSMPHigher); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSMPHigher = value; } }
		public decimal SMPLower { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSMPLower); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSMPLower = value; } }
		/// <summary>
		/// SMP reclaim and NIComp amounts, each stored separately as currency.
		/// </summary>
		public decimal SMPSERReclaim { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSMPSERReclaim); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSMPSERReclaim = value; } }
		public decimal SMPSERNIComp { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSMPSERNIComp); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSMPSERNIComp = value; } }
		public decimal SMPNoSERReclaim { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSMPNoSERReclaim); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSMPNoSERReclaim = value; } }
		public decimal SMPNoSERNIComp { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSMPNoSERNIComp); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSMPNoSERNIComp = value; } }
		public int SMPPriorWeeksofEmployment { get { return Conversions.ToInteger(this.mintSMPPriorWeeksofEmployment); } set { this.mintSMPPriorWeeksofEmployment = value; } }
		public int SMPWeeksatHigherRate { get { return Conversions.ToInteger(this.mintSMPWeeksatHigherRate); } set { this.mintSMPWeeksatHigherRate = value; } }
		public int SMPWeeksatStandardRate { get { return Conversions.ToInteger(this.mintSMPWeeksatStandardRate); } set { this.mintSMPWeeksatStandardRate = value; } }
		public int SMPWeeksatStandardRate2 { get { return Conversions.ToInteger(this.mintSMPWeeksatStandardRate2); } set { this.mintSMPWeeksatStandardRate2 = value; } }
		public string SMPEWCLaterThan { get { return Conversions.ToString(this.mstrSMPEWCLaterThan); } set { this.mstrSMPEWCLaterThan = value; } }
		public int SMPMaxKITDays { get { return Conversions.ToInteger(this.mintSMPMaxKITDays); } set { this.mintSMPMaxKITDays = value; } }
		/// <summary>
		/// Typed int with no conversion, so it starts at 0 and returns exactly what was last
		/// written.
		/// </summary>
		public int StudentLoanPlanType { get { return this.mintStudentLoanPlanType; } set { this.mintStudentLoanPlanType = value; } }
		/// <summary>
		/// Thresholds and recovery rates exist for plans 1 and 2 only, each as a currency decimal.
		/// </summary>
		public decimal SLoanAnnualThreshPlan1 { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSLoanAnnualThreshPlan1); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSLoanAnnualThreshPlan1 = value; } }
		public decimal SLoanAnnualThreshPlan2 { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSLoanAnnualThreshPlan2); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSLoanAnnualThreshPlan2 = value; } }
		public decimal SLoanRecoveryRatePlan1 { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSLoanRecoveryRatePlan1); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSLoanRecoveryRatePlan1 = value; } }
		public decimal SLoanRecoveryRatePlan2 { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSLoanRecoveryRatePlan2); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSLoanRecoveryRatePlan2 = value; } }
		/// <summary>
		/// Minimum-wage amounts in PreOct and PostOct pairs, all currency decimals.
		/// </summary>
		public decimal NMWAPreOct { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNMWAPreOct); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNMWAPreOct = value; } }
		public decimal NMW1821PreOct { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNMW1821PreOct); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNMW1821PreOct = value; } }
		public decimal NMW1617PreOct { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNMW1617PreOct); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNMW1617PreOct = value; } }
		public decimal NMWAPostOct { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNMWAPostOct); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNMWAPostOct = value; } }
		public decimal NMW1821PostOct { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNMW1821PostOct); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNMW1821PostOct = value; } }
		public decimal NMW1617PostOct { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNMW1617PostOct); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNMW1617PostOct = value; } }
		public decimal NMWApprenticePreOct { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNMWApprenticePreOct); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNMWApprenticePreOct = value; } }
		public decimal NMWApprenticePostOct { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNMWApprenticePostOct); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNMWApprenticePostOct = value; } }
		public decimal NLWPreOct { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNLWPreOct); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNLWPreOct = value; } }
		public decimal NLWPostOct { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNLWPostOct); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNLWPostOct = value; } }
		/// <summary>
		/// NetPay and TargetNetPay are independent; neither property computes or updates the other.
		/// </summary>
		public decimal NetPay { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNetPay); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNetPay = value; } }
		public decimal NICErHol { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecNICErHol); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecNICErHol = value; } }
		public decimal TargetNetPay { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecTargetNetPay); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecTargetNetPay = value; } }
		/// <summary>
		/// Short values read with half-to-even rounding when a double is stored directly.
		/// </summary>
		public short AdjPens { get { return Conversions.ToShort(this.mshoAdjPens); } set { this.mshoAdjPens = value; } }
		public decimal N2GPayAdj { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecN2GPayAdj); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecN2GPayAdj = value; } }
		public short N2GCnt { get { return Conversions.ToShort(this.mshoN2GCnt); } set { this.mshoN2GCnt = value; } }
		/// <summary>
		/// Shared parental pay counts and amounts, using the same conversions as the other
		/// statutory groups.
		/// </summary>
		public int SharedParentalPayPriorWeeksofEmployment { get { return Conversions.ToInteger(this.mintSharedParentalPayPriorWeeksofEmployment); } set { this.mintSharedParentalPayPriorWeeksofEmployment = value; } }
		public decimal SharedParentalPayHigher { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSharedParentalPayHigher); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSharedParentalPayHigher = value; } }
		public decimal SharedParentalPayLower { [return: MarshalAs(UnmanagedType.Currency)] get { return Conversions.ToDecimal(this.mdecSharedParentalPayLower); } [param: MarshalAs(UnmanagedType.Currency)] set { this.mdecSharedParentalPayLower = value; } }
		public int SharedParentalPayWeeksatHigherRate { get { return Conversions.ToInteger(this.mintSharedParentalPayWeeksatHigherRate); } set { this.mintSharedParentalPayWeeksatHigherRate = value; } }
		public int SharedParentalPayWeeksatStandardRate { get { return Conversions.ToInteger(this.mintSharedParentalPayWeeksatStandardRate); } set { this.mintSharedParentalPayWeeksatStandardRate = value; } }
		public int SharedParentalPayMaxSplitDays { get { return Conversions.ToInteger(this.mintSharedParentalPayMaxSplitDays); } set { this.mintSharedParentalPayMaxSplitDays = value; } }
		/// <summary>
		/// Reads and writes the typed string field directly, with no conversion, so a new instance
		/// returns null.
		/// </summary>
		public string Message { get { return this.mvarMessage; } set { this.mvarMessage = value; } }
		/// <summary>
		/// Shares mblnmblnNISingleWeekCalc with the mblnNISingleWeekCalc property, so setting
		/// either one changes both.
		/// </summary>
		public bool NISingleWeekCalc { get { return Conversions.ToBoolean(this.mblnmblnNISingleWeekCalc); } set { this.mblnmblnNISingleWeekCalc = value; } }
		/// <summary>
		/// The figures held for each tax year are the ones in force after that year's Budget.
		/// </summary>
		public bool PostBudgetVersion { get { return true; } }
	}
}
