/*
 * Holds portal pension-fund records in a typed DataSet. The nested table's constructor declares
 * thirty columns of bool, double, int, long and string type, and the nested row class exposes one
 * read-write property per column. NewtblPortalPensionFundRow goes through the base NewRow and the
 * NewRowFromBuilder override, so the rows built are the typed class. Each getter unboxes the
 * stored object to its declared type and, when that fails as it does for DBNull, throws
 * StrongTypingException naming the column and table. Setters write straight through the DataRow
 * indexer.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalPensionFund : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalPensionFundDataTable : global::System.Data.TypedTableBase<tblPortalPensionFundRow> {
            
            public tblPortalPensionFundDataTable() {
                this.TableName = "tblPortalPensionFund";
                this.Columns.Add("lngWPKPortalPensionFund", typeof(long));
                // The ten bool columns have no default, so each holds DBNull on a new row and its
                // getter throws until a value is set. False has to be written explicitly; it is
                // not assumed.
                this.Columns.Add("blnDefaultAEPension", typeof(bool));
                this.Columns.Add("blnEmployeeCalcBetweenAELowerAndUpper", typeof(bool));
                this.Columns.Add("blnErCalcBetweenAELowerAndUpper", typeof(bool));
                this.Columns.Add("blnERNISavingIncluded", typeof(bool));
                this.Columns.Add("blnMaxContribution", typeof(bool));
                this.Columns.Add("blnNetPayArrangement", typeof(bool));
                this.Columns.Add("blnPapdisFormat", typeof(bool));
                this.Columns.Add("blnQualifyingScheme", typeof(bool));
                this.Columns.Add("blnSalaryExchange", typeof(bool));
                this.Columns.Add("blnSelfCertified", typeof(bool));
                // The six double columns enforce no range here. A percentage of 150 or a negative
                // maximum is stored exactly as given.
                this.Columns.Add("dblEePercentage", typeof(double));
                this.Columns.Add("dblErNICReinvestment", typeof(double));
                this.Columns.Add("dblErPercentage", typeof(double));
                this.Columns.Add("dblMaximumContribution", typeof(double));
                this.Columns.Add("dblMinEEContribution", typeof(double));
                this.Columns.Add("dblMinTotalContribution", typeof(double));
                // lngAEPensionType, lngFKCompany and lngPKPortalPensionFund are int, while every
                // lngW column is long. The row getters unbox to these exact types, so a change
                // here needs the matching cast changed too.
                this.Columns.Add("lngAEPensionType", typeof(int));
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngPKPortalPensionFund", typeof(int));
                this.Columns.Add("lngWFKPortalAEGroup", typeof(long));
                this.Columns.Add("lngWFKPortalBeneficiary", typeof(long));
                this.Columns.Add("lngWFKPortalCompany", typeof(long));
                this.Columns.Add("lngWFKPortalPaymentSource", typeof(long));
                this.Columns.Add("lngWFKPortalRegistration", typeof(long));
                // The five string columns set no MaxLength, so any length is stored.
                this.Columns.Add("strNOWERCode", typeof(string));
                this.Columns.Add("strNOWPayCode", typeof(string));
                this.Columns.Add("strNOWSchemeCode", typeof(string));
                this.Columns.Add("strPensionFundName", typeof(string));
                this.Columns.Add("strSchemeRef", typeof(string));
            }
            
            public int Count {
                get {
                    // Equals Rows.Count, so rows marked deleted still count until changes are
                    // accepted.
                    return this.Rows.Count;
                }
            }
            
            public tblPortalPensionFundRow this[int index] {
                get {
                    // The index must be between 0 and Count minus one. The cast holds because rows
                    // come from NewRowFromBuilder.
                    return ((tblPortalPensionFundRow)(this.Rows[index]));
                }
            }
            
            public tblPortalPensionFundRow NewtblPortalPensionFundRow() {
                // Returns a detached row with all thirty columns at DBNull. It joins the table
                // only through Rows.Add.
                return ((tblPortalPensionFundRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // Gives the base table the typed row whenever it builds one; without it the casts
                // in NewtblPortalPensionFundRow and the indexer would fail.
                return new tblPortalPensionFundRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                // Reports the row class to the base table, so the type it works with matches what
                // NewRowFromBuilder returns.
                return typeof(tblPortalPensionFundRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalPensionFundRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so code outside the assembly gets rows only through the table.
            /// </summary>
            internal tblPortalPensionFundRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public long lngWPKPortalPensionFund {
                get {
                    try {
                        // Unboxes to long, matching the column declared in the constructor. A
                        // DBNull value fails the cast and is rethrown as StrongTypingException,
                        // with the cast error kept as the inner exception.
                        return ((long)(this["lngWPKPortalPensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPortalPensionFund\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKPortalPensionFund"] = value;
                }
            }
            
            public bool blnDefaultAEPension {
                get {
                    try {
                        // Unboxing a DBNull to bool throws. So on a fresh row this getter throws
                        // instead of returning false.
                        return ((bool)(this["blnDefaultAEPension"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnDefaultAEPension\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnDefaultAEPension"] = value;
                }
            }
            
            public bool blnEmployeeCalcBetweenAELowerAndUpper {
                get {
                    try {
                        // Same unbox-or-throw pattern as the other bool getters. The value is
                        // whatever was last written; nothing here ties it to
                        // blnErCalcBetweenAELowerAndUpper.
                        return ((bool)(this["blnEmployeeCalcBetweenAELowerAndUpper"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmployeeCalcBetweenAELowerAndUpper\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmployeeCalcBetweenAELowerAndUpper"] = value;
                }
            }
            
            public bool blnErCalcBetweenAELowerAndUpper {
                get {
                    try {
                        // Read and written independently of blnEmployeeCalcBetweenAELowerAndUpper.
                        // Setting one leaves the other at its own value, or at DBNull on a new
                        // row.
                        return ((bool)(this["blnErCalcBetweenAELowerAndUpper"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnErCalcBetweenAELowerAndUpper\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnErCalcBetweenAELowerAndUpper"] = value;
                }
            }
            
            public bool blnERNISavingIncluded {
                get {
                    try {
                        // Throws StrongTypingException until a bool has been stored, even when the
                        // caller only wants to test for false.
                        return ((bool)(this["blnERNISavingIncluded"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnERNISavingIncluded\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnERNISavingIncluded"] = value;
                }
            }
            
            public bool blnMaxContribution {
                get {
                    try {
                        // The row does not use this flag to gate dblMaximumContribution. Both are
                        // stored and read separately, and each must be set before it can be read.
                        return ((bool)(this["blnMaxContribution"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnMaxContribution\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnMaxContribution"] = value;
                }
            }
            
            public bool blnNetPayArrangement {
                get {
                    try {
                        // Unboxes the stored bool; DBNull surfaces as StrongTypingException with
                        // this column's name in the message.
                        return ((bool)(this["blnNetPayArrangement"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnNetPayArrangement\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnNetPayArrangement"] = value;
                }
            }
            
            public bool blnPapdisFormat {
                get {
                    try {
                        // Like every getter here, it only unboxes the stored value; no default is
                        // applied when the column is empty.
                        return ((bool)(this["blnPapdisFormat"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPapdisFormat\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPapdisFormat"] = value;
                }
            }
            
            public bool blnQualifyingScheme {
                get {
                    try {
                        // A new row reading this before assignment throws. Callers that cannot be
                        // sure a value was loaded must check for DBNull through the base DataRow
                        // first.
                        return ((bool)(this["blnQualifyingScheme"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnQualifyingScheme\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnQualifyingScheme"] = value;
                }
            }
            
            public bool blnSalaryExchange {
                get {
                    try {
                        // Stored and returned as is; the row applies no link between this flag and
                        // the percentage columns.
                        return ((bool)(this["blnSalaryExchange"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSalaryExchange\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSalaryExchange"] = value;
                }
            }
            
            public bool blnSelfCertified {
                get {
                    try {
                        // Last of the ten bool columns. It follows the same rule: DBNull fails the
                        // bool cast and becomes StrongTypingException.
                        return ((bool)(this["blnSelfCertified"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSelfCertified\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSelfCertified"] = value;
                }
            }
            
            public double dblEePercentage {
                get {
                    try {
                        // Unboxes to double. Assigning 5 through the property stores 5.0, and the
                        // getter returns 5.0. A DBNull value throws instead of yielding 0.
                        return ((double)(this["dblEePercentage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEePercentage\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblEePercentage"] = value;
                }
            }
            
            public double dblErNICReinvestment {
                get {
                    try {
                        // No rounding or range check is applied. The double goes into the row and
                        // comes back unchanged.
                        return ((double)(this["dblErNICReinvestment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblErNICReinvestment\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblErNICReinvestment"] = value;
                }
            }
            
            public double dblErPercentage {
                get {
                    try {
                        // Read independently of dblEePercentage. The row computes no total, so any
                        // sum of the two is left to callers.
                        return ((double)(this["dblErPercentage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblErPercentage\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblErPercentage"] = value;
                }
            }
            
            public double dblMaximumContribution {
                get {
                    try {
                        // Holds whatever double was last set, whatever blnMaxContribution holds. A
                        // row with only the flag set still throws when this is read.
                        return ((double)(this["dblMaximumContribution"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblMaximumContribution\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblMaximumContribution"] = value;
                }
            }
            
            public double dblMinEEContribution {
                get {
                    try {
                        // Unboxes the stored double; DBNull on a new or partly filled row fails
                        // the cast and is reported as StrongTypingException.
                        return ((double)(this["dblMinEEContribution"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblMinEEContribution\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblMinEEContribution"] = value;
                }
            }
            
            public double dblMinTotalContribution {
                get {
                    try {
                        // The row does not check this against dblMinEEContribution or the
                        // percentages. A minimum total smaller than the employee minimum is stored
                        // as given.
                        return ((double)(this["dblMinTotalContribution"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblMinTotalContribution\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblMinTotalContribution"] = value;
                }
            }
            
            public int lngAEPensionType {
                get {
                    try {
                        // The column is int, so the getter unboxes to int. Reading it as long
                        // through the base indexer would need a conversion, not a plain cast.
                        return ((int)(this["lngAEPensionType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngAEPensionType\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngAEPensionType"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        // Declared int here, while lngWFKPortalCompany is long. The two are
                        // separate columns with separate types.
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngPKPortalPensionFund {
                get {
                    try {
                        // Unboxes to int. A DBNull value, as on a row just returned by
                        // NewtblPortalPensionFundRow, fails the cast and throws
                        // StrongTypingException.
                        return ((int)(this["lngPKPortalPensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPortalPensionFund\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKPortalPensionFund"] = value;
                }
            }
            
            public long lngWFKPortalAEGroup {
                get {
                    try {
                        // Unboxes to long, matching the lngW columns in the constructor.
                        return ((long)(this["lngWFKPortalAEGroup"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalAEGroup\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalAEGroup"] = value;
                }
            }
            
            public long lngWFKPortalBeneficiary {
                get {
                    try {
                        // Unboxes to long. The row does not check that a matching record exists;
                        // any long is stored.
                        return ((long)(this["lngWFKPortalBeneficiary"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalBeneficiary\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalBeneficiary"] = value;
                }
            }
            
            public long lngWFKPortalCompany {
                get {
                    try {
                        // Long, unlike the int lngFKCompany. Swapping the casts between them would
                        // make both getters throw even when values are present.
                        return ((long)(this["lngWFKPortalCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalCompany\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalCompany"] = value;
                }
            }
            
            public long lngWFKPortalPaymentSource {
                get {
                    try {
                        // Holds a long and applies no check against any payment-source table; the
                        // value is stored and returned as set.
                        return ((long)(this["lngWFKPortalPaymentSource"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalPaymentSource\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalPaymentSource"] = value;
                }
            }
            
            public long lngWFKPortalRegistration {
                get {
                    try {
                        // Unboxes to long; DBNull becomes StrongTypingException naming this column
                        // and tblPortalPensionFund.
                        return ((long)(this["lngWFKPortalRegistration"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalRegistration\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalRegistration"] = value;
                }
            }
            
            public string strNOWERCode {
                get {
                    try {
                        // Casting DBNull to string fails just as the value-type unboxing does. So
                        // an empty string column throws here instead of returning null.
                        return ((string)(this["strNOWERCode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNOWERCode\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["strNOWERCode"] = value;
                }
            }
            
            public string strNOWPayCode {
                get {
                    try {
                        // Returns the stored string unchanged; no trimming or length check is
                        // applied on read or write.
                        return ((string)(this["strNOWPayCode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNOWPayCode\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["strNOWPayCode"] = value;
                }
            }
            
            public string strNOWSchemeCode {
                get {
                    try {
                        // Same string cast as the other string getters. It throws only when the
                        // column holds DBNull, not when it holds text of any length.
                        return ((string)(this["strNOWSchemeCode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNOWSchemeCode\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["strNOWSchemeCode"] = value;
                }
            }
            
            public string strPensionFundName {
                get {
                    try {
                        // Reads the stored name as a string; until a name is set on a new row, the
                        // read throws StrongTypingException.
                        return ((string)(this["strPensionFundName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPensionFundName\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["strPensionFundName"] = value;
                }
            }
            
            public string strSchemeRef {
                get {
                    try {
                        // Last column in the schema. Its getter follows the same cast-or-throw
                        // rule, and its setter writes through the DataRow indexer.
                        return ((string)(this["strSchemeRef"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSchemeRef\' in table \'tblPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["strSchemeRef"] = value;
                }
            }
        }
    }
}
