/*
 * Declares the COM interface through which PAYEX is reached, and PAYEX implements it, so the class
 * must implement every property and method listed here. Each member carries a fixed DispId, and a
 * property shares its id with its getter and setter, so late-bound IDispatch callers reach members
 * by those numbers. Decimal properties are marshalled as COM Currency, a 64-bit integer scaled by
 * 10,000, while other fractional values travel as doubles. Tables such as bands and rates appear
 * as get_/set_ method pairs marked SpecialName, which COM shows as indexed properties. Many
 * methods take no arguments and return nothing or a bool, so a caller sees their effects through
 * the properties.
 */
namespace CALLENEX;
public partial class PAYEX : PAYEX._PAYEX
{

	/// <summary>
	/// Fixes the interface identifier (IID) under which COM clients and any exported type library
	/// know this interface. COM treats a published interface as immutable, so adding, removing,
	/// reordering or retyping members while keeping this GUID lets an early-bound client that was
	/// built against the old layout call the wrong slot.
	/// </summary>
	[System.Runtime.InteropServices.Guid("72156400-7ef5-4d10-9ec1-b48e84fd9954")]
	[System.Runtime.InteropServices.ComVisible(true)]
	public interface _PAYEX
	{
		/// <summary>
		/// A client that cached DispIds binds to these numbers, and a client that looks names up
		/// through GetIDsOfNames binds to the names, so changing either an id or a member name
		/// breaks existing callers. A C# long is 64-bit and crosses as VT_I8, holding up to about
		/// ±9.22×10^18, unlike the 16-bit short members further down.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1)]
		long AEPayFrequency
		{
			// The getter and setter repeat the property's id. A COM caller chooses between them by
			// the invoke kind, DISPATCH_PROPERTYGET or DISPATCH_PROPERTYPUT, and not by a separate
			// id.
			[System.Runtime.InteropServices.DispId(1)]
			get;
			// Because both accessors are declared, COM clients see a read-write property;
			// PostBudgetVersion further down declares only a getter and so is read-only.
			[System.Runtime.InteropServices.DispId(1)]
			set;
		}
		/// <summary>
		/// A bool marshals by default as VARIANT_BOOL, where true is -1 and false is 0. A
		/// late-bound script that assigns the number 1 still sets true, because coercion turns any
		/// nonzero value into VARIANT_TRUE.
		/// </summary>
		[System.Runtime.InteropServices.DispId(2)]
		bool GrossUpableAddition
		{
			[System.Runtime.InteropServices.DispId(2)]
			get;
			[System.Runtime.InteropServices.DispId(2)]
			set;
		}
		/// <summary>
		/// The interface carries only the flag. It holds whatever was last assigned, and nothing
		/// here ties it to any threshold values held elsewhere on the object.
		/// </summary>
		[System.Runtime.InteropServices.DispId(3)]
		bool NISecondaryThresholdGreaterThanPrimaryThreshold
		{
			[System.Runtime.InteropServices.DispId(3)]
			get;
			[System.Runtime.InteropServices.DispId(3)]
			set;
		}
		/// <summary>
		/// Another VARIANT_BOOL flag, at id 4. SetNIGrossPayForTableMethod at id 326 shares part of
		/// its name, but the interface does not connect the two.
		/// </summary>
		[System.Runtime.InteropServices.DispId(4)]
		bool NITableMethod
		{
			[System.Runtime.InteropServices.DispId(4)]
			get;
			[System.Runtime.InteropServices.DispId(4)]
			set;
		}
		/// <summary>
		/// The ER and EE forms of this flag sit on the consecutive ids 5 and 6. Ee/Er pairs recur
		/// through the pension members below, where the Ee member is usually declared first.
		/// </summary>
		[System.Runtime.InteropServices.DispId(5)]
		bool ERPensionablePayAdjustedByQEThresholds
		{
			[System.Runtime.InteropServices.DispId(5)]
			get;
			[System.Runtime.InteropServices.DispId(5)]
			set;
		}
		[System.Runtime.InteropServices.DispId(6)]
		bool EEPensionablePayAdjustedByQEThresholds
		{
			[System.Runtime.InteropServices.DispId(6)]
			get;
			[System.Runtime.InteropServices.DispId(6)]
			set;
		}
		/// <summary>
		/// First of seven doubles, ids 7 to 13, that differ only by period suffix: Annually,
		/// Weekly, Monthly, 2Weekly, 4Weekly, Quarterly and Biannually. Each is an independent
		/// property, so nothing here derives one period's value from another; a caller that wants
		/// them to agree must set each one. As doubles they hold binary fractions, so 0.10 is
		/// stored only approximately, unlike the Currency-marshalled decimals.
		/// </summary>
		[System.Runtime.InteropServices.DispId(7)]
		double WorkplacePensionQualEarnLETAnnually
		{
			[System.Runtime.InteropServices.DispId(7)]
			get;
			[System.Runtime.InteropServices.DispId(7)]
			set;
		}
		[System.Runtime.InteropServices.DispId(8)]
		double WorkplacePensionQualEarnLETWeekly
		{
			[System.Runtime.InteropServices.DispId(8)]
			get;
			[System.Runtime.InteropServices.DispId(8)]
			set;
		}
		[System.Runtime.InteropServices.DispId(9)]
		double WorkplacePensionQualEarnLETMonthly
		{
			[System.Runtime.InteropServices.DispId(9)]
			get;
			[System.Runtime.InteropServices.DispId(9)]
			set;
		}
		/// <summary>
		/// The 2 and 4 in 2Weekly and 4Weekly are part of the name and not an index. This is a
		/// plain scalar property, distinct from the SpecialName indexed members further down.
		/// </summary>
		[System.Runtime.InteropServices.DispId(10)]
		double WorkplacePensionQualEarnLET2Weekly
		{
			[System.Runtime.InteropServices.DispId(10)]
			get;
			[System.Runtime.InteropServices.DispId(10)]
			set;
		}
		[System.Runtime.InteropServices.DispId(11)]
		double WorkplacePensionQualEarnLET4Weekly
		{
			[System.Runtime.InteropServices.DispId(11)]
			get;
			[System.Runtime.InteropServices.DispId(11)]
			set;
		}
		[System.Runtime.InteropServices.DispId(12)]
		double WorkplacePensionQualEarnLETQuarterly
		{
			[System.Runtime.InteropServices.DispId(12)]
			get;
			[System.Runtime.InteropServices.DispId(12)]
			set;
		}
		[System.Runtime.InteropServices.DispId(13)]
		double WorkplacePensionQualEarnLETBiannually
		{
			[System.Runtime.InteropServices.DispId(13)]
			get;
			[System.Runtime.InteropServices.DispId(13)]
			set;
		}
		/// <summary>
		/// The UET set, ids 14 to 20, repeats the seven period suffixes of the LET set in the same
		/// order, so the id of a given period is always the LET id plus 7.
		/// </summary>
		[System.Runtime.InteropServices.DispId(14)]
		double WorkplacePensionQualEarnUETAnnually
		{
			[System.Runtime.InteropServices.DispId(14)]
			get;
			[System.Runtime.InteropServices.DispId(14)]
			set;
		}
		[System.Runtime.InteropServices.DispId(15)]
		double WorkplacePensionQualEarnUETWeekly
		{
			[System.Runtime.InteropServices.DispId(15)]
			get;
			[System.Runtime.InteropServices.DispId(15)]
			set;
		}
		[System.Runtime.InteropServices.DispId(16)]
		double WorkplacePensionQualEarnUETMonthly
		{
			[System.Runtime.InteropServices.DispId(16)]
			get;
			[System.Runtime.InteropServices.DispId(16)]
			set;
		}
		[System.Runtime.InteropServices.DispId(17)]
		double WorkplacePensionQualEarnUET2Weekly
		{
			[System.Runtime.InteropServices.DispId(17)]
			get;
			[System.Runtime.InteropServices.DispId(17)]
			set;
		}
		[System.Runtime.InteropServices.DispId(18)]
		double WorkplacePensionQualEarnUET4Weekly
		{
			[System.Runtime.InteropServices.DispId(18)]
			get;
			[System.Runtime.InteropServices.DispId(18)]
			set;
		}
		[System.Runtime.InteropServices.DispId(19)]
		double WorkplacePensionQualEarnUETQuarterly
		{
			[System.Runtime.InteropServices.DispId(19)]
			get;
			[System.Runtime.InteropServices.DispId(19)]
			set;
		}
		[System.Runtime.InteropServices.DispId(20)]
		double WorkplacePensionQualEarnUETBiannually
		{
			[System.Runtime.InteropServices.DispId(20)]
			get;
			[System.Runtime.InteropServices.DispId(20)]
			set;
		}
		/// <summary>
		/// The AutoEnroleTrigger set, ids 21 to 27, follows the same seven-suffix order again. The
		/// LET, UET and trigger values for one period therefore sit exactly 7 ids apart; for
		/// example, the weekly members are ids 8, 15 and 22.
		/// </summary>
		[System.Runtime.InteropServices.DispId(21)]
		double WorkplacePensionAutoEnroleTriggerAnnually
		{
			[System.Runtime.InteropServices.DispId(21)]
			get;
			[System.Runtime.InteropServices.DispId(21)]
			set;
		}
		[System.Runtime.InteropServices.DispId(22)]
		double WorkplacePensionAutoEnroleTriggerWeekly
		{
			[System.Runtime.InteropServices.DispId(22)]
			get;
			[System.Runtime.InteropServices.DispId(22)]
			set;
		}
		[System.Runtime.InteropServices.DispId(23)]
		double WorkplacePensionAutoEnroleTriggerMonthly
		{
			[System.Runtime.InteropServices.DispId(23)]
			get;
			[System.Runtime.InteropServices.DispId(23)]
			set;
		}
		[System.Runtime.InteropServices.DispId(24)]
		double WorkplacePensionAutoEnroleTrigger2Weekly
		{
			[System.Runtime.InteropServices.DispId(24)]
			get;
			[System.Runtime.InteropServices.DispId(24)]
			set;
		}
		[System.Runtime.InteropServices.DispId(25)]
		double WorkplacePensionAutoEnroleTrigger4Weekly
		{
			[System.Runtime.InteropServices.DispId(25)]
			get;
			[System.Runtime.InteropServices.DispId(25)]
			set;
		}
		[System.Runtime.InteropServices.DispId(26)]
		double WorkplacePensionAutoEnroleTriggerQuarterly
		{
			[System.Runtime.InteropServices.DispId(26)]
			get;
			[System.Runtime.InteropServices.DispId(26)]
			set;
		}
		[System.Runtime.InteropServices.DispId(27)]
		double WorkplacePensionAutoEnroleTriggerBiannually
		{
			[System.Runtime.InteropServices.DispId(27)]
			get;
			[System.Runtime.InteropServices.DispId(27)]
			set;
		}
		/// <summary>
		/// String members marshal as BSTR. By Automation convention a null BSTR means the same as
		/// an empty string, so a COM client cannot tell a .NET null from "" in any string property.
		/// </summary>
		[System.Runtime.InteropServices.DispId(28)]
		string PIN
		{
			[System.Runtime.InteropServices.DispId(28)]
			get;
			[System.Runtime.InteropServices.DispId(28)]
			set;
		}
		/// <summary>
		/// A 16-bit signed value in the range -32,768 to 32,767, so a four-digit year fits. A
		/// client that assigns a larger number gets an overflow during coercion.
		/// ValidNICodeForContractedOutFlag takes its year as an int, so a short value widens into
		/// it without loss.
		/// </summary>
		[System.Runtime.InteropServices.DispId(29)]
		short TaxYear
		{
			[System.Runtime.InteropServices.DispId(29)]
			get;
			[System.Runtime.InteropServices.DispId(29)]
			set;
		}
		/// <summary>
		/// Frequency appears as a string here, as a 64-bit long in AEPayFrequency, and as a string
		/// again in the vstrPayFrequency parameters of NET2GROSS and SetNIGrossPayForTableMethod;
		/// the interface performs no conversion between these forms.
		/// </summary>
		[System.Runtime.InteropServices.DispId(30)]
		string PayFreq
		{
			[System.Runtime.InteropServices.DispId(30)]
			get;
			[System.Runtime.InteropServices.DispId(30)]
			set;
		}
		/// <summary>
		/// The interface also declares NISingleWeekCalc at id 296. The two names resolve to
		/// different DispIds, so a client that looks up either name reaches a separate dispatch
		/// member.
		/// </summary>
		[System.Runtime.InteropServices.DispId(31)]
		bool mblnNISingleWeekCalc
		{
			[System.Runtime.InteropServices.DispId(31)]
			get;
			[System.Runtime.InteropServices.DispId(31)]
			set;
		}
		/// <summary>
		/// A 16-bit value at id 32. The interface does not link it to Message, the string member at
		/// id 295.
		/// </summary>
		[System.Runtime.InteropServices.DispId(32)]
		short PAYErr
		{
			[System.Runtime.InteropServices.DispId(32)]
			get;
			[System.Runtime.InteropServices.DispId(32)]
			set;
		}
		/// <summary>
		/// Both TaxCode and EmergencyTaxCode (id 94) are free-form BSTRs. The interface gives them
		/// no format or length limit, so any checking of their text happens in the code that reads
		/// them.
		/// </summary>
		[System.Runtime.InteropServices.DispId(33)]
		string TaxCode
		{
			[System.Runtime.InteropServices.DispId(33)]
			get;
			[System.Runtime.InteropServices.DispId(33)]
			set;
		}
		/// <summary>
		/// TaxBasis and TaxWM are shorts, so each crosses as VT_I2 and is limited to -32,768 to
		/// 32,767.
		/// </summary>
		[System.Runtime.InteropServices.DispId(34)]
		short TaxBasis
		{
			[System.Runtime.InteropServices.DispId(34)]
			get;
			[System.Runtime.InteropServices.DispId(34)]
			set;
		}
		[System.Runtime.InteropServices.DispId(35)]
		short TaxWM
		{
			[System.Runtime.InteropServices.DispId(35)]
			get;
			[System.Runtime.InteropServices.DispId(35)]
			set;
		}
		/// <summary>
		/// PayDate is a short, not a date type, so it crosses as VT_I2 rather than VT_DATE. Any
		/// calendar meaning is an encoding agreed between the caller and the implementation;
		/// DirDate at id 172 is typed the same way.
		/// </summary>
		[System.Runtime.InteropServices.DispId(36)]
		short PayDate
		{
			[System.Runtime.InteropServices.DispId(36)]
			get;
			[System.Runtime.InteropServices.DispId(36)]
			set;
		}
		/// <summary>
		/// Currency marshalling sends the value as a 64-bit integer of ten-thousandths, so 12.50
		/// crosses as 125000. Digits past the fourth decimal place are not carried, and a decimal
		/// outside about ±922,337,203,685,477.58 cannot be converted and raises an
		/// OverflowException.
		/// </summary>
		[System.Runtime.InteropServices.DispId(37)]
		decimal BasicPay
		{
			[System.Runtime.InteropServices.DispId(37)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(37)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// PayTaxNIC, PayTaxNoNIC, PayNoTaxNIC and PayNoTaxNoNIC, at ids 38 and 40 to 42, cover
		/// each combination of the Tax/NoTax and NIC/NoNIC suffixes. The Ded members at ids 52 to
		/// 55 repeat the same four combinations in the same order.
		/// </summary>
		[System.Runtime.InteropServices.DispId(38)]
		decimal PayTaxNIC
		{
			[System.Runtime.InteropServices.DispId(38)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(38)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// Although it sits beside PayTaxNIC, this member is a string, so it crosses as a BSTR with
		/// no Currency scaling, and the interface imposes no numeric format on its text.
		/// </summary>
		[System.Runtime.InteropServices.DispId(39)]
		string PayTaxNIC_VB6
		{
			[System.Runtime.InteropServices.DispId(39)]
			get;
			[System.Runtime.InteropServices.DispId(39)]
			set;
		}
		[System.Runtime.InteropServices.DispId(40)]
		decimal PayTaxNoNIC
		{
			[System.Runtime.InteropServices.DispId(40)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(40)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(41)]
		decimal PayNoTaxNIC
		{
			[System.Runtime.InteropServices.DispId(41)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(41)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(42)]
		decimal PayNoTaxNoNIC
		{
			[System.Runtime.InteropServices.DispId(42)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(42)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// EePens1 to EePens4 (ids 43 to 45 and 48) and ErPens1 to ErPens3 (ids 49 to 51) are all
		/// Currency. The Ee side has a fourth member that the Er side lacks.
		/// </summary>
		[System.Runtime.InteropServices.DispId(43)]
		decimal EePens1
		{
			[System.Runtime.InteropServices.DispId(43)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(43)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(44)]
		decimal EePens2
		{
			[System.Runtime.InteropServices.DispId(44)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(44)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(45)]
		decimal EePens3
		{
			[System.Runtime.InteropServices.DispId(45)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(45)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// Unlike the EePens amounts around it, this is a double with no Currency attribute, so it
		/// carries a binary floating-point value rather than a value scaled to four decimal places.
		/// EePens3GovPenContribution at id 47 is typed the same way.
		/// </summary>
		[System.Runtime.InteropServices.DispId(46)]
		double AVCGovPenContribution
		{
			[System.Runtime.InteropServices.DispId(46)]
			get;
			[System.Runtime.InteropServices.DispId(46)]
			set;
		}
		[System.Runtime.InteropServices.DispId(47)]
		double EePens3GovPenContribution
		{
			[System.Runtime.InteropServices.DispId(47)]
			get;
			[System.Runtime.InteropServices.DispId(47)]
			set;
		}
		[System.Runtime.InteropServices.DispId(48)]
		decimal EePens4
		{
			[System.Runtime.InteropServices.DispId(48)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(48)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(49)]
		decimal ErPens1
		{
			[System.Runtime.InteropServices.DispId(49)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(49)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(50)]
		decimal ErPens2
		{
			[System.Runtime.InteropServices.DispId(50)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(50)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(51)]
		decimal ErPens3
		{
			[System.Runtime.InteropServices.DispId(51)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(51)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// The Ded members mirror the Pay grid above, and like it they marshal as Currency in both
		/// directions.
		/// </summary>
		[System.Runtime.InteropServices.DispId(52)]
		decimal DedTaxNIC
		{
			[System.Runtime.InteropServices.DispId(52)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(52)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(53)]
		decimal DedTaxNoNIC
		{
			[System.Runtime.InteropServices.DispId(53)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(53)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(54)]
		decimal DedNoTaxNIC
		{
			[System.Runtime.InteropServices.DispId(54)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(54)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(55)]
		decimal DedNoTaxNoNIC
		{
			[System.Runtime.InteropServices.DispId(55)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(55)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// BFPayTD, BFTaxPaid and BFKTax have CF counterparts, CFPayTD (id 78), CFTaxPaid (id 89)
		/// and CFKTax (id 88), with the same Currency marshalling, so a value copied from one to
		/// the other keeps its four-place scale.
		/// </summary>
		[System.Runtime.InteropServices.DispId(56)]
		decimal BFPayTD
		{
			[System.Runtime.InteropServices.DispId(56)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(56)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(57)]
		decimal BFTaxPaid
		{
			[System.Runtime.InteropServices.DispId(57)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(57)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(58)]
		decimal BFTaxDue
		{
			[System.Runtime.InteropServices.DispId(58)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(58)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(59)]
		decimal BFKTax
		{
			[System.Runtime.InteropServices.DispId(59)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(59)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// ZeroRebate and RebLimit (id 102) are shorts rather than bools, so they can hold any
		/// value from -32,768 to 32,767, not just 0 and -1.
		/// </summary>
		[System.Runtime.InteropServices.DispId(60)]
		short ZeroRebate
		{
			[System.Runtime.InteropServices.DispId(60)]
			get;
			[System.Runtime.InteropServices.DispId(60)]
			set;
		}
		/// <summary>
		/// A double, as is its YTD companion at id 62. Both are stored separately, so the interface
		/// does not accumulate this value into the YTD figure.
		/// </summary>
		[System.Runtime.InteropServices.DispId(61)]
		double PayonOtherNICodeForDirector
		{
			[System.Runtime.InteropServices.DispId(61)]
			get;
			[System.Runtime.InteropServices.DispId(61)]
			set;
		}
		[System.Runtime.InteropServices.DispId(62)]
		double PayonOtherNICodeForDirectorYTD
		{
			[System.Runtime.InteropServices.DispId(62)]
			get;
			[System.Runtime.InteropServices.DispId(62)]
			set;
		}
		/// <summary>
		/// SecondDirectorNICode and DirectorWithMoreThan2NICodes are independent VARIANT_BOOLs.
		/// Both can be set at once, because nothing here makes them exclusive.
		/// </summary>
		[System.Runtime.InteropServices.DispId(63)]
		bool SecondDirectorNICode
		{
			[System.Runtime.InteropServices.DispId(63)]
			get;
			[System.Runtime.InteropServices.DispId(63)]
			set;
		}
		[System.Runtime.InteropServices.DispId(64)]
		bool DirectorWithMoreThan2NICodes
		{
			[System.Runtime.InteropServices.DispId(64)]
			get;
			[System.Runtime.InteropServices.DispId(64)]
			set;
		}
		/// <summary>
		/// The BF...Earn members from id 65 to id 77 are doubles, while the similarly named
		/// earnings members from id 176 to id 189 (UP2LELEarn onward) are Currency decimals.
		/// Copying between the two sets converts binary floating point to a four-place decimal, so
		/// 0.1 as a double arrives as 0.1000.
		/// </summary>
		[System.Runtime.InteropServices.DispId(65)]
		double BFUP2LELEarn
		{
			[System.Runtime.InteropServices.DispId(65)]
			get;
			[System.Runtime.InteropServices.DispId(65)]
			set;
		}
		[System.Runtime.InteropServices.DispId(66)]
		double BFLEL2ETEarn
		{
			[System.Runtime.InteropServices.DispId(66)]
			get;
			[System.Runtime.InteropServices.DispId(66)]
			set;
		}
		[System.Runtime.InteropServices.DispId(67)]
		double BFET2UELEarn
		{
			[System.Runtime.InteropServices.DispId(67)]
			get;
			[System.Runtime.InteropServices.DispId(67)]
			set;
		}
		[System.Runtime.InteropServices.DispId(68)]
		double BFET2UAPEarn
		{
			[System.Runtime.InteropServices.DispId(68)]
			get;
			[System.Runtime.InteropServices.DispId(68)]
			set;
		}
		[System.Runtime.InteropServices.DispId(69)]
		double BFUAP2UELEarn
		{
			[System.Runtime.InteropServices.DispId(69)]
			get;
			[System.Runtime.InteropServices.DispId(69)]
			set;
		}
		[System.Runtime.InteropServices.DispId(70)]
		double BFAboveUEL
		{
			[System.Runtime.InteropServices.DispId(70)]
			get;
			[System.Runtime.InteropServices.DispId(70)]
			set;
		}
		[System.Runtime.InteropServices.DispId(71)]
		double BFLEL2SecTEarn
		{
			[System.Runtime.InteropServices.DispId(71)]
			get;
			[System.Runtime.InteropServices.DispId(71)]
			set;
		}
		[System.Runtime.InteropServices.DispId(72)]
		double BFSecT2PriTEarn
		{
			[System.Runtime.InteropServices.DispId(72)]
			get;
			[System.Runtime.InteropServices.DispId(72)]
			set;
		}
		[System.Runtime.InteropServices.DispId(73)]
		double BFPriT2UAPEarn
		{
			[System.Runtime.InteropServices.DispId(73)]
			get;
			[System.Runtime.InteropServices.DispId(73)]
			set;
		}
		[System.Runtime.InteropServices.DispId(74)]
		double BFLEL2PriTEarn
		{
			[System.Runtime.InteropServices.DispId(74)]
			get;
			[System.Runtime.InteropServices.DispId(74)]
			set;
		}
		[System.Runtime.InteropServices.DispId(75)]
		double BFPriT2SecTEarn
		{
			[System.Runtime.InteropServices.DispId(75)]
			get;
			[System.Runtime.InteropServices.DispId(75)]
			set;
		}
		[System.Runtime.InteropServices.DispId(76)]
		double BFSecT2UAPEarn
		{
			[System.Runtime.InteropServices.DispId(76)]
			get;
			[System.Runtime.InteropServices.DispId(76)]
			set;
		}
		[System.Runtime.InteropServices.DispId(77)]
		double BFSecT2UELEarn
		{
			[System.Runtime.InteropServices.DispId(77)]
			get;
			[System.Runtime.InteropServices.DispId(77)]
			set;
		}
		[System.Runtime.InteropServices.DispId(78)]
		decimal CFPayTD
		{
			[System.Runtime.InteropServices.DispId(78)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(78)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// FreePayTD, AddPayTD, TaxPayTD and TaxDueTD are all Currency and read-write, so a client
		/// can both seed and read them through the same ids, 79 to 82.
		/// </summary>
		[System.Runtime.InteropServices.DispId(79)]
		decimal FreePayTD
		{
			[System.Runtime.InteropServices.DispId(79)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(79)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(80)]
		decimal AddPayTD
		{
			[System.Runtime.InteropServices.DispId(80)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(80)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(81)]
		decimal TaxPayTD
		{
			[System.Runtime.InteropServices.DispId(81)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(81)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(82)]
		decimal TaxDueTD
		{
			[System.Runtime.InteropServices.DispId(82)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(82)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// KTaxDue and KRegLimit are Currency values at ids 83 and 84; as decimals they keep exact
		/// four-place amounts with no binary rounding.
		/// </summary>
		[System.Runtime.InteropServices.DispId(83)]
		decimal KTaxDue
		{
			[System.Runtime.InteropServices.DispId(83)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(83)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(84)]
		decimal KRegLimit
		{
			[System.Runtime.InteropServices.DispId(84)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(84)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// TaxTP, SRITTaxTP and RestOfUKTaxTP are scalar Currency properties. The per-index
		/// breakdowns are the separate indexed members SRITTaxSplit (id 92) and RestOfUKTaxSplit
		/// (id 93).
		/// </summary>
		[System.Runtime.InteropServices.DispId(85)]
		decimal TaxTP
		{
			[System.Runtime.InteropServices.DispId(85)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(85)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(86)]
		decimal SRITTaxTP
		{
			[System.Runtime.InteropServices.DispId(86)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(86)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(87)]
		decimal RestOfUKTaxTP
		{
			[System.Runtime.InteropServices.DispId(87)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(87)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(88)]
		decimal CFKTax
		{
			[System.Runtime.InteropServices.DispId(88)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(88)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(89)]
		decimal CFTaxPaid
		{
			[System.Runtime.InteropServices.DispId(89)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(89)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(90)]
		decimal RebateHeld
		{
			[System.Runtime.InteropServices.DispId(90)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(90)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// SpecialName with the get_/set_ prefixes and a shared DispId makes this pair one indexed
		/// property, SRITTaxSplit(intIndex), for COM clients, since C# cannot declare a named
		/// indexed property. The interface sets no bounds on intIndex; which indexes are valid
		/// depends on the implementation.
		/// </summary>
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(92)]
		decimal get_SRITTaxSplit(int intIndex);
		/// <summary>
		/// For a property-put, the value must come last after the index, as COM expects. Here it
		/// carries the Currency attribute, so it is scaled to ten-thousandths like the scalar
		/// decimal properties.
		/// </summary>
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(92)]
		void set_SRITTaxSplit(int intIndex, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal Value);
		/// <summary>
		/// RestOfUKTaxSplit has the same shape as SRITTaxSplit, one int index and a decimal value,
		/// but its own DispId, 93.
		/// </summary>
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(93)]
		decimal get_RestOfUKTaxSplit(int intIndex);
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(93)]
		void set_RestOfUKTaxSplit(int intIndex, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal Value);
		[System.Runtime.InteropServices.DispId(94)]
		string EmergencyTaxCode
		{
			[System.Runtime.InteropServices.DispId(94)]
			get;
			[System.Runtime.InteropServices.DispId(94)]
			set;
		}
		/// <summary>
		/// An indexed int property, so each band crosses as a 32-bit VT_I4 and holds up to about
		/// ±2.1 billion. The rate members that follow use the same single-index shape but hold
		/// doubles.
		/// </summary>
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(95)]
		int get_TaxBand(int intIndex);
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(95)]
		void set_TaxBand(int intIndex, int Value);
		/// <summary>
		/// TaxRate, STaxRate, SRITRate and RestOfUKRate, at ids 96 to 99, are four separate indexed
		/// double tables. Setting an index in one does not affect the same index in another.
		/// </summary>
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(96)]
		double get_TaxRate(int intIndex);
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(96)]
		void set_TaxRate(int intIndex, double Value);
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(97)]
		double get_STaxRate(int intIndex);
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(97)]
		void set_STaxRate(int intIndex, double Value);
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(98)]
		double get_SRITRate(int intIndex);
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(98)]
		void set_SRITRate(int intIndex, double Value);
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(99)]
		double get_RestOfUKRate(int intIndex);
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(99)]
		void set_RestOfUKRate(int intIndex, double Value);
		[System.Runtime.InteropServices.DispId(100)]
		short Gpointer
		{
			[System.Runtime.InteropServices.DispId(100)]
			get;
			[System.Runtime.InteropServices.DispId(100)]
			set;
		}
		/// <summary>
		/// MaxRate is a scalar double, separate from the indexed rate tables above.
		/// </summary>
		[System.Runtime.InteropServices.DispId(101)]
		double MaxRate
		{
			[System.Runtime.InteropServices.DispId(101)]
			get;
			[System.Runtime.InteropServices.DispId(101)]
			set;
		}
		[System.Runtime.InteropServices.DispId(102)]
		short RebLimit
		{
			[System.Runtime.InteropServices.DispId(102)]
			get;
			[System.Runtime.InteropServices.DispId(102)]
			set;
		}
		/// <summary>
		/// SCRate and SCIRate are doubles at ids 103 and 104, with ordinary binary floating-point
		/// precision.
		/// </summary>
		[System.Runtime.InteropServices.DispId(103)]
		double SCRate
		{
			[System.Runtime.InteropServices.DispId(103)]
			get;
			[System.Runtime.InteropServices.DispId(103)]
			set;
		}
		[System.Runtime.InteropServices.DispId(104)]
		double SCIRate
		{
			[System.Runtime.InteropServices.DispId(104)]
			get;
			[System.Runtime.InteropServices.DispId(104)]
			set;
		}
		/// <summary>
		/// PensPay, PensPay2 and PensPay3 are Currency decimals, while EePensPay1 to 4 and
		/// ErPensPay1 to 3 (ids 155 to 161) are doubles. Similar names do not imply the same
		/// representation.
		/// </summary>
		[System.Runtime.InteropServices.DispId(105)]
		decimal PensPay
		{
			[System.Runtime.InteropServices.DispId(105)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(105)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(106)]
		decimal PensPay2
		{
			[System.Runtime.InteropServices.DispId(106)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(106)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(107)]
		decimal PensPay3
		{
			[System.Runtime.InteropServices.DispId(107)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(107)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// PensWks is a short, so it crosses as VT_I2.
		/// </summary>
		[System.Runtime.InteropServices.DispId(108)]
		short PensWks
		{
			[System.Runtime.InteropServices.DispId(108)]
			get;
			[System.Runtime.InteropServices.DispId(108)]
			set;
		}
		/// <summary>
		/// Only scheme 1 has the EeLimits, ErLimits and ErPays members (ids 114 to 116). Schemes 2
		/// and 3 expose a scheme string, Ee and Er contributions and Ee and Er percentages, and
		/// scheme 4 exposes only EeCont and EePerc.
		/// </summary>
		[System.Runtime.InteropServices.DispId(109)]
		string Pens1Scheme
		{
			[System.Runtime.InteropServices.DispId(109)]
			get;
			[System.Runtime.InteropServices.DispId(109)]
			set;
		}
		[System.Runtime.InteropServices.DispId(110)]
		decimal Pens1EeCont
		{
			[System.Runtime.InteropServices.DispId(110)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(110)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// Every PensNEePerc and PensNErPerc member is a short, so only whole numbers cross; 2.5
		/// cannot be stored, and coercion from a double rounds it to an integer. PensionCalculation
		/// takes its percentages as doubles, so fractional percentages pass through that call but
		/// not through these properties.
		/// </summary>
		[System.Runtime.InteropServices.DispId(111)]
		short Pens1EePerc
		{
			[System.Runtime.InteropServices.DispId(111)]
			get;
			[System.Runtime.InteropServices.DispId(111)]
			set;
		}
		[System.Runtime.InteropServices.DispId(112)]
		decimal Pens1ErCont
		{
			[System.Runtime.InteropServices.DispId(112)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(112)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(113)]
		short Pens1ErPerc
		{
			[System.Runtime.InteropServices.DispId(113)]
			get;
			[System.Runtime.InteropServices.DispId(113)]
			set;
		}
		/// <summary>
		/// Pens1EeLimits, Pens1ErLimits and Pens1ErPays are shorts rather than bools, so they can
		/// carry more than two states.
		/// </summary>
		[System.Runtime.InteropServices.DispId(114)]
		short Pens1EeLimits
		{
			[System.Runtime.InteropServices.DispId(114)]
			get;
			[System.Runtime.InteropServices.DispId(114)]
			set;
		}
		[System.Runtime.InteropServices.DispId(115)]
		short Pens1ErLimits
		{
			[System.Runtime.InteropServices.DispId(115)]
			get;
			[System.Runtime.InteropServices.DispId(115)]
			set;
		}
		[System.Runtime.InteropServices.DispId(116)]
		short Pens1ErPays
		{
			[System.Runtime.InteropServices.DispId(116)]
			get;
			[System.Runtime.InteropServices.DispId(116)]
			set;
		}
		/// <summary>
		/// Scheme 2 members run from id 117 to id 121 in Scheme, EeCont, EePerc, ErCont, ErPerc
		/// order.
		/// </summary>
		[System.Runtime.InteropServices.DispId(117)]
		string Pens2Scheme
		{
			[System.Runtime.InteropServices.DispId(117)]
			get;
			[System.Runtime.InteropServices.DispId(117)]
			set;
		}
		[System.Runtime.InteropServices.DispId(118)]
		decimal Pens2EeCont
		{
			[System.Runtime.InteropServices.DispId(118)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(118)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(119)]
		short Pens2EePerc
		{
			[System.Runtime.InteropServices.DispId(119)]
			get;
			[System.Runtime.InteropServices.DispId(119)]
			set;
		}
		[System.Runtime.InteropServices.DispId(120)]
		decimal Pens2ErCont
		{
			[System.Runtime.InteropServices.DispId(120)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(120)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(121)]
		short Pens2ErPerc
		{
			[System.Runtime.InteropServices.DispId(121)]
			get;
			[System.Runtime.InteropServices.DispId(121)]
			set;
		}
		/// <summary>
		/// Scheme 3 starts at id 122. Its EePerc and Er members come after the scheme 4 members, at
		/// ids 126 to 128.
		/// </summary>
		[System.Runtime.InteropServices.DispId(122)]
		string Pens3Scheme
		{
			[System.Runtime.InteropServices.DispId(122)]
			get;
			[System.Runtime.InteropServices.DispId(122)]
			set;
		}
		[System.Runtime.InteropServices.DispId(123)]
		decimal Pens3EeCont
		{
			[System.Runtime.InteropServices.DispId(123)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(123)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// The Pens4 members (ids 124 and 125) are declared between Pens3EeCont and Pens3EePerc,
		/// and the ids follow declaration order. Clients bind to these ids, not to any grouping, so
		/// moving declarations to tidy them would not change behaviour as long as each keeps its
		/// DispId.
		/// </summary>
		[System.Runtime.InteropServices.DispId(124)]
		decimal Pens4EeCont
		{
			[System.Runtime.InteropServices.DispId(124)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(124)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(125)]
		short Pens4EePerc
		{
			[System.Runtime.InteropServices.DispId(125)]
			get;
			[System.Runtime.InteropServices.DispId(125)]
			set;
		}
		[System.Runtime.InteropServices.DispId(126)]
		short Pens3EePerc
		{
			[System.Runtime.InteropServices.DispId(126)]
			get;
			[System.Runtime.InteropServices.DispId(126)]
			set;
		}
		[System.Runtime.InteropServices.DispId(127)]
		decimal Pens3ErCont
		{
			[System.Runtime.InteropServices.DispId(127)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(127)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(128)]
		short Pens3ErPerc
		{
			[System.Runtime.InteropServices.DispId(128)]
			get;
			[System.Runtime.InteropServices.DispId(128)]
			set;
		}
		/// <summary>
		/// For each scheme suffix 1 to 3 there is the same set of six flags: Ee and Er
		/// GrossLessBasicRateTax, CalcBetweenLELandUAP and CalcBetweenLELandUEL. Their names match
		/// the six bool parameters at the end of PensionCalculation.
		/// </summary>
		[System.Runtime.InteropServices.DispId(129)]
		bool EeGrossLessBasicRateTax1
		{
			[System.Runtime.InteropServices.DispId(129)]
			get;
			[System.Runtime.InteropServices.DispId(129)]
			set;
		}
		[System.Runtime.InteropServices.DispId(130)]
		bool ErGrossLessBasicRateTax1
		{
			[System.Runtime.InteropServices.DispId(130)]
			get;
			[System.Runtime.InteropServices.DispId(130)]
			set;
		}
		/// <summary>
		/// CalcBetweenLELandUAP and CalcBetweenLELandUEL are independent flags, so a client can set
		/// both true for the same scheme. The interface does not make them exclusive.
		/// </summary>
		[System.Runtime.InteropServices.DispId(131)]
		bool EeCalcBetweenLELandUAP1
		{
			[System.Runtime.InteropServices.DispId(131)]
			get;
			[System.Runtime.InteropServices.DispId(131)]
			set;
		}
		[System.Runtime.InteropServices.DispId(132)]
		bool ErCalcBetweenLELandUAP1
		{
			[System.Runtime.InteropServices.DispId(132)]
			get;
			[System.Runtime.InteropServices.DispId(132)]
			set;
		}
		[System.Runtime.InteropServices.DispId(133)]
		bool EeCalcBetweenLELandUEL1
		{
			[System.Runtime.InteropServices.DispId(133)]
			get;
			[System.Runtime.InteropServices.DispId(133)]
			set;
		}
		[System.Runtime.InteropServices.DispId(134)]
		bool ErCalcBetweenLELandUEL1
		{
			[System.Runtime.InteropServices.DispId(134)]
			get;
			[System.Runtime.InteropServices.DispId(134)]
			set;
		}
		[System.Runtime.InteropServices.DispId(135)]
		bool EeGrossLessBasicRateTax2
		{
			[System.Runtime.InteropServices.DispId(135)]
			get;
			[System.Runtime.InteropServices.DispId(135)]
			set;
		}
		[System.Runtime.InteropServices.DispId(136)]
		bool ErGrossLessBasicRateTax2
		{
			[System.Runtime.InteropServices.DispId(136)]
			get;
			[System.Runtime.InteropServices.DispId(136)]
			set;
		}
		[System.Runtime.InteropServices.DispId(137)]
		bool EeCalcBetweenLELandUAP2
		{
			[System.Runtime.InteropServices.DispId(137)]
			get;
			[System.Runtime.InteropServices.DispId(137)]
			set;
		}
		[System.Runtime.InteropServices.DispId(138)]
		bool ErCalcBetweenLELandUAP2
		{
			[System.Runtime.InteropServices.DispId(138)]
			get;
			[System.Runtime.InteropServices.DispId(138)]
			set;
		}
		[System.Runtime.InteropServices.DispId(139)]
		bool EeCalcBetweenLELandUEL2
		{
			[System.Runtime.InteropServices.DispId(139)]
			get;
			[System.Runtime.InteropServices.DispId(139)]
			set;
		}
		[System.Runtime.InteropServices.DispId(140)]
		bool ErCalcBetweenLELandUEL2
		{
			[System.Runtime.InteropServices.DispId(140)]
			get;
			[System.Runtime.InteropServices.DispId(140)]
			set;
		}
		/// <summary>
		/// The AELowerAndUpper flags exist only for scheme 3, and their prefixes are upper-case EE
		/// and ER. COM name lookup through IDispatch is case-insensitive, but DispIds 141 and 142
		/// are the stable way to reach them.
		/// </summary>
		[System.Runtime.InteropServices.DispId(141)]
		bool EECalcAELowerAndUpper3
		{
			[System.Runtime.InteropServices.DispId(141)]
			get;
			[System.Runtime.InteropServices.DispId(141)]
			set;
		}
		[System.Runtime.InteropServices.DispId(142)]
		bool ERCalcAELowerAndUpper3
		{
			[System.Runtime.InteropServices.DispId(142)]
			get;
			[System.Runtime.InteropServices.DispId(142)]
			set;
		}
		[System.Runtime.InteropServices.DispId(143)]
		bool EeGrossLessBasicRateTax3
		{
			[System.Runtime.InteropServices.DispId(143)]
			get;
			[System.Runtime.InteropServices.DispId(143)]
			set;
		}
		[System.Runtime.InteropServices.DispId(144)]
		bool ErGrossLessBasicRateTax3
		{
			[System.Runtime.InteropServices.DispId(144)]
			get;
			[System.Runtime.InteropServices.DispId(144)]
			set;
		}
		[System.Runtime.InteropServices.DispId(145)]
		bool EeCalcBetweenLELandUAP3
		{
			[System.Runtime.InteropServices.DispId(145)]
			get;
			[System.Runtime.InteropServices.DispId(145)]
			set;
		}
		[System.Runtime.InteropServices.DispId(146)]
		bool ErCalcBetweenLELandUAP3
		{
			[System.Runtime.InteropServices.DispId(146)]
			get;
			[System.Runtime.InteropServices.DispId(146)]
			set;
		}
		[System.Runtime.InteropServices.DispId(147)]
		bool EeCalcBetweenLELandUEL3
		{
			[System.Runtime.InteropServices.DispId(147)]
			get;
			[System.Runtime.InteropServices.DispId(147)]
			set;
		}
		[System.Runtime.InteropServices.DispId(148)]
		bool ErCalcBetweenLELandUEL3
		{
			[System.Runtime.InteropServices.DispId(148)]
			get;
			[System.Runtime.InteropServices.DispId(148)]
			set;
		}
		/// <summary>
		/// The CalcAboveLEL flags, ids 149 to 154, run Ee then Er for schemes 1, 2 and 3 in turn.
		/// </summary>
		[System.Runtime.InteropServices.DispId(149)]
		bool EeCalcAboveLEL1
		{
			[System.Runtime.InteropServices.DispId(149)]
			get;
			[System.Runtime.InteropServices.DispId(149)]
			set;
		}
		[System.Runtime.InteropServices.DispId(150)]
		bool ErCalcAboveLEL1
		{
			[System.Runtime.InteropServices.DispId(150)]
			get;
			[System.Runtime.InteropServices.DispId(150)]
			set;
		}
		[System.Runtime.InteropServices.DispId(151)]
		bool EeCalcAboveLEL2
		{
			[System.Runtime.InteropServices.DispId(151)]
			get;
			[System.Runtime.InteropServices.DispId(151)]
			set;
		}
		[System.Runtime.InteropServices.DispId(152)]
		bool ErCalcAboveLEL2
		{
			[System.Runtime.InteropServices.DispId(152)]
			get;
			[System.Runtime.InteropServices.DispId(152)]
			set;
		}
		[System.Runtime.InteropServices.DispId(153)]
		bool EeCalcAboveLEL3
		{
			[System.Runtime.InteropServices.DispId(153)]
			get;
			[System.Runtime.InteropServices.DispId(153)]
			set;
		}
		[System.Runtime.InteropServices.DispId(154)]
		bool ErCalcAboveLEL3
		{
			[System.Runtime.InteropServices.DispId(154)]
			get;
			[System.Runtime.InteropServices.DispId(154)]
			set;
		}
		/// <summary>
		/// Ee has four PensPay doubles and Er has three, matching the EePens1 to 4 and ErPens1 to 3
		/// Currency amounts near the top of the interface.
		/// </summary>
		[System.Runtime.InteropServices.DispId(155)]
		double EePensPay1
		{
			[System.Runtime.InteropServices.DispId(155)]
			get;
			[System.Runtime.InteropServices.DispId(155)]
			set;
		}
		[System.Runtime.InteropServices.DispId(156)]
		double ErPensPay1
		{
			[System.Runtime.InteropServices.DispId(156)]
			get;
			[System.Runtime.InteropServices.DispId(156)]
			set;
		}
		[System.Runtime.InteropServices.DispId(157)]
		double EePensPay2
		{
			[System.Runtime.InteropServices.DispId(157)]
			get;
			[System.Runtime.InteropServices.DispId(157)]
			set;
		}
		[System.Runtime.InteropServices.DispId(158)]
		double ErPensPay2
		{
			[System.Runtime.InteropServices.DispId(158)]
			get;
			[System.Runtime.InteropServices.DispId(158)]
			set;
		}
		[System.Runtime.InteropServices.DispId(159)]
		double EePensPay3
		{
			[System.Runtime.InteropServices.DispId(159)]
			get;
			[System.Runtime.InteropServices.DispId(159)]
			set;
		}
		[System.Runtime.InteropServices.DispId(160)]
		double ErPensPay3
		{
			[System.Runtime.InteropServices.DispId(160)]
			get;
			[System.Runtime.InteropServices.DispId(160)]
			set;
		}
		[System.Runtime.InteropServices.DispId(161)]
		double EePensPay4
		{
			[System.Runtime.InteropServices.DispId(161)]
			get;
			[System.Runtime.InteropServices.DispId(161)]
			set;
		}
		/// <summary>
		/// A scheme-3-only flag; schemes 1, 2 and 4 have no counterpart here.
		/// </summary>
		[System.Runtime.InteropServices.DispId(162)]
		bool NetPayArrangementPens3
		{
			[System.Runtime.InteropServices.DispId(162)]
			get;
			[System.Runtime.InteropServices.DispId(162)]
			set;
		}
		/// <summary>
		/// CompanySchemeType is a 32-bit int.
		/// </summary>
		[System.Runtime.InteropServices.DispId(163)]
		int CompanySchemeType
		{
			[System.Runtime.InteropServices.DispId(163)]
			get;
			[System.Runtime.InteropServices.DispId(163)]
			set;
		}
		/// <summary>
		/// EeRebate and ErRebate are Currency, as are the NIEeRebate and NIErRebate members (ids
		/// 199 and 201). Each pair is stored separately.
		/// </summary>
		[System.Runtime.InteropServices.DispId(164)]
		decimal EeRebate
		{
			[System.Runtime.InteropServices.DispId(164)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(164)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(165)]
		decimal ErRebate
		{
			[System.Runtime.InteropServices.DispId(165)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(165)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// NICalc and NICode are BSTRs. NICodeRank and ValidNICodeForContractedOutFlag take their
		/// code as a string argument rather than reading a property, so callers pass the code
		/// explicitly.
		/// </summary>
		[System.Runtime.InteropServices.DispId(166)]
		string NICalc
		{
			[System.Runtime.InteropServices.DispId(166)]
			get;
			[System.Runtime.InteropServices.DispId(166)]
			set;
		}
		[System.Runtime.InteropServices.DispId(167)]
		string NICode
		{
			[System.Runtime.InteropServices.DispId(167)]
			get;
			[System.Runtime.InteropServices.DispId(167)]
			set;
		}
		/// <summary>
		/// NIContOut is a short, while ValidNICodeForContractedOutFlag takes its contracted-out
		/// input as a bool. A caller moving a value between them converts it, with VARIANT_BOOL
		/// true being -1.
		/// </summary>
		[System.Runtime.InteropServices.DispId(168)]
		short NIContOut
		{
			[System.Runtime.InteropServices.DispId(168)]
			get;
			[System.Runtime.InteropServices.DispId(168)]
			set;
		}
		/// <summary>
		/// APP is a short, while NICodeRank's vblnAPP parameter is a bool that defaults to true, so
		/// the two are separate inputs of different types.
		/// </summary>
		[System.Runtime.InteropServices.DispId(169)]
		short APP
		{
			[System.Runtime.InteropServices.DispId(169)]
			get;
			[System.Runtime.InteropServices.DispId(169)]
			set;
		}
		/// <summary>
		/// PayWks is a short (VT_I2).
		/// </summary>
		[System.Runtime.InteropServices.DispId(170)]
		short PayWks
		{
			[System.Runtime.InteropServices.DispId(170)]
			get;
			[System.Runtime.InteropServices.DispId(170)]
			set;
		}
		/// <summary>
		/// Director is a short rather than a bool, so any nonzero value, not only -1, can be stored
		/// and read back unchanged.
		/// </summary>
		[System.Runtime.InteropServices.DispId(171)]
		short Director
		{
			[System.Runtime.InteropServices.DispId(171)]
			get;
			[System.Runtime.InteropServices.DispId(171)]
			set;
		}
		[System.Runtime.InteropServices.DispId(172)]
		short DirDate
		{
			[System.Runtime.InteropServices.DispId(172)]
			get;
			[System.Runtime.InteropServices.DispId(172)]
			set;
		}
		/// <summary>
		/// BFNIPayTD and BFNIEE are Currency, unlike the BF...Earn doubles declared earlier.
		/// </summary>
		[System.Runtime.InteropServices.DispId(173)]
		decimal BFNIPayTD
		{
			[System.Runtime.InteropServices.DispId(173)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(173)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(174)]
		decimal BFNIEE
		{
			[System.Runtime.InteropServices.DispId(174)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(174)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// SLoanInd is a short, StudentLoanPlanType (id 268) is an int, and SLoanDedn (id 208) is
		/// Currency; these are three separate members with no link between them in the interface.
		/// </summary>
		[System.Runtime.InteropServices.DispId(175)]
		short SLoanInd
		{
			[System.Runtime.InteropServices.DispId(175)]
			get;
			[System.Runtime.InteropServices.DispId(175)]
			set;
		}
		/// <summary>
		/// The earnings-slice members from UP2LELEarn (id 176) to AboveUEL (id 189) are all
		/// Currency. Each crosses as a scaled 64-bit integer, so 250.5 travels as 2505000.
		/// </summary>
		[System.Runtime.InteropServices.DispId(176)]
		decimal UP2LELEarn
		{
			[System.Runtime.InteropServices.DispId(176)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(176)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(177)]
		decimal LEL2EeTEarn
		{
			[System.Runtime.InteropServices.DispId(177)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(177)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(178)]
		decimal EeT2ErTEarn
		{
			[System.Runtime.InteropServices.DispId(178)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(178)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(179)]
		decimal ErT2UELEarn
		{
			[System.Runtime.InteropServices.DispId(179)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(179)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(180)]
		decimal ET2UAPEarn
		{
			[System.Runtime.InteropServices.DispId(180)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(180)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(181)]
		decimal UAP2UELEarn
		{
			[System.Runtime.InteropServices.DispId(181)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(181)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(182)]
		decimal LEL2SecTEarn
		{
			[System.Runtime.InteropServices.DispId(182)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(182)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(183)]
		decimal SecT2PriTEarn
		{
			[System.Runtime.InteropServices.DispId(183)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(183)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(184)]
		decimal PriT2UAPEarn
		{
			[System.Runtime.InteropServices.DispId(184)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(184)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(185)]
		decimal LEL2PriTEarn
		{
			[System.Runtime.InteropServices.DispId(185)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(185)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(186)]
		decimal PriT2SecTEarn
		{
			[System.Runtime.InteropServices.DispId(186)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(186)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(187)]
		decimal SecT2UAPEarn
		{
			[System.Runtime.InteropServices.DispId(187)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(187)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(188)]
		decimal SecT2UELEarn
		{
			[System.Runtime.InteropServices.DispId(188)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(188)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(189)]
		decimal AboveUEL
		{
			[System.Runtime.InteropServices.DispId(189)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(189)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// TotNI, NIEE, NIEENet, NIEEPaid, NIER and NIERNet are separate Currency properties. The
		/// interface does not derive totals from parts, so each is read back as stored.
		/// </summary>
		[System.Runtime.InteropServices.DispId(190)]
		decimal TotNI
		{
			[System.Runtime.InteropServices.DispId(190)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(190)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(191)]
		decimal NIEE
		{
			[System.Runtime.InteropServices.DispId(191)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(191)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(192)]
		decimal NIEENet
		{
			[System.Runtime.InteropServices.DispId(192)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(192)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(193)]
		decimal NIEEPaid
		{
			[System.Runtime.InteropServices.DispId(193)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(193)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(194)]
		decimal NIER
		{
			[System.Runtime.InteropServices.DispId(194)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(194)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(195)]
		decimal NIERNet
		{
			[System.Runtime.InteropServices.DispId(195)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(195)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(196)]
		decimal NIERAboveUEL
		{
			[System.Runtime.InteropServices.DispId(196)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(196)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(197)]
		decimal NIEEUptoUEL
		{
			[System.Runtime.InteropServices.DispId(197)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(197)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(198)]
		decimal NIEEAboveUEL
		{
			[System.Runtime.InteropServices.DispId(198)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(198)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(199)]
		decimal NIEeRebate
		{
			[System.Runtime.InteropServices.DispId(199)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(199)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// Each rebate has a BeforeAdjustment twin at the next id (200 follows 199, 202 follows
		/// 201), so a client can read both values separately.
		/// </summary>
		[System.Runtime.InteropServices.DispId(200)]
		decimal NIEeRebateBeforeAdjustment
		{
			[System.Runtime.InteropServices.DispId(200)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(200)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(201)]
		decimal NIErRebate
		{
			[System.Runtime.InteropServices.DispId(201)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(201)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(202)]
		decimal NIErRebateBeforeAdjustment
		{
			[System.Runtime.InteropServices.DispId(202)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(202)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(203)]
		decimal NIEEuptoUAP
		{
			[System.Runtime.InteropServices.DispId(203)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(203)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(204)]
		decimal NIEEUAPtoUEL
		{
			[System.Runtime.InteropServices.DispId(204)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(204)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(205)]
		decimal NIERuptoUAP
		{
			[System.Runtime.InteropServices.DispId(205)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(205)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(206)]
		decimal NIERUAPtoUEL
		{
			[System.Runtime.InteropServices.DispId(206)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(206)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// NIEeRebatePaidToEr is another independent Currency value.
		/// </summary>
		[System.Runtime.InteropServices.DispId(207)]
		decimal NIEeRebatePaidToEr
		{
			[System.Runtime.InteropServices.DispId(207)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(207)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(208)]
		decimal SLoanDedn
		{
			[System.Runtime.InteropServices.DispId(208)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(208)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// TableM and TableW are shorts, while the NICBandM and NICBandW tables hold ints.
		/// </summary>
		[System.Runtime.InteropServices.DispId(209)]
		short TableM
		{
			[System.Runtime.InteropServices.DispId(209)]
			get;
			[System.Runtime.InteropServices.DispId(209)]
			set;
		}
		[System.Runtime.InteropServices.DispId(210)]
		short TableW
		{
			[System.Runtime.InteropServices.DispId(210)]
			get;
			[System.Runtime.InteropServices.DispId(210)]
			set;
		}
		/// <summary>
		/// NICBandM, NICBandW and NICBandA (ids 211 to 213) are separate single-index int tables,
		/// each reached through its own get_/set_ pair.
		/// </summary>
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(211)]
		int get_NICBandM(int intIndex);
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(211)]
		void set_NICBandM(int intIndex, int Value);
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(212)]
		int get_NICBandW(int intIndex);
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(212)]
		void set_NICBandW(int intIndex, int Value);
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(213)]
		int get_NICBandA(int intIndex);
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(213)]
		void set_NICBandA(int intIndex, int Value);
		/// <summary>
		/// NICRates takes two indexes, so COM clients see it as a two-argument indexed property,
		/// NICRates(intIndex, intIndex2). Neither index has bounds at this level.
		/// </summary>
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(214)]
		double get_NICRates(int intIndex, int intIndex2);
		/// <summary>
		/// The value comes after both indexes, as COM requires for a property-put with several
		/// arguments.
		/// </summary>
		[System.Runtime.CompilerServices.SpecialName]
		[System.Runtime.InteropServices.DispId(214)]
		void set_NICRates(int intIndex, int intIndex2, double Value);
		/// <summary>
		/// SSP amounts (EarnThresh, WklyRate, ReimburseThresh, ReclaimRate, WklyRateLastYear) are
		/// Currency, while the day and week counts (PIWLinkDays, WaitingDays, MaxWeeksSSPPayable,
		/// MaxKITDays) are 32-bit ints.
		/// </summary>
		[System.Runtime.InteropServices.DispId(215)]
		decimal SSPEarnThresh
		{
			[System.Runtime.InteropServices.DispId(215)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(215)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(216)]
		decimal SSPWklyRate
		{
			[System.Runtime.InteropServices.DispId(216)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(216)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(217)]
		decimal SSPReimburseThresh
		{
			[System.Runtime.InteropServices.DispId(217)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(217)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(218)]
		decimal SSPReclaimRate
		{
			[System.Runtime.InteropServices.DispId(218)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(218)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(219)]
		int SSPPIWLinkDays
		{
			[System.Runtime.InteropServices.DispId(219)]
			get;
			[System.Runtime.InteropServices.DispId(219)]
			set;
		}
		[System.Runtime.InteropServices.DispId(220)]
		int SSPWaitingDays
		{
			[System.Runtime.InteropServices.DispId(220)]
			get;
			[System.Runtime.InteropServices.DispId(220)]
			set;
		}
		[System.Runtime.InteropServices.DispId(221)]
		int SSPMaxWeeksSSPPayable
		{
			[System.Runtime.InteropServices.DispId(221)]
			get;
			[System.Runtime.InteropServices.DispId(221)]
			set;
		}
		/// <summary>
		/// The last-year weekly rate is held separately from SSPWklyRate, so both can be read at
		/// once without reloading.
		/// </summary>
		[System.Runtime.InteropServices.DispId(222)]
		decimal SSPWklyRateLastYear
		{
			[System.Runtime.InteropServices.DispId(222)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(222)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(223)]
		int SSPMaxKITDays
		{
			[System.Runtime.InteropServices.DispId(223)]
			get;
			[System.Runtime.InteropServices.DispId(223)]
			set;
		}
		/// <summary>
		/// SAP, SPP, ASPP, OSPP and SPPA each follow one pattern: PriorWeeksofEmployment, Higher
		/// and Lower as Currency, WeeksatHigherRate and WeeksatStandardRate as ints, and
		/// MaxKITDays. SAP alone also adds WeeksatStandardRate2 and EWCLaterThan.
		/// </summary>
		[System.Runtime.InteropServices.DispId(224)]
		int SAPPriorWeeksofEmployment
		{
			[System.Runtime.InteropServices.DispId(224)]
			get;
			[System.Runtime.InteropServices.DispId(224)]
			set;
		}
		[System.Runtime.InteropServices.DispId(225)]
		decimal SAPHigher
		{
			[System.Runtime.InteropServices.DispId(225)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(225)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(226)]
		decimal SAPLower
		{
			[System.Runtime.InteropServices.DispId(226)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(226)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(227)]
		int SAPWeeksatHigherRate
		{
			[System.Runtime.InteropServices.DispId(227)]
			get;
			[System.Runtime.InteropServices.DispId(227)]
			set;
		}
		[System.Runtime.InteropServices.DispId(228)]
		int SAPWeeksatStandardRate
		{
			[System.Runtime.InteropServices.DispId(228)]
			get;
			[System.Runtime.InteropServices.DispId(228)]
			set;
		}
		[System.Runtime.InteropServices.DispId(229)]
		int SAPWeeksatStandardRate2
		{
			[System.Runtime.InteropServices.DispId(229)]
			get;
			[System.Runtime.InteropServices.DispId(229)]
			set;
		}
		/// <summary>
		/// A string, so it crosses as a BSTR in whatever text form the implementation writes;
		/// SMPEWCLaterThan at id 266 is typed the same way.
		/// </summary>
		[System.Runtime.InteropServices.DispId(230)]
		string SAPEWCLaterThan
		{
			[System.Runtime.InteropServices.DispId(230)]
			get;
			[System.Runtime.InteropServices.DispId(230)]
			set;
		}
		[System.Runtime.InteropServices.DispId(231)]
		int SAPMaxKITDays
		{
			[System.Runtime.InteropServices.DispId(231)]
			get;
			[System.Runtime.InteropServices.DispId(231)]
			set;
		}
		/// <summary>
		/// SPP follows the shared pattern with no extra members, at ids 232 to 237.
		/// </summary>
		[System.Runtime.InteropServices.DispId(232)]
		int SPPPriorWeeksofEmployment
		{
			[System.Runtime.InteropServices.DispId(232)]
			get;
			[System.Runtime.InteropServices.DispId(232)]
			set;
		}
		[System.Runtime.InteropServices.DispId(233)]
		decimal SPPHigher
		{
			[System.Runtime.InteropServices.DispId(233)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(233)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(234)]
		decimal SPPLower
		{
			[System.Runtime.InteropServices.DispId(234)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(234)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(235)]
		int SPPWeeksatHigherRate
		{
			[System.Runtime.InteropServices.DispId(235)]
			get;
			[System.Runtime.InteropServices.DispId(235)]
			set;
		}
		[System.Runtime.InteropServices.DispId(236)]
		int SPPWeeksatStandardRate
		{
			[System.Runtime.InteropServices.DispId(236)]
			get;
			[System.Runtime.InteropServices.DispId(236)]
			set;
		}
		[System.Runtime.InteropServices.DispId(237)]
		int SPPMaxKITDays
		{
			[System.Runtime.InteropServices.DispId(237)]
			get;
			[System.Runtime.InteropServices.DispId(237)]
			set;
		}
		/// <summary>
		/// ASPP follows the same pattern at ids 238 to 243.
		/// </summary>
		[System.Runtime.InteropServices.DispId(238)]
		int ASPPPriorWeeksofEmployment
		{
			[System.Runtime.InteropServices.DispId(238)]
			get;
			[System.Runtime.InteropServices.DispId(238)]
			set;
		}
		[System.Runtime.InteropServices.DispId(239)]
		decimal ASPPHigher
		{
			[System.Runtime.InteropServices.DispId(239)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(239)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(240)]
		decimal ASPPLower
		{
			[System.Runtime.InteropServices.DispId(240)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(240)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(241)]
		int ASPPWeeksatHigherRate
		{
			[System.Runtime.InteropServices.DispId(241)]
			get;
			[System.Runtime.InteropServices.DispId(241)]
			set;
		}
		[System.Runtime.InteropServices.DispId(242)]
		int ASPPWeeksatStandardRate
		{
			[System.Runtime.InteropServices.DispId(242)]
			get;
			[System.Runtime.InteropServices.DispId(242)]
			set;
		}
		[System.Runtime.InteropServices.DispId(243)]
		int ASPPMaxKITDays
		{
			[System.Runtime.InteropServices.DispId(243)]
			get;
			[System.Runtime.InteropServices.DispId(243)]
			set;
		}
		/// <summary>
		/// OSPP follows the same pattern at ids 244 to 249.
		/// </summary>
		[System.Runtime.InteropServices.DispId(244)]
		int OSPPPriorWeeksofEmployment
		{
			[System.Runtime.InteropServices.DispId(244)]
			get;
			[System.Runtime.InteropServices.DispId(244)]
			set;
		}
		[System.Runtime.InteropServices.DispId(245)]
		decimal OSPPHigher
		{
			[System.Runtime.InteropServices.DispId(245)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(245)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(246)]
		decimal OSPPLower
		{
			[System.Runtime.InteropServices.DispId(246)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(246)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(247)]
		int OSPPWeeksatHigherRate
		{
			[System.Runtime.InteropServices.DispId(247)]
			get;
			[System.Runtime.InteropServices.DispId(247)]
			set;
		}
		[System.Runtime.InteropServices.DispId(248)]
		int OSPPWeeksatStandardRate
		{
			[System.Runtime.InteropServices.DispId(248)]
			get;
			[System.Runtime.InteropServices.DispId(248)]
			set;
		}
		[System.Runtime.InteropServices.DispId(249)]
		int OSPPMaxKITDays
		{
			[System.Runtime.InteropServices.DispId(249)]
			get;
			[System.Runtime.InteropServices.DispId(249)]
			set;
		}
		/// <summary>
		/// SPPA follows the same pattern at ids 250 to 255.
		/// </summary>
		[System.Runtime.InteropServices.DispId(250)]
		int SPPAPriorWeeksofEmployment
		{
			[System.Runtime.InteropServices.DispId(250)]
			get;
			[System.Runtime.InteropServices.DispId(250)]
			set;
		}
		[System.Runtime.InteropServices.DispId(251)]
		decimal SPPAHigher
		{
			[System.Runtime.InteropServices.DispId(251)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(251)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(252)]
		decimal SPPALower
		{
			[System.Runtime.InteropServices.DispId(252)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(252)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(253)]
		int SPPAWeeksatHigherRate
		{
			[System.Runtime.InteropServices.DispId(253)]
			get;
			[System.Runtime.InteropServices.DispId(253)]
			set;
		}
		[System.Runtime.InteropServices.DispId(254)]
		int SPPAWeeksatStandardRate
		{
			[System.Runtime.InteropServices.DispId(254)]
			get;
			[System.Runtime.InteropServices.DispId(254)]
			set;
		}
		[System.Runtime.InteropServices.DispId(255)]
		int SPPAMaxKITDays
		{
			[System.Runtime.InteropServices.DispId(255)]
			get;
			[System.Runtime.InteropServices.DispId(255)]
			set;
		}
		/// <summary>
		/// SMP declares Higher and Lower first, then four Currency SER/NoSER Reclaim and NIComp
		/// values, then PriorWeeksofEmployment. Its id order therefore differs from the other leave
		/// groups, though each member still has a unique id.
		/// </summary>
		[System.Runtime.InteropServices.DispId(256)]
		decimal SMPHigher
		{
			[System.Runtime.InteropServices.DispId(256)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(256)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(257)]
		decimal SMPLower
		{
			[System.Runtime.InteropServices.DispId(257)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(257)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(258)]
		decimal SMPSERReclaim
		{
			[System.Runtime.InteropServices.DispId(258)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(258)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(259)]
		decimal SMPSERNIComp
		{
			[System.Runtime.InteropServices.DispId(259)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(259)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(260)]
		decimal SMPNoSERReclaim
		{
			[System.Runtime.InteropServices.DispId(260)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(260)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(261)]
		decimal SMPNoSERNIComp
		{
			[System.Runtime.InteropServices.DispId(261)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(261)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(262)]
		int SMPPriorWeeksofEmployment
		{
			[System.Runtime.InteropServices.DispId(262)]
			get;
			[System.Runtime.InteropServices.DispId(262)]
			set;
		}
		[System.Runtime.InteropServices.DispId(263)]
		int SMPWeeksatHigherRate
		{
			[System.Runtime.InteropServices.DispId(263)]
			get;
			[System.Runtime.InteropServices.DispId(263)]
			set;
		}
		[System.Runtime.InteropServices.DispId(264)]
		int SMPWeeksatStandardRate
		{
			[System.Runtime.InteropServices.DispId(264)]
			get;
			[System.Runtime.InteropServices.DispId(264)]
			set;
		}
		[System.Runtime.InteropServices.DispId(265)]
		int SMPWeeksatStandardRate2
		{
			[System.Runtime.InteropServices.DispId(265)]
			get;
			[System.Runtime.InteropServices.DispId(265)]
			set;
		}
		[System.Runtime.InteropServices.DispId(266)]
		string SMPEWCLaterThan
		{
			[System.Runtime.InteropServices.DispId(266)]
			get;
			[System.Runtime.InteropServices.DispId(266)]
			set;
		}
		[System.Runtime.InteropServices.DispId(267)]
		int SMPMaxKITDays
		{
			[System.Runtime.InteropServices.DispId(267)]
			get;
			[System.Runtime.InteropServices.DispId(267)]
			set;
		}
		/// <summary>
		/// A 32-bit int. Only two plan-specific threshold and rate pairs follow, Plan1 and Plan2,
		/// and the interface holds no values for other plan numbers.
		/// </summary>
		[System.Runtime.InteropServices.DispId(268)]
		int StudentLoanPlanType
		{
			[System.Runtime.InteropServices.DispId(268)]
			get;
			[System.Runtime.InteropServices.DispId(268)]
			set;
		}
		[System.Runtime.InteropServices.DispId(269)]
		decimal SLoanAnnualThreshPlan1
		{
			[System.Runtime.InteropServices.DispId(269)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(269)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(270)]
		decimal SLoanAnnualThreshPlan2
		{
			[System.Runtime.InteropServices.DispId(270)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(270)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// Recovery rates are Currency as well, so a rate travels with at most four decimal places;
		/// 0.09 crosses as 900, and 0.12345 would lose its fifth digit.
		/// </summary>
		[System.Runtime.InteropServices.DispId(271)]
		decimal SLoanRecoveryRatePlan1
		{
			[System.Runtime.InteropServices.DispId(271)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(271)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(272)]
		decimal SLoanRecoveryRatePlan2
		{
			[System.Runtime.InteropServices.DispId(272)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(272)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// Each NMW or NLW member comes as a PreOct and PostOct pair of Currency values. A client
		/// wanting both must read both, because the interface chooses neither.
		/// </summary>
		[System.Runtime.InteropServices.DispId(273)]
		decimal NMWAPreOct
		{
			[System.Runtime.InteropServices.DispId(273)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(273)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(274)]
		decimal NMW1821PreOct
		{
			[System.Runtime.InteropServices.DispId(274)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(274)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(275)]
		decimal NMW1617PreOct
		{
			[System.Runtime.InteropServices.DispId(275)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(275)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(276)]
		decimal NMWAPostOct
		{
			[System.Runtime.InteropServices.DispId(276)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(276)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(277)]
		decimal NMW1821PostOct
		{
			[System.Runtime.InteropServices.DispId(277)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(277)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(278)]
		decimal NMW1617PostOct
		{
			[System.Runtime.InteropServices.DispId(278)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(278)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// The apprentice rates follow the same PreOct/PostOct pairing at ids 279 and 280.
		/// </summary>
		[System.Runtime.InteropServices.DispId(279)]
		decimal NMWApprenticePreOct
		{
			[System.Runtime.InteropServices.DispId(279)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(279)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(280)]
		decimal NMWApprenticePostOct
		{
			[System.Runtime.InteropServices.DispId(280)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(280)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// The NLW pair sits at ids 281 and 282, again as Currency.
		/// </summary>
		[System.Runtime.InteropServices.DispId(281)]
		decimal NLWPreOct
		{
			[System.Runtime.InteropServices.DispId(281)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(281)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(282)]
		decimal NLWPostOct
		{
			[System.Runtime.InteropServices.DispId(282)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(282)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// NetPay is read-write Currency, so a client can assign it as well as read it.
		/// </summary>
		[System.Runtime.InteropServices.DispId(283)]
		decimal NetPay
		{
			[System.Runtime.InteropServices.DispId(283)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(283)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(284)]
		decimal NICErHol
		{
			[System.Runtime.InteropServices.DispId(284)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(284)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// TargetNetPay is stored separately from NetPay (id 283), so setting one leaves the other
		/// as it was.
		/// </summary>
		[System.Runtime.InteropServices.DispId(285)]
		decimal TargetNetPay
		{
			[System.Runtime.InteropServices.DispId(285)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(285)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		/// <summary>
		/// AdjPens is a short.
		/// </summary>
		[System.Runtime.InteropServices.DispId(286)]
		short AdjPens
		{
			[System.Runtime.InteropServices.DispId(286)]
			get;
			[System.Runtime.InteropServices.DispId(286)]
			set;
		}
		/// <summary>
		/// N2GPayAdj is Currency and N2GCnt is a short, so a count above 32,767 cannot be stored.
		/// </summary>
		[System.Runtime.InteropServices.DispId(287)]
		decimal N2GPayAdj
		{
			[System.Runtime.InteropServices.DispId(287)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(287)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(288)]
		short N2GCnt
		{
			[System.Runtime.InteropServices.DispId(288)]
			get;
			[System.Runtime.InteropServices.DispId(288)]
			set;
		}
		/// <summary>
		/// SharedParentalPay follows the leave-group pattern, but its final member is MaxSplitDays
		/// in place of MaxKITDays.
		/// </summary>
		[System.Runtime.InteropServices.DispId(289)]
		int SharedParentalPayPriorWeeksofEmployment
		{
			[System.Runtime.InteropServices.DispId(289)]
			get;
			[System.Runtime.InteropServices.DispId(289)]
			set;
		}
		[System.Runtime.InteropServices.DispId(290)]
		decimal SharedParentalPayHigher
		{
			[System.Runtime.InteropServices.DispId(290)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(290)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(291)]
		decimal SharedParentalPayLower
		{
			[System.Runtime.InteropServices.DispId(291)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			get;
			[System.Runtime.InteropServices.DispId(291)]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
			set;
		}
		[System.Runtime.InteropServices.DispId(292)]
		int SharedParentalPayWeeksatHigherRate
		{
			[System.Runtime.InteropServices.DispId(292)]
			get;
			[System.Runtime.InteropServices.DispId(292)]
			set;
		}
		[System.Runtime.InteropServices.DispId(293)]
		int SharedParentalPayWeeksatStandardRate
		{
			[System.Runtime.InteropServices.DispId(293)]
			get;
			[System.Runtime.InteropServices.DispId(293)]
			set;
		}
		[System.Runtime.InteropServices.DispId(294)]
		int SharedParentalPayMaxSplitDays
		{
			[System.Runtime.InteropServices.DispId(294)]
			get;
			[System.Runtime.InteropServices.DispId(294)]
			set;
		}
		/// <summary>
		/// Message is a read-write BSTR; like the other strings, null and empty look the same to a
		/// COM client.
		/// </summary>
		[System.Runtime.InteropServices.DispId(295)]
		string Message
		{
			[System.Runtime.InteropServices.DispId(295)]
			get;
			[System.Runtime.InteropServices.DispId(295)]
			set;
		}
		/// <summary>
		/// This is separate from mblnNISingleWeekCalc at id 31. Reading this one does not return
		/// the other's value unless the implementation makes them share storage.
		/// </summary>
		[System.Runtime.InteropServices.DispId(296)]
		bool NISingleWeekCalc
		{
			[System.Runtime.InteropServices.DispId(296)]
			get;
			[System.Runtime.InteropServices.DispId(296)]
			set;
		}
		/// <summary>
		/// Only a getter is declared, so COM clients see a read-only property. A
		/// DISPATCH_PROPERTYPUT on id 297 fails instead of storing a value.
		/// </summary>
		[System.Runtime.InteropServices.DispId(297)]
		bool PostBudgetVersion
		{
			[System.Runtime.InteropServices.DispId(297)]
			get;
		}
		/// <summary>
		/// Takes no arguments and returns nothing, so whatever it works on must already be held in
		/// the object's state, and a COM caller can observe its effect only through the properties
		/// or other side effects.
		/// </summary>
		[System.Runtime.InteropServices.DispId(298)]
		void PAYE();
		/// <summary>
		/// Tax_DisplayOutput and Tax_DisplayInput return VARIANT_BOOL, so a late-bound caller
		/// receives -1, not 1, for true.
		/// </summary>
		[System.Runtime.InteropServices.DispId(299)]
		bool Tax_DisplayOutput();
		[System.Runtime.InteropServices.DispId(300)]
		bool Tax_DisplayInput();
		/// <summary>
		/// Tax, NIC and NICHOLIDAY are parameterless void members like PAYE, so any result reaches
		/// a caller only through the object's state.
		/// </summary>
		[System.Runtime.InteropServices.DispId(301)]
		void Tax();
		[System.Runtime.InteropServices.DispId(302)]
		void NIC();
		[System.Runtime.InteropServices.DispId(303)]
		void NICHOLIDAY();
		/// <summary>
		/// Every parameter is ref, so each crosses as a by-reference in/out argument
		/// (VARIANT_BOOL*, BSTR*, double*), and the method may overwrite any of the caller's
		/// variables, flags included. A late-bound caller that passes a literal instead of a
		/// variable gets nothing back. The percentages here are doubles, so fractions such as 2.5
		/// pass intact.
		/// </summary>
		[System.Runtime.InteropServices.DispId(304)]
		void PensionCalculation(ref bool vblnMainPension, ref string vstrSchemeTypeLetter, ref bool vblnEePensionPercentage, ref double vdblEePensionPercentage, ref double vdblEePensionValue, ref bool vblnErPensionPercentage, ref double vdblErPensionPercentage, ref double vdblErPensionValue, ref bool vblnEeGrossLessBasicRateTax, ref bool vblnErGrossLessBasicRateTax, ref bool vblnEeCalcBetweenLELandUAP, ref bool vblnErCalcBetweenLELandUAP, ref bool vblnEeCalcBetweenLELandUEL, ref bool vblnErCalcBetweenLELandUEL);
		/// <summary>
		/// Pension is parameterless and returns nothing, so it works only on the object's state.
		/// </summary>
		[System.Runtime.InteropServices.DispId(305)]
		void Pension();
		/// <summary>
		/// The three parameters have C# default values, which are exported as optional with
		/// defaults of false, an empty string and 0. A late-bound caller may therefore omit them
		/// and get exactly those values, and an empty string for vstrPayFrequency is
		/// indistinguishable from an omitted one.
		/// </summary>
		[System.Runtime.InteropServices.DispId(306)]
		void NET2GROSS(bool vblnNICalcWeekly = false, string vstrPayFrequency = "", int vintenmNetToGrossPensionOperation = 0);
		/// <summary>
		/// Takes a single VARIANT_BOOL and returns nothing.
		/// </summary>
		[System.Runtime.InteropServices.DispId(307)]
		void SetPenionablePay(bool vblnSetPensionablePay);
		/// <summary>
		/// SLoan is parameterless and returns nothing.
		/// </summary>
		[System.Runtime.InteropServices.DispId(308)]
		void SLoan();
		/// <summary>
		/// The rate members SSPRATES, SAPRATES, SPPRATES, SPPARATES, SMPRATES, NMWRATES, ASPPRATES,
		/// SharedParentalPayRates and OSPPRATES take no arguments, so what they produce can depend
		/// only on state the object or its environment already holds. A caller that needs
		/// particular values sets any such state first.
		/// </summary>
		[System.Runtime.InteropServices.DispId(309)]
		void SSPRATES();
		[System.Runtime.InteropServices.DispId(310)]
		void SAPRATES();
		[System.Runtime.InteropServices.DispId(311)]
		void SPPRATES();
		[System.Runtime.InteropServices.DispId(312)]
		void SPPARATES();
		[System.Runtime.InteropServices.DispId(313)]
		void SMPRATES();
		/// <summary>
		/// Takes and returns a double, so its input and output carry binary floating-point
		/// rounding, unlike the Currency properties.
		/// </summary>
		[System.Runtime.InteropServices.DispId(314)]
		double CalculateCOMPEarnings(double vdblEarnings);
		/// <summary>
		/// COMP takes no arguments and returns a VARIANT_BOOL.
		/// </summary>
		[System.Runtime.InteropServices.DispId(315)]
		bool COMP();
		/// <summary>
		/// Whatever the method does with vlngDecimalPlaces, it receives the double's binary value:
		/// 2.675 arrives as slightly less than 2.675, so an operation at two decimal places sees
		/// 2.67499… and not 2.675. The place count is a 32-bit int.
		/// </summary>
		[System.Runtime.InteropServices.DispId(316)]
		double Truncate(double vdblNumberToTruncate, int vlngDecimalPlaces);
		[System.Runtime.InteropServices.DispId(317)]
		void NMWRATES();
		[System.Runtime.InteropServices.DispId(318)]
		void ASPPRATES();
		[System.Runtime.InteropServices.DispId(319)]
		void SharedParentalPayRates();
		[System.Runtime.InteropServices.DispId(320)]
		void OSPPRATES();
		/// <summary>
		/// WorkplacePensions is parameterless and returns nothing.
		/// </summary>
		[System.Runtime.InteropServices.DispId(321)]
		void WorkplacePensions();
		/// <summary>
		/// vblnAPP defaults to true and is exported as optional, so a caller that passes only the
		/// code is treated as passing true. The result is a 32-bit int.
		/// </summary>
		[System.Runtime.InteropServices.DispId(322)]
		int NICodeRank(string vstrNICode, bool vblnAPP = true);
		/// <summary>
		/// The first argument is a PAYEX object that need not be the instance the method is called
		/// on, and class-typed arguments cross COM as interface pointers. rcolOutputTPDirNics is
		/// ref, so the method may replace the caller's collection reference itself, not only its
		/// contents, and a caller should read the variable again after the call.
		/// </summary>
		[System.Runtime.InteropServices.DispId(323)]
		bool CalculateDirNICForDeferredCode(PAYEX vobjPAYEX, clsDirNIC vobjPreviousDirNICYTD, ref clsDirNICs rcolOutputTPDirNics);
		/// <summary>
		/// Parameterless, returning a VARIANT_BOOL.
		/// </summary>
		[System.Runtime.InteropServices.DispId(324)]
		bool CalculateAEPensionablePayAdjustByThresholds();
		/// <summary>
		/// Takes the code as a BSTR, the flag as a VARIANT_BOOL and the year as a 32-bit int, and
		/// returns a VARIANT_BOOL. A short TaxYear widens into the int parameter without loss.
		/// </summary>
		[System.Runtime.InteropServices.DispId(325)]
		bool ValidNICodeForContractedOutFlag(string vstrNICodeLetter, bool vblnContractedOut, int vintTaxYear);
		/// <summary>
		/// The int arrays are passed by value and marshal by default as SAFEARRAYs of VT_I4, so a
		/// COM caller does not see changes the method makes to their elements, while a managed
		/// caller holding the same array objects does. The object return crosses as a VARIANT, so a
		/// COM caller receives whatever type the implementation puts in it.
		/// </summary>
		[System.Runtime.InteropServices.DispId(326)]
		object SetNIGrossPayForTableMethod(double vdblGrossPay, string vstrPayFrequency, int[] vintNIBandW, int[] vintNIBandM);
	}
}
