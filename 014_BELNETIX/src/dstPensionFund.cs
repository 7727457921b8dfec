/*
 * Defines a typed table named tblPensionFund and its row type, giving typed access to an
 * auto-numbered int primary key and 34 further columns of int, bool, double and string. The table
 * constructor lays out the schema, and NewRow, through the NewRowFromBuilder override, hands back
 * tblPensionFundRow objects that the indexer and NewtblPensionFundRow then cast. Each row property
 * reads or writes one column by its name, so a property and its column stay linked only by those
 * strings. Every non-key getter traps the InvalidCastException that a DBNull value causes and
 * rethrows it as a StrongTypingException naming the column and table.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPensionFund : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPensionFundDataTable : global::System.Data.TypedTableBase<tblPensionFundRow> {
            
            public tblPensionFundDataTable() {
                this.TableName = "tblPensionFund";
                global::System.Data.DataColumn columnlngPKPensionFund = this.Columns.Add("lngPKPensionFund", typeof(int));
                columnlngPKPensionFund.AutoIncrement = true;
                // The key counter starts at -1 and steps by -1, so rows created in memory get -1,
                // -2, -3 in turn; a falling counter only moves when it meets a lower value, so
                // loading rows with positive keys leaves it where it was.
                columnlngPKPensionFund.AutoIncrementSeed = -1;
                columnlngPKPensionFund.AutoIncrementStep = -1;
                // The key must hold a value before a row can be added, and the auto-increment
                // counter supplies one to each new row.
                columnlngPKPensionFund.AllowDBNull = false;
                // Making this column the primary key adds a unique constraint, so Rows.Add or a
                // key change that repeats an existing value throws a ConstraintException; it also
                // lets Rows.Find look up a row by key.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPensionFund };
                // Every column from here on is added with default settings: it allows DBNull and
                // has DBNull as its default value, so a fresh row holds DBNull in all of them.
                this.Columns.Add("lngFKAEGroup", typeof(int));
                this.Columns.Add("lngFKBeneficiary", typeof(int));
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKGeneralLedger", typeof(int));
                this.Columns.Add("lngFKPaymentSource", typeof(int));
                // Bool columns also start as DBNull rather than false, so a flag that was never
                // set is distinct from one set to false, and reading it throws.
                this.Columns.Add("blnDefaultAEPension", typeof(bool));
                this.Columns.Add("blnERNISavingIncluded", typeof(bool));
                this.Columns.Add("blnEmployeeCalcBetweenAELowerAndUpper", typeof(bool));
                this.Columns.Add("blnErCalcBetweenAELowerAndUpper", typeof(bool));
                this.Columns.Add("blnMaxContribution", typeof(bool));
                this.Columns.Add("blnNetPayArrangement", typeof(bool));
                this.Columns.Add("blnPapdisFormat", typeof(bool));
                this.Columns.Add("blnQualifyingScheme", typeof(bool));
                this.Columns.Add("blnSalaryExchange", typeof(bool));
                this.Columns.Add("blnSelfCertified", typeof(bool));
                // The double columns likewise start as DBNull, not 0, and no range or rounding is
                // applied to values stored in them.
                this.Columns.Add("dblEePercentage", typeof(double));
                this.Columns.Add("dblErNICReinvestment", typeof(double));
                this.Columns.Add("dblErPercentage", typeof(double));
                this.Columns.Add("dblMaximumContribution", typeof(double));
                this.Columns.Add("dblMinEEContribution", typeof(double));
                this.Columns.Add("dblMinTotalContribution", typeof(double));
                // No allowed set or range is declared for these int columns, so any int value is
                // accepted.
                this.Columns.Add("lngAEPensionType", typeof(int));
                this.Columns.Add("lngWPKPensionFund", typeof(int));
                this.Columns.Add("lngenmPortalRowStatus", typeof(int));
                // String columns get no MaxLength here, so strings of any length are accepted.
                this.Columns.Add("strNOWERCode", typeof(string));
                this.Columns.Add("strNOWPayCode", typeof(string));
                this.Columns.Add("strNOWSchemeCode", typeof(string));
                this.Columns.Add("strPensionFundName", typeof(string));
                this.Columns.Add("strSchemeRef", typeof(string));
                // These five columns come after the strings; their order only sets positions in
                // Columns, because every property reads by name.
                this.Columns.Add("blnUsePensionProviderAPI", typeof(bool));
                this.Columns.Add("lngenmPaymentStatus", typeof(int));
                this.Columns.Add("lngAcknowledgementID", typeof(int));
                this.Columns.Add("blnPensionSync", typeof(bool));
                this.Columns.Add("strNESTGroupReference", typeof(string));
            }
            
            /// <summary>
            /// Same as Rows.Count, which still includes rows marked Deleted until AcceptChanges
            /// removes them.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The index is a position in Rows, not a lngPKPensionFund value; a position outside 0
            /// to Count - 1 throws an IndexOutOfRangeException.
            /// </summary>
            public tblPensionFundRow this[int index] {
                get {
                    return ((tblPensionFundRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// On a new table the first call returns a detached row with lngPKPensionFund set to -1
            /// and DBNull in the other 34 columns; it becomes part of the table only after
            /// Rows.Add.
            /// </summary>
            public tblPensionFundRow NewtblPensionFundRow() {
                return ((tblPensionFundRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // NewRow and row-loading operations create rows through this override, and
                // returning the typed row here is what makes the casts in the indexer and
                // NewtblPensionFundRow succeed.
                return new tblPensionFundRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                // DataTable uses this type when it builds row arrays such as those returned by
                // Select, so they come back as tblPensionFundRow[].
                return typeof(tblPensionFundRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPensionFundRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so code outside the assembly gets rows only through the table's
            /// row-creation path.
            /// </summary>
            internal tblPensionFundRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPensionFund {
                get {
                    // No catch is needed here: AllowDBNull is false on the key, so a row that is
                    // in the table cannot hold DBNull in this column.
                    return ((int)(this["lngPKPensionFund"]));
                }
                set {
                    // Changing the key of a row already in the table is checked against the unique
                    // constraint at once, so a value used by another row throws a
                    // ConstraintException.
                    this["lngPKPensionFund"] = value;
                }
            }
            
            /// <summary>
            /// The constructor gives this column no constraint, so any int is accepted whether or
            /// not it matches a key elsewhere.
            /// </summary>
            public int lngFKAEGroup {
                get {
                    try {
                        return ((int)(this["lngFKAEGroup"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The original InvalidCastException is passed as the inner exception, so
                        // the failed cast stays available to the handler.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAEGroup\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    // Writing a value raises the table's ColumnChanging and ColumnChanged events
                    // and, for a row already in the table, turns an Unchanged row into a Modified
                    // one.
                    this["lngFKAEGroup"] = value;
                }
            }
            
            /// <summary>
            /// While BeginEdit is open on the row, this getter reads the proposed value rather than
            /// the current one, as the plain DataRow indexer does.
            /// </summary>
            public int lngFKBeneficiary {
                get {
                    try {
                        return ((int)(this["lngFKBeneficiary"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBeneficiary\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBeneficiary"] = value;
                }
            }
            
            /// <summary>
            /// On a row that has been deleted, reading or writing this property throws a
            /// DeletedRowInaccessibleException before any cast happens.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            /// <summary>
            /// The exception is the only way this getter reports a missing value; check
            /// IsNull("lngFKGeneralLedger") first when the value may be absent.
            /// </summary>
            public int lngFKGeneralLedger {
                get {
                    try {
                        return ((int)(this["lngFKGeneralLedger"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKGeneralLedger\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKGeneralLedger"] = value;
                }
            }
            
            /// <summary>
            /// Storing 0 here is a real value and reads back as 0, unlike DBNull, which throws.
            /// </summary>
            public int lngFKPaymentSource {
                get {
                    try {
                        return ((int)(this["lngFKPaymentSource"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPaymentSource\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPaymentSource"] = value;
                }
            }
            
            /// <summary>
            /// A fresh row reads neither true nor false here: until set, the column holds DBNull
            /// and the getter throws.
            /// </summary>
            public bool blnDefaultAEPension {
                get {
                    try {
                        return ((bool)(this["blnDefaultAEPension"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnDefaultAEPension\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnDefaultAEPension"] = value;
                }
            }
            
            /// <summary>
            /// The cast unboxes to bool, and the typed column holds only bool or DBNull, so only
            /// DBNull reaches the catch.
            /// </summary>
            public bool blnERNISavingIncluded {
                get {
                    try {
                        return ((bool)(this["blnERNISavingIncluded"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnERNISavingIncluded\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnERNISavingIncluded"] = value;
                }
            }
            
            /// <summary>
            /// Setting false stores a real value, after which the getter no longer throws.
            /// </summary>
            public bool blnEmployeeCalcBetweenAELowerAndUpper {
                get {
                    try {
                        return ((bool)(this["blnEmployeeCalcBetweenAELowerAndUpper"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmployeeCalcBetweenAELowerAndUpper\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmployeeCalcBetweenAELowerAndUpper"] = value;
                }
            }
            
            public bool blnErCalcBetweenAELowerAndUpper {
                get {
                    try {
                        return ((bool)(this["blnErCalcBetweenAELowerAndUpper"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnErCalcBetweenAELowerAndUpper\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnErCalcBetweenAELowerAndUpper"] = value;
                }
            }
            
            /// <summary>
            /// This flag and dblMaximumContribution are separate columns and the row does not tie
            /// one to the other, so each has to be set and read on its own.
            /// </summary>
            public bool blnMaxContribution {
                get {
                    try {
                        return ((bool)(this["blnMaxContribution"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnMaxContribution\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnMaxContribution"] = value;
                }
            }
            
            public bool blnNetPayArrangement {
                get {
                    try {
                        return ((bool)(this["blnNetPayArrangement"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnNetPayArrangement\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnNetPayArrangement"] = value;
                }
            }
            
            /// <summary>
            /// Like the other flags, it must be assigned before it is read on a new row, or the
            /// read throws a StrongTypingException.
            /// </summary>
            public bool blnPapdisFormat {
                get {
                    try {
                        return ((bool)(this["blnPapdisFormat"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPapdisFormat\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPapdisFormat"] = value;
                }
            }
            
            public bool blnQualifyingScheme {
                get {
                    try {
                        return ((bool)(this["blnQualifyingScheme"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnQualifyingScheme\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnQualifyingScheme"] = value;
                }
            }
            
            public bool blnSalaryExchange {
                get {
                    try {
                        return ((bool)(this["blnSalaryExchange"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSalaryExchange\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSalaryExchange"] = value;
                }
            }
            
            public bool blnSelfCertified {
                get {
                    try {
                        return ((bool)(this["blnSelfCertified"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSelfCertified\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSelfCertified"] = value;
                }
            }
            
            /// <summary>
            /// The value is returned exactly as stored; nothing here scales it or limits it to 0 to
            /// 100, so 5 and 0.05 are both accepted as given.
            /// </summary>
            public double dblEePercentage {
                get {
                    try {
                        return ((double)(this["dblEePercentage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEePercentage\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblEePercentage"] = value;
                }
            }
            
            /// <summary>
            /// The typed column converts any value assigned through the setter to double, so the
            /// unboxing cast fails only on DBNull.
            /// </summary>
            public double dblErNICReinvestment {
                get {
                    try {
                        return ((double)(this["dblErNICReinvestment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblErNICReinvestment\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblErNICReinvestment"] = value;
                }
            }
            
            public double dblErPercentage {
                get {
                    try {
                        return ((double)(this["dblErPercentage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblErPercentage\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblErPercentage"] = value;
                }
            }
            
            /// <summary>
            /// Values are held as binary floating point, so an amount such as 0.1 is stored
            /// approximately.
            /// </summary>
            public double dblMaximumContribution {
                get {
                    try {
                        return ((double)(this["dblMaximumContribution"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblMaximumContribution\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblMaximumContribution"] = value;
                }
            }
            
            /// <summary>
            /// dblMinEEContribution, dblMinTotalContribution and dblMaximumContribution are not
            /// compared with each other here, so a minimum above the maximum is stored without
            /// complaint.
            /// </summary>
            public double dblMinEEContribution {
                get {
                    try {
                        return ((double)(this["dblMinEEContribution"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblMinEEContribution\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblMinEEContribution"] = value;
                }
            }
            
            public double dblMinTotalContribution {
                get {
                    try {
                        return ((double)(this["dblMinTotalContribution"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblMinTotalContribution\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblMinTotalContribution"] = value;
                }
            }
            
            /// <summary>
            /// Held as a plain int; no set of allowed values is enforced by the column.
            /// </summary>
            public int lngAEPensionType {
                get {
                    try {
                        return ((int)(this["lngAEPensionType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngAEPensionType\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngAEPensionType"] = value;
                }
            }
            
            /// <summary>
            /// Only lngPKPensionFund is the primary key; this is an ordinary nullable int column
            /// with no unique constraint.
            /// </summary>
            public int lngWPKPensionFund {
                get {
                    try {
                        return ((int)(this["lngWPKPensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPensionFund\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKPensionFund"] = value;
                }
            }
            
            /// <summary>
            /// The property returns the raw int and does no mapping to named values.
            /// </summary>
            public int lngenmPortalRowStatus {
                get {
                    try {
                        return ((int)(this["lngenmPortalRowStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmPortalRowStatus\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmPortalRowStatus"] = value;
                }
            }
            
            /// <summary>
            /// A stored string is returned unchanged, and with no MaxLength on the column its
            /// length is not checked.
            /// </summary>
            public string strNOWERCode {
                get {
                    try {
                        return ((string)(this["strNOWERCode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNOWERCode\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["strNOWERCode"] = value;
                }
            }
            
            public string strNOWPayCode {
                get {
                    try {
                        return ((string)(this["strNOWPayCode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNOWPayCode\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["strNOWPayCode"] = value;
                }
            }
            
            public string strNOWSchemeCode {
                get {
                    try {
                        return ((string)(this["strNOWSchemeCode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNOWSchemeCode\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["strNOWSchemeCode"] = value;
                }
            }
            
            /// <summary>
            /// A row whose name was never assigned throws here, so code that lists funds by name
            /// has to test IsNull("strPensionFundName") first.
            /// </summary>
            public string strPensionFundName {
                get {
                    try {
                        return ((string)(this["strPensionFundName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPensionFundName\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["strPensionFundName"] = value;
                }
            }
            
            public string strSchemeRef {
                get {
                    try {
                        return ((string)(this["strSchemeRef"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSchemeRef\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["strSchemeRef"] = value;
                }
            }
            
            public bool blnUsePensionProviderAPI {
                get {
                    try {
                        return ((bool)(this["blnUsePensionProviderAPI"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnUsePensionProviderAPI\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnUsePensionProviderAPI"] = value;
                }
            }
            
            /// <summary>
            /// Read and written as a raw int; this property does no mapping to named values and
            /// checks no range.
            /// </summary>
            public int lngenmPaymentStatus {
                get {
                    try {
                        return ((int)(this["lngenmPaymentStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmPaymentStatus\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmPaymentStatus"] = value;
                }
            }
            
            /// <summary>
            /// Not part of any key, so several rows may hold the same value.
            /// </summary>
            public int lngAcknowledgementID {
                get {
                    try {
                        return ((int)(this["lngAcknowledgementID"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngAcknowledgementID\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngAcknowledgementID"] = value;
                }
            }
            
            /// <summary>
            /// Like every bool column here, DBNull and false are different states, and only false
            /// can be read without an exception.
            /// </summary>
            public bool blnPensionSync {
                get {
                    try {
                        return ((bool)(this["blnPensionSync"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPensionSync\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPensionSync"] = value;
                }
            }
            
            /// <summary>
            /// The last column in the schema; like all the others after the key it may hold DBNull,
            /// so the same StrongTypingException applies when it is read before being set.
            /// </summary>
            public string strNESTGroupReference {
                get {
                    try {
                        return ((string)(this["strNESTGroupReference"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNESTGroupReference\' in table \'tblPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["strNESTGroupReference"] = value;
                }
            }
        }
    }
}
