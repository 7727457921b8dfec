/*
 * Carries one set of pay-related figures as a plain data holder: 53 double amounts, six integer
 * keys and states, and two code strings, each exposed through a public get/set property over its
 * own private field. Nothing here computes, validates or links values, and every getter returns
 * exactly what was last set, or the field's starting value of 0 or null. Most amounts come in
 * pairs, an unprefixed field and a BF-prefixed one sharing the rest of the name, and keeping those
 * pairs consistent is left entirely to callers.
 */
namespace OBROTOR.Classes.WebAPI.Standard
{
    public class clsPayNI
    {
        #region Private Fields

        //START: Non-DB Element Fields
        private double _dblAboveUELEarn = 0;
        /// <summary>
        /// The 26 BF-prefixed doubles each match an unprefixed double with the same remaining name,
        /// such as _dblBFNIEE and _dblNIEE; the class never copies one to the other, so a value set
        /// on either side stays there until a caller sets its partner.
        /// </summary>
        private double _dblBFAboveUELEarn = 0;
        private double _dblBFCOutContributions = 0;
        private double _dblBFCOutEarn = 0;
        private double _dblBFEeT2ErTEarn = 0;
        private double _dblBFErT2UELEarn = 0;
        private double _dblBFET2UAP = 0;
        private double _dblBFET2UELEarn = 0;
        private double _dblBFLEL2EeTEarn = 0;
        private double _dblBFLEL2ETEarn = 0;
        private double _dblBFLELToPriTEarn = 0;
        private double _dblBFLELToSecTEarn = 0;
        private double _dblBFNIEarnings = 0;
        private double _dblBFNIEE = 0;
        private double _dblBFNIEeRebate = 0;
        private double _dblBFNIEeRefund = 0;
        private double _dblBFNIER = 0;
        private double _dblBFNIErRebate = 0;
        private double _dblBFNIErRefund = 0;
        private double _dblBFNIGrs = 0;
        private double _dblBFNITotal = 0;
        /// <summary>
        /// Spelled with a lowercase t in "Prit", unlike its partner _dblPriTToSecTEarn, so a
        /// case-sensitive search or reflection lookup on "PriTToSecT" finds only the unprefixed
        /// member.
        /// </summary>
        private double _dblBFPritToSecTEarn = 0;
        private double _dblBFPriTToUAPEarn = 0;
        private double _dblBFSecTToPriTEarn = 0;
        private double _dblBFSecTToUAPEarn = 0;
        private double _dblBFUAP2UEL = 0;
        private double _dblBFUP2LELEarn = 0;
        /// <summary>
        /// The unprefixed doubles start here; there are 27 of them against 26 BF-prefixed ones, and
        /// the extra one is _dblNIHolAmt.
        /// </summary>
        private double _dblCOutContributions = 0;
        private double _dblCOutEarn = 0;
        private double _dblEeT2ErTEarn = 0;
        private double _dblErT2UELEarn = 0;
        private double _dblET2UAP = 0;
        private double _dblET2UELEarn = 0;
        private double _dblLEL2EeTEarn = 0;
        private double _dblLEL2ETEarn = 0;
        private double _dblLELToPriTEarn = 0;
        private double _dblLELToSecTEarn = 0;
        private double _dblNIEarnings = 0;
        private double _dblNIEE = 0;
        private double _dblNIEeRebate = 0;
        private double _dblNIEeRefund = 0;
        private double _dblNIER = 0;
        private double _dblNIErRebate = 0;
        private double _dblNIErRefund = 0;
        private double _dblNIGrs = 0;
        /// <summary>
        /// The only double with no BF-prefixed partner, so a caller that moves each unprefixed
        /// amount onto its BF twin has no target for this one in this class.
        /// </summary>
        private double _dblNIHolAmt = 0;
        private double _dblNITotal = 0;
        private double _dblPriTToSecTEarn = 0;
        private double _dblPriTToUAPEarn = 0;
        private double _dblSecTToPriTEarn = 0;
        private double _dblSecTToUAPEarn = 0;
        private double _dblUAP2UEL = 0;
        private double _dblUP2LELEarn = 0;
        /// <summary>
        /// Both state fields are plain ints starting at 0; nothing in the class restricts them to a
        /// fixed set of values, so any int, negative ones included, is stored and returned
        /// unchanged.
        /// </summary>
        private int _lngenmRowState = 0;
        private int _lngenmRowSyncState = 0;
        /// <summary>
        /// Held as int while _lngWFKPay is long, so this one tops out at 2,147,483,647; moving a
        /// larger long here needs an explicit cast, which in an unchecked context wraps, e.g.
        /// 2,147,483,648 becomes -2,147,483,648.
        /// </summary>
        private int _lngFKPay = 0;
        /// <summary>
        /// The three long keys start at 0, so a freshly built object reports 0 for each, and a
        /// reader cannot tell an unset key from one deliberately set to 0.
        /// </summary>
        private long _lngWFKPay = 0;
        private long _lngWFKRegistration = 0;
        private long _lngWPKPayNI = 0;
        /// <summary>
        /// Both strings start as null rather than empty, so code that calls a string method on
        /// strNICode or strNIRefundNICode before either is set will throw NullReferenceException.
        /// </summary>
        private string _strNICode = null;
        private string _strNIRefundNICode = null;
        //END: Non-DB Element Fields

        #endregion Private Fields

        #region Public Constructors

        public clsPayNI()
        {
        }

        #endregion Public Constructors

        #region Public Properties

        // Start: Non-DB Element Fields
        public double dblAboveUELEarn
        {
            // Every getter returns its backing field as stored; no property is computed from
            // another, so reading a figure never reflects later changes made to related figures.
            get
            {
                return _dblAboveUELEarn;
            }
            // Every setter stores its value without any check, so negative amounts, NaN and
            // infinity are all accepted and read back unchanged.
            set
            {
                _dblAboveUELEarn = value;
            }
        }

        /// <summary>
        /// Setting dblAboveUELEarn leaves this untouched and the reverse also holds; the same
        /// independence applies to every BF and unprefixed pair below.
        /// </summary>
        public double dblBFAboveUELEarn
        {
            get
            {
                return _dblBFAboveUELEarn;
            }
            set
            {
                _dblBFAboveUELEarn = value;
            }
        }

        public double dblBFCOutContributions
        {
            get
            {
                return _dblBFCOutContributions;
            }
            set
            {
                _dblBFCOutContributions = value;
            }
        }

        public double dblBFCOutEarn
        {
            get
            {
                return _dblBFCOutEarn;
            }
            set
            {
                _dblBFCOutEarn = value;
            }
        }

        public double dblBFEeT2ErTEarn
        {
            get
            {
                return _dblBFEeT2ErTEarn;
            }
            set
            {
                _dblBFEeT2ErTEarn = value;
            }
        }

        public double dblBFErT2UELEarn
        {
            get
            {
                return _dblBFErT2UELEarn;
            }
            set
            {
                _dblBFErT2UELEarn = value;
            }
        }

        public double dblBFET2UAP
        {
            get
            {
                return _dblBFET2UAP;
            }
            set
            {
                _dblBFET2UAP = value;
            }
        }

        public double dblBFET2UELEarn
        {
            get
            {
                return _dblBFET2UELEarn;
            }
            set
            {
                _dblBFET2UELEarn = value;
            }
        }

        public double dblBFLEL2EeTEarn
        {
            get
            {
                return _dblBFLEL2EeTEarn;
            }
            set
            {
                _dblBFLEL2EeTEarn = value;
            }
        }

        public double dblBFLEL2ETEarn
        {
            get
            {
                return _dblBFLEL2ETEarn;
            }
            set
            {
                _dblBFLEL2ETEarn = value;
            }
        }

        public double dblBFLELToPriTEarn
        {
            get
            {
                return _dblBFLELToPriTEarn;
            }
            set
            {
                _dblBFLELToPriTEarn = value;
            }
        }

        public double dblBFLELToSecTEarn
        {
            get
            {
                return _dblBFLELToSecTEarn;
            }
            set
            {
                _dblBFLELToSecTEarn = value;
            }
        }

        public double dblBFNIEarnings
        {
            get
            {
                return _dblBFNIEarnings;
            }
            set
            {
                _dblBFNIEarnings = value;
            }
        }

        public double dblBFNIEE
        {
            get
            {
                return _dblBFNIEE;
            }
            set
            {
                _dblBFNIEE = value;
            }
        }

        public double dblBFNIEeRebate
        {
            get
            {
                return _dblBFNIEeRebate;
            }
            set
            {
                _dblBFNIEeRebate = value;
            }
        }

        public double dblBFNIEeRefund
        {
            get
            {
                return _dblBFNIEeRefund;
            }
            set
            {
                _dblBFNIEeRefund = value;
            }
        }

        public double dblBFNIER
        {
            get
            {
                return _dblBFNIER;
            }
            set
            {
                _dblBFNIER = value;
            }
        }

        public double dblBFNIErRebate
        {
            get
            {
                return _dblBFNIErRebate;
            }
            set
            {
                _dblBFNIErRebate = value;
            }
        }

        public double dblBFNIErRefund
        {
            get
            {
                return _dblBFNIErRefund;
            }
            set
            {
                _dblBFNIErRefund = value;
            }
        }

        public double dblBFNIGrs
        {
            get
            {
                return _dblBFNIGrs;
            }
            set
            {
                _dblBFNIGrs = value;
            }
        }

        public double dblBFNITotal
        {
            get
            {
                return _dblBFNITotal;
            }
            set
            {
                _dblBFNITotal = value;
            }
        }

        public double dblBFPritToSecTEarn
        {
            get
            {
                return _dblBFPritToSecTEarn;
            }
            set
            {
                _dblBFPritToSecTEarn = value;
            }
        }

        public double dblBFPriTToUAPEarn
        {
            get
            {
                return _dblBFPriTToUAPEarn;
            }
            set
            {
                _dblBFPriTToUAPEarn = value;
            }
        }

        public double dblBFSecTToPriTEarn
        {
            get
            {
                return _dblBFSecTToPriTEarn;
            }
            set
            {
                _dblBFSecTToPriTEarn = value;
            }
        }

        public double dblBFSecTToUAPEarn
        {
            get
            {
                return _dblBFSecTToUAPEarn;
            }
            set
            {
                _dblBFSecTToUAPEarn = value;
            }
        }

        public double dblBFUAP2UEL
        {
            get
            {
                return _dblBFUAP2UEL;
            }
            set
            {
                _dblBFUAP2UEL = value;
            }
        }

        public double dblBFUP2LELEarn
        {
            get
            {
                return _dblBFUP2LELEarn;
            }
            set
            {
                _dblBFUP2LELEarn = value;
            }
        }

        /// <summary>
        /// dblCOutContributions and dblCOutEarn are separate fields; setting one never adjusts the
        /// other, so any relation between them holds only if callers keep it.
        /// </summary>
        public double dblCOutContributions
        {
            get
            {
                return _dblCOutContributions;
            }
            set
            {
                _dblCOutContributions = value;
            }
        }

        public double dblCOutEarn
        {
            get
            {
                return _dblCOutEarn;
            }
            set
            {
                _dblCOutEarn = value;
            }
        }

        public double dblEeT2ErTEarn
        {
            get
            {
                return _dblEeT2ErTEarn;
            }
            set
            {
                _dblEeT2ErTEarn = value;
            }
        }

        public double dblErT2UELEarn
        {
            get
            {
                return _dblErT2UELEarn;
            }
            set
            {
                _dblErT2UELEarn = value;
            }
        }

        public double dblET2UAP
        {
            get
            {
                return _dblET2UAP;
            }
            set
            {
                _dblET2UAP = value;
            }
        }

        public double dblET2UELEarn
        {
            get
            {
                return _dblET2UELEarn;
            }
            set
            {
                _dblET2UELEarn = value;
            }
        }

        public double dblLEL2EeTEarn
        {
            get
            {
                return _dblLEL2EeTEarn;
            }
            set
            {
                _dblLEL2EeTEarn = value;
            }
        }

        public double dblLEL2ETEarn
        {
            get
            {
                return _dblLEL2ETEarn;
            }
            set
            {
                _dblLEL2ETEarn = value;
            }
        }

        public double dblLELToPriTEarn
        {
            get
            {
                return _dblLELToPriTEarn;
            }
            set
            {
                _dblLELToPriTEarn = value;
            }
        }

        public double dblLELToSecTEarn
        {
            get
            {
                return _dblLELToSecTEarn;
            }
            set
            {
                _dblLELToSecTEarn = value;
            }
        }

        public double dblNIEarnings
        {
            get
            {
                return _dblNIEarnings;
            }
            set
            {
                _dblNIEarnings = value;
            }
        }

        /// <summary>
        /// Amounts are binary doubles, so sums can pick up tiny errors: storing 0.1 here and 0.2 in
        /// dblNIER and adding the two gives 0.30000000000000004, not 0.3, so exact equality tests
        /// on derived totals can fail.
        /// </summary>
        public double dblNIEE
        {
            get
            {
                return _dblNIEE;
            }
            set
            {
                _dblNIEE = value;
            }
        }

        public double dblNIEeRebate
        {
            get
            {
                return _dblNIEeRebate;
            }
            set
            {
                _dblNIEeRebate = value;
            }
        }

        public double dblNIEeRefund
        {
            get
            {
                return _dblNIEeRefund;
            }
            set
            {
                _dblNIEeRefund = value;
            }
        }

        public double dblNIER
        {
            get
            {
                return _dblNIER;
            }
            set
            {
                _dblNIER = value;
            }
        }

        public double dblNIErRebate
        {
            get
            {
                return _dblNIErRebate;
            }
            set
            {
                _dblNIErRebate = value;
            }
        }

        public double dblNIErRefund
        {
            get
            {
                return _dblNIErRefund;
            }
            set
            {
                _dblNIErRefund = value;
            }
        }

        public double dblNIGrs
        {
            get
            {
                return _dblNIGrs;
            }
            set
            {
                _dblNIGrs = value;
            }
        }

        /// <summary>
        /// Its value is not mirrored anywhere else in the class, since no BF-prefixed property
        /// exists for it.
        /// </summary>
        public double dblNIHolAmt
        {
            get
            {
                return _dblNIHolAmt;
            }
            set
            {
                _dblNIHolAmt = value;
            }
        }

        /// <summary>
        /// Stored on its own like every other figure: after setting dblNIEE to 10 and dblNIER to 12
        /// on a new object, this still reads 0 until a caller assigns it.
        /// </summary>
        public double dblNITotal
        {
            get
            {
                return _dblNITotal;
            }
            set
            {
                _dblNITotal = value;
            }
        }

        public double dblPriTToSecTEarn
        {
            get
            {
                return _dblPriTToSecTEarn;
            }
            set
            {
                _dblPriTToSecTEarn = value;
            }
        }

        public double dblPriTToUAPEarn
        {
            get
            {
                return _dblPriTToUAPEarn;
            }
            set
            {
                _dblPriTToUAPEarn = value;
            }
        }

        public double dblSecTToPriTEarn
        {
            get
            {
                return _dblSecTToPriTEarn;
            }
            set
            {
                _dblSecTToPriTEarn = value;
            }
        }

        public double dblSecTToUAPEarn
        {
            get
            {
                return _dblSecTToUAPEarn;
            }
            set
            {
                _dblSecTToUAPEarn = value;
            }
        }

        public double dblUAP2UEL
        {
            get
            {
                return _dblUAP2UEL;
            }
            set
            {
                _dblUAP2UEL = value;
            }
        }

        public double dblUP2LELEarn
        {
            get
            {
                return _dblUP2LELEarn;
            }
            set
            {
                _dblUP2LELEarn = value;
            }
        }

        /// <summary>
        /// Typed int; it reads 0 on a new object and changes only when a caller assigns it.
        /// </summary>
        public int lngenmRowState
        {
            get
            {
                return _lngenmRowState;
            }
            set
            {
                _lngenmRowState = value;
            }
        }

        /// <summary>
        /// Also an int, and independent of lngenmRowState; the class never updates the two
        /// together, so one can change while the other keeps its old value.
        /// </summary>
        public int lngenmRowSyncState
        {
            get
            {
                return _lngenmRowSyncState;
            }
            set
            {
                _lngenmRowSyncState = value;
            }
        }

        /// <summary>
        /// Assigning lngWFKPay does not set this, and the two differ in width, so a caller copying
        /// between them must handle values outside the int range.
        /// </summary>
        public int lngFKPay
        {
            get
            {
                return _lngFKPay;
            }
            set
            {
                _lngFKPay = value;
            }
        }

        /// <summary>
        /// Wider than lngFKPay: a long holds up to 9,223,372,036,854,775,807, so every lngFKPay
        /// value fits here without a cast, but not the reverse.
        /// </summary>
        public long lngWFKPay
        {
            get
            {
                return _lngWFKPay;
            }
            set
            {
                _lngWFKPay = value;
            }
        }

        /// <summary>
        /// Starts at 0 like the other keys; nothing here checks it against lngWFKPay, so any
        /// pairing of the two is whatever callers set.
        /// </summary>
        public long lngWFKRegistration
        {
            get
            {
                return _lngWFKRegistration;
            }
            set
            {
                _lngWFKRegistration = value;
            }
        }

        /// <summary>
        /// Like the other keys, it has no generation logic here; it stays 0 until a caller assigns
        /// a value.
        /// </summary>
        public long lngWPKPayNI
        {
            get
            {
                return _lngWPKPayNI;
            }
            set
            {
                _lngWPKPayNI = value;
            }
        }

        /// <summary>
        /// Null and the empty string are kept as distinct values: assigning "" stores an empty
        /// string, which later reads back as "" rather than null.
        /// </summary>
        public string strNICode
        {
            get
            {
                return _strNICode;
            }
            set
            {
                _strNICode = value;
            }
        }

        /// <summary>
        /// Set independently of strNICode; the class never fills one from the other, so either may
        /// be null while the other holds a code.
        /// </summary>
        public string strNIRefundNICode
        {
            get
            {
                return _strNIRefundNICode;
            }
            set
            {
                _strNIRefundNICode = value;
            }
        }

        #endregion Public Properties

        //End: Non-DB Element Fields
    }
}
