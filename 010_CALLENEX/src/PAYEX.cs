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
		/// These three GUIDs must match the ones in the ComClass and Guid attributes above.
		/// Registered COM clients bind to them, so changing any one breaks existing callers until
		/// the component is registered again.
		/// </summary>
		public const string ClassId = "6d6646f6-1aa9-45f6-b451-e64649110640";
		public const string InterfaceId = "72156400-7ef5-4d10-9ec1-b48e84fd9954";
		public const string EventsId = "9ece9147-a0d7-4230-8f2e-111e0305fbd6";
		/// <summary>
		/// The start year of the tax year this build covers. It must agree with
		/// mstr_CURRENT_TAX_YEARS, which holds the same year in two-digit "1617" form.
		/// </summary>
		private const int mlng_CURRENT_TAX_YEAR = 2016;
		public const string mstr_CURRENT_TAX_YEARS = "1617";
		private const int mlng_EARLIEST_TAX_YEAR = 2010;
		private const int mlng_PAYEDLL_PRODUCT_NO_SINGLE_USER = 7003;
		private const int mlng_PAYEDLL_PRODUCT_NO_MULTI_USER = 7004;
		/// <summary>
		/// Most backing fields are typed object and are public. Each property getter converts the
		/// stored value on every read, so an unset field (null) reads as 0 or false. Other code
		/// that assigns these fields directly with a value that cannot be converted makes the
		/// getter throw InvalidCastException.
		/// </summary>
		public object mlngAEPayFrequency;
		public object mblnGrossUpableAddition;
		public object mblnNISecondaryThresholdGreaterThanPrimaryThreshold;
		public object mblnNITableMethod;
		/// <summary>
		/// These two flags are plain bools, unlike their neighbours, so their getters do no
		/// conversion and they default to false.
		/// </summary>
		public bool mblbERPensionablePayAdjustedByQEThresholds;
		public bool mblbEEPensionablePayAdjustedByQEThresholds;
		public object mdblWorkplacePensionQualEarnLETAnnually;
		public object mdblWorkplacePensionQualEarnLETWeekly;
		public object mdblWorkplacePensionQualEarnLETMonthly;
		public object mdblWorkplacePensionQualEarnLET2Weekly;
		public object mdblWorkplacePensionQualEarnLET4Weekly;
		public object mdblWorkplacePensionQualEarnLETQuarterly;
		public object mdblWorkplacePensionQualEarnLETBiannually;
		public object mdblWorkplacePensionQualEarnUETAnnually;
		public object mdblWorkplacePensionQualEarnUETWeekly;
		public object mdblWorkplacePensionQualEarnUETMonthly;
		public object mdblWorkplacePensionQualEarnUET2Weekly;
		public object mdblWorkplacePensionQualEarnUET4Weekly;
		public object mdblWorkplacePensionQualEarnUETQuarterly;
		public object mdblWorkplacePensionQualEarnUETBiannually;
		public object mdblWorkplacePensionAutoEnroleTriggerAnnually;
		public object mdblWorkplacePensionAutoEnroleTriggerWeekly;
		public object mdblWorkplacePensionAutoEnroleTriggerMonthly;
		public object mdblWorkplacePensionAutoEnroleTrigger2Weekly;
		public object mdblWorkplacePensionAutoEnroleTrigger4Weekly;
		public object mdblWorkplacePensionAutoEnroleTriggerQuarterly;
		public object mdblWorkplacePensionAutoEnroleTriggerBiannually;

		public object mstrPIN;
		public object mshoTaxYear;
		public object mstrPayFreq;
		public object mblnmblnNISingleWeekCalc;
		public object mshoPAYErr;
		public object mstrTaxCode;
		public object mshoTaxBasis;
		public object mshoTaxWM;
		public object mshoPayDate;
		public object mdecBasicPay;
		public object mdecPayTaxNIC;
		/// <summary>
		/// Declared but never read or written in this file.
		/// </summary>
		private decimal _money;
		
		public object mstrPayTaxNIC_VB6;
		public object mdecPayTaxNoNIC;
		public object mdecPayNoTaxNIC;
		public object mdecPayNoTaxNoNIC;
		public object mdecEePens1;
		public object mdecEePens2;
		public object mdecEePens3;
		public object mdblAVCGovPenContribution;
		public object mdblEePens3GovPenContribution;
		public object mdecEePens4;
		public object mdecErPens1;
		public object mdecErPens2;
		public object mdecErPens3;
		public object mdecDedTaxNIC;
		public object mdecDedTaxNoNIC;
		public object mdecDedNoTaxNIC;
		public object mdecDedNoTaxNoNIC;
		public object mdecBFPayTD;
		public object mdecBFTaxPaid;
		public object mdecBFTaxDue;
		public object mdecBFKTax;
		public object mshoZeroRebate;
		public object mdblPayonOtherNICodeForDirector;
		public object mdblPayonOtherNICodeForDirectorYTD;
		public object mblnSecondDirectorNICode;
		public object mblnDirectorWithMoreThan2NICodes;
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
		public object mdecCFPayTD;
		public object mdecFreePayTD;
		public object mdecAddPayTD;
		public object mdecTaxPayTD;
		public object mdecTaxDueTD;
		public object mdecKTaxDue;
		public object mdecKRegLimit;
		public object mdecTaxTP;
		public object mdecSRITTaxTP;
		public object mdecRestOfUKTaxTP;
		public object mdecCFKTax;
		public object mdecCFTaxPaid;
		public object mdecRebateHeld;
		public decimal[] mdecTaxSplit;
		public decimal[] mdecSRITTaxSplit;
		public decimal[] mdecRestOfUKTaxSplit;
		public object mstrEmergencyTaxCode;
		public int[] mintTaxBand;
		public double[] mdblTaxRate;
		public double[] mdblSTaxRate;
		public double[] mdblSRITRate;
		public double[] mdblRestOfUKRate;
		public object mshoGpointer;
		public object mdblMaxRate;
		public object mshoRebLimit;
		public object mdblSCRate;
		public object mdblSCIRate;
		public object mdecPensPay;
		public object mdecPensPay2;
		public object mdecPensPay3;
		public object mshoPensWks;
		public object mstrPens1Scheme;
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
		public object mdecPens4EeCont;
		public object mshoPens4EePerc;
		public object mshoPens3EePerc;
		public object mdecPens3ErCont;
		public object mshoPens3ErPerc;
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
		public object mblnEECalcAELowerAndUpper3;
		public object mblnERCalcAELowerAndUpper3;
		public object mblnEeGrossLessBasicRateTax3;
		public object mblnErGrossLessBasicRateTax3;
		public object mblnEeCalcBetweenLELandUAP3;
		public object mblnErCalcBetweenLELandUAP3;
		public object mblnEeCalcBetweenLELandUEL3;
		public object mblnErCalcBetweenLELandUEL3;
		public object mblnEeCalcAboveLEL1;
		public object mblnErCalcAboveLEL1;
		public object mblnEeCalcAboveLEL2;
		public object mblnErCalcAboveLEL2;
		public object mblnEeCalcAboveLEL3;
		public object mblnErCalcAboveLEL3;
		public object mdblEePensPay1;
		public object mdblErPensPay1;
		public object mdblEePensPay2;
		public object mdblErPensPay2;
		public object mdblEePensPay3;
		public object mdblErPensPay3;
		public object mdblEePensPay4;
		public bool mblnNetPayArrangementPens3;
		public object mintCompanySchemeType;
		public object mdecEeRebate;
		public object mdecErRebate;
		public object mstrNICalc;
		public object mstrNICode;
		public object mshoNIContOut;
		public object mshoAPP;
		public object mshoPayWks;
		public object mshoDirector;
		public object mshoDirDate;
		public object mdecBFNIPayTD;
		public object mdecBFNIEE;
		public object mshoSLoanInd;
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
		public object mdecTotNI;
		public object mdecNIEE;
		public object mdecNIEENet;
		public object mdecNIEEPaid;
		public object mdecNIER;
		public object mdecNIERNet;
		public object mdecNIERAboveUEL;
		public object mdecNIEEUptoUEL;
		public object mdecNIEEAboveUEL;
		public object mdecNIEeRebate;
		public object mdecNIEeRebateBeforeAdjustment;
		public object mdecNIErRebate;
		public object mdecNIErRebateBeforeAdjustment;
		public object mdecNIEEuptoUAP;
		public object mdecNIEEUAPtoUEL;
		public object mdecNIERuptoUAP;
		public object mdecNIERUAPtoUEL;
		public object mdecNIEeRebatePaidToEr;
		public object mdecSLoanDedn;
		public object mshoTableM;
		public object mshoTableW;
		public int[] mintNICBandM;
		public int[] mintNICBandW;
		public int[] mintNICBandA;
		public double[,] mdblNICRates;
		public object mdecSSPEarnThresh;
		public object mdecSSPWklyRate;
		public object mdecSSPReimburseThresh;
		public object mdecSSPReclaimRate;
		public object mintSSPPIWLinkDays;
		public object mintSSPWaitingDays;
		public object mintSSPMaxWeeksSSPPayable;
		public object mdecSSPWklyRateLastYear;
		public object mintSSPMaxKITDays;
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
		public int mintStudentLoanPlanType;
		public object mdecSLoanAnnualThreshPlan1;
		public object mdecSLoanAnnualThreshPlan2;
		public object mdecSLoanRecoveryRatePlan1;
		public object mdecSLoanRecoveryRatePlan2;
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
		public object mdecNetPay;
		public object mdecNICErHol;
		public object mdecTargetNetPay;
		public object mshoAdjPens;
		public object mdecN2GPayAdj;
		public object mshoN2GCnt;
		public object mintSharedParentalPayPriorWeeksofEmployment;
		public object mdecSharedParentalPayHigher;
		public object mdecSharedParentalPayLower;
		public object mintSharedParentalPayWeeksatHigherRate;
		public object mintSharedParentalPayWeeksatStandardRate;
		public object mintSharedParentalPayMaxSplitDays;
		private string mvarMessage;
		/// <summary>
		/// Array sizes are fixed here and never grow. Any index the calculation uses must stay
		/// within them: 6 tax split and rate slots, 5 tax band slots, 9 NIC band slots per table,
		/// and a 17 by 34 NIC rate grid.
		/// </summary>
		public PAYEX()
		{
			mdecTaxSplit = new decimal[6];
			mdecSRITTaxSplit = new decimal[6];
			mdecRestOfUKTaxSplit = new decimal[6];
			mintTaxBand = new int[5];
			mdblTaxRate = new double[6];
			mdblSTaxRate = new double[6];
			mdblSRITRate = new double[6];
			mdblRestOfUKRate = new double[6];
			mintNICBandM = new int[9];
			mintNICBandW = new int[9];
			mintNICBandA = new int[9];
			mdblNICRates = new double[17, 34];
		}

		/// <summary>
		/// The setter stores a boxed long. The getter converts back with Conversions.ToLong, so a
		/// field set elsewhere to a numeric string also reads correctly.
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

		/// <summary>
		/// The auto-enrolment lower earnings threshold (LET) is held once per pay frequency, and
		/// the upper threshold (UET) and the trigger follow the same layout below. The setters only
		/// store values and derive nothing, so the caller must keep the weekly, monthly and other
		/// figures consistent with the annual one.
		/// </summary>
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
		/// Held as a short. A tax year outside -32768 to 32767 in the field makes the getter throw
		/// OverflowException.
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
		/// This public property shares the m-prefixed name style of the fields, and its backing
		/// field is mblnmblnNISingleWeekCalc, so both names must be kept as they stand for COM
		/// clients.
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
		/// An unset error field reads as 0 through Conversions.ToShort.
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

		/// <summary>
		/// PayDate is a short, not a date, so callers pass whatever numeric form the calculation
		/// expects.
		/// </summary>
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
		/// Currency marshalling passes the value to COM as a 64-bit integer scaled by 10,000. It
		/// therefore keeps at most four decimal places and covers roughly plus or minus 922
		/// trillion. A decimal outside that range fails when marshalled, not when stored.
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
		/// This string entry point exists for clients that cannot pass a Currency value. Setting it
		/// also overwrites mdecPayTaxNIC, so whichever of PayTaxNIC and PayTaxNIC_VB6 is set last
		/// wins.
		/// </summary>
		public string PayTaxNIC_VB6
		{
			get
			{
				return Conversions.ToString(this.mstrPayTaxNIC_VB6);
			}
			set
			{
				// The string is stored before it is converted. If Conversions.ToDecimal throws on
				// text it cannot parse, mstrPayTaxNIC_VB6 keeps the new text while mdecPayTaxNIC
				// keeps its previous value. The conversion follows the current culture's number
				// format.
				this.mstrPayTaxNIC_VB6 = value;

				//Convert String to Currency
				this.mdecPayTaxNIC = Conversions.ToDecimal(value);
			}
		}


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
		/// Unlike the pension amounts around it, this contribution is a double and is not
		/// Currency-marshalled, so it carries binary floating-point rounding.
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
	}
}
