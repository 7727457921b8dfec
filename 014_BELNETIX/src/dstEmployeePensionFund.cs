/*
 * Keeps an in-memory table of records linking one entity to several integer-keyed references, with
 * boolean flags, double amounts, an end date, integer codes and a text reference, using typed
 * access built on the standard DataSet classes. The nested table builds the whole schema in its
 * constructor, and only the key column refuses DBNull. The table's row-factory override makes
 * every row it creates a tblEmployeePensionFundRow, so the indexer and
 * NewtblEmployeePensionFundRow can cast safely. Each typed getter except the key's turns a DBNull
 * read into StrongTypingException. Because of that, a row made with NewtblEmployeePensionFundRow
 * has to have each column it will read assigned first, or be checked with IsNull, and then be
 * added to Rows to join the table.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstEmployeePensionFund : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblEmployeePensionFundDataTable : global::System.Data.TypedTableBase<tblEmployeePensionFundRow> {
            
            public tblEmployeePensionFundDataTable() {
                this.TableName = "tblEmployeePensionFund";
                // Seed -1 and step -1 give the first two new rows keys -1 and -2, so keys assigned
                // locally are always negative.
                global::System.Data.DataColumn columnlngPKEmployeePensionFund = this.Columns.Add("lngPKEmployeePensionFund", typeof(int));
                columnlngPKEmployeePensionFund.AutoIncrement = true;
                columnlngPKEmployeePensionFund.AutoIncrementSeed = -1;
                columnlngPKEmployeePensionFund.AutoIncrementStep = -1;
                columnlngPKEmployeePensionFund.AllowDBNull = false;
                // This key makes the column unique within the table. Adding or editing a row so
                // that its key matches another row's key throws ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKEmployeePensionFund };
                // None of the columns from here on set AllowDBNull, default value or uniqueness,
                // so each one starts as DBNull in a new row and accepts duplicates across rows.
                this.Columns.Add("lngFKAEGroup", typeof(int));
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKLUPensionSchemeType", typeof(int));
                this.Columns.Add("lngFKPaymentSource", typeof(int));
                this.Columns.Add("lngFKPensionFund", typeof(int));
                // The bool columns start as DBNull too, not false, so a new row has no value for
                // these flags until each one is set.
                this.Columns.Add("blnAEPension", typeof(bool));
                this.Columns.Add("blnDBTransitionalPeriod", typeof(bool));
                this.Columns.Add("blnEeAVCPercentage", typeof(bool));
                this.Columns.Add("blnEmployeePercentage", typeof(bool));
                this.Columns.Add("blnEmployerPaysEeNIRebate", typeof(bool));
                this.Columns.Add("blnEmployerPercentage", typeof(bool));
                this.Columns.Add("blnLimits", typeof(bool));
                this.Columns.Add("blnMainPension", typeof(bool));
                this.Columns.Add("blnOptedOut", typeof(bool));
                this.Columns.Add("blnSalaryExchange", typeof(bool));
                // The double columns also start as DBNull, not 0.0, so each amount must be
                // assigned before it is read.
                this.Columns.Add("dblEEPerAVCValue", typeof(double));
                this.Columns.Add("dblEePercent", typeof(double));
                this.Columns.Add("dblEmpAVCValue", typeof(double));
                this.Columns.Add("dblErNICReinvestment", typeof(double));
                this.Columns.Add("dblErPercent", typeof(double));
                this.Columns.Add("dblMPEE", typeof(double));
                this.Columns.Add("dblMPER", typeof(double));
                this.Columns.Add("dtmPensionEndDate", typeof(global::System.DateTime));
                this.Columns.Add("lngOptIn", typeof(int));
                this.Columns.Add("lngPenNo", typeof(int));
                // This is a plain nullable int column and is not part of the primary key. Two rows
                // may hold the same value here without any constraint error.
                this.Columns.Add("lngWPKEmployeePensionFund", typeof(int));
                this.Columns.Add("lngenmPortalRowStatus", typeof(int));
                // This is the only string column, and it has no MaxLength set here, so strings of
                // any length are accepted.
                this.Columns.Add("strEmployeeSchemeRef", typeof(string));
            }
            
            /// <summary>
            /// This is the same as Rows.Count, so it includes rows marked Deleted until
            /// AcceptChanges removes them.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Valid indexes are 0 to Count - 1. Outside that range the Rows collection throws
            /// IndexOutOfRangeException, and the cast itself cannot fail because every row comes
            /// from NewRowFromBuilder.
            /// </summary>
            public tblEmployeePensionFundRow this[int index] {
                get {
                    return ((tblEmployeePensionFundRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row is detached and has only its key filled; every other column is DBNull.
            /// It joins the table, and the uniqueness check, only when passed to Rows.Add.
            /// </summary>
            public tblEmployeePensionFundRow NewtblEmployeePensionFundRow() {
                return ((tblEmployeePensionFundRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base DataTable calls this for every row it makes, so returning the typed class
            /// here is what lets every cast to tblEmployeePensionFundRow succeed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblEmployeePensionFundRow(builder);
            }
            
            /// <summary>
            /// This gives the base DataTable the typed row class to use when it builds arrays of
            /// rows.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblEmployeePensionFundRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblEmployeePensionFundRow : global::System.Data.DataRow {
            
            internal tblEmployeePensionFundRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The key column refuses DBNull, so this getter casts directly without a catch.
            /// Setting a key that another row in the table already has throws ConstraintException.
            /// </summary>
            public int lngPKEmployeePensionFund {
                get {
                    return ((int)(this["lngPKEmployeePensionFund"]));
                }
                set {
                    this["lngPKEmployeePensionFund"] = value;
                }
            }
            
            public int lngFKAEGroup {
                get {
                    try {
                        // If the cell is DBNull, the int cast throws InvalidCastException, which
                        // is rethrown as StrongTypingException with the original kept as the inner
                        // exception.
                        return ((int)(this["lngFKAEGroup"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAEGroup\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKAEGroup"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // The same DBNull rule applies. The setter stores whatever int it is
                        // given, with no lookup against any other table here.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngFKLUPensionSchemeType {
                get {
                    try {
                        // The value is a plain nullable int. Reading it unset throws
                        // StrongTypingException, so callers test
                        // IsNull("lngFKLUPensionSchemeType") first.
                        return ((int)(this["lngFKLUPensionSchemeType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPensionSchemeType\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPensionSchemeType"] = value;
                }
            }
            
            public int lngFKPaymentSource {
                get {
                    try {
                        // This is set independently of the other reference columns. A row may have
                        // this filled while lngFKPensionFund is still DBNull.
                        return ((int)(this["lngFKPaymentSource"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPaymentSource\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPaymentSource"] = value;
                }
            }
            
            public int lngFKPensionFund {
                get {
                    try {
                        // Reading this before it is assigned throws StrongTypingException rather
                        // than returning 0.
                        return ((int)(this["lngFKPensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPensionFund\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPensionFund"] = value;
                }
            }
            
            public bool blnAEPension {
                get {
                    try {
                        // A flag that was never set does not read as false: it throws
                        // StrongTypingException. Code that treats a missing flag as false must
                        // check IsNull before this getter.
                        return ((bool)(this["blnAEPension"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnAEPension\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnAEPension"] = value;
                }
            }
            
            public bool blnDBTransitionalPeriod {
                get {
                    try {
                        // The same DBNull rule as the other flags applies. Writing true or false
                        // replaces the DBNull, and the flag reads back from then on.
                        return ((bool)(this["blnDBTransitionalPeriod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnDBTransitionalPeriod\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnDBTransitionalPeriod"] = value;
                }
            }
            
            public bool blnEeAVCPercentage {
                get {
                    try {
                        // This flag and dblEEPerAVCValue are stored separately. Setting one does
                        // not change the other.
                        return ((bool)(this["blnEeAVCPercentage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEeAVCPercentage\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEeAVCPercentage"] = value;
                }
            }
            
            public bool blnEmployeePercentage {
                get {
                    try {
                        // This is stored independently of dblEePercent, so the flag and the amount
                        // can each be set or left DBNull on their own.
                        return ((bool)(this["blnEmployeePercentage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmployeePercentage\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmployeePercentage"] = value;
                }
            }
            
            public bool blnEmployerPaysEeNIRebate {
                get {
                    try {
                        // Like every flag here, it throws StrongTypingException when read while
                        // DBNull.
                        return ((bool)(this["blnEmployerPaysEeNIRebate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmployerPaysEeNIRebate\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmployerPaysEeNIRebate"] = value;
                }
            }
            
            public bool blnEmployerPercentage {
                get {
                    try {
                        // This flag and dblErPercent are assigned separately, and nothing in this
                        // row class keeps them consistent with each other.
                        return ((bool)(this["blnEmployerPercentage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmployerPercentage\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmployerPercentage"] = value;
                }
            }
            
            public bool blnLimits {
                get {
                    try {
                        // An unset value throws on read. After it has been set, the value is
                        // returned as the stored bool.
                        return ((bool)(this["blnLimits"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnLimits\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnLimits"] = value;
                }
            }
            
            public bool blnMainPension {
                get {
                    try {
                        // No rule here limits how many rows may have this flag true. Each row's
                        // value is stored as given.
                        return ((bool)(this["blnMainPension"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnMainPension\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnMainPension"] = value;
                }
            }
            
            public bool blnOptedOut {
                get {
                    try {
                        // If the cell was never written, reading it throws StrongTypingException
                        // rather than giving false.
                        return ((bool)(this["blnOptedOut"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnOptedOut\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnOptedOut"] = value;
                }
            }
            
            public bool blnSalaryExchange {
                get {
                    try {
                        // This follows the same rule as the other flags: assign it before reading,
                        // or test IsNull("blnSalaryExchange").
                        return ((bool)(this["blnSalaryExchange"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSalaryExchange\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSalaryExchange"] = value;
                }
            }
            
            public double dblEEPerAVCValue {
                get {
                    try {
                        // An unset amount reads as StrongTypingException, not 0.0. Any calculation
                        // over this column must skip or default the rows that are still DBNull.
                        return ((double)(this["dblEEPerAVCValue"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEEPerAVCValue\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblEEPerAVCValue"] = value;
                }
            }
            
            public double dblEePercent {
                get {
                    try {
                        // This stores whatever double it is given, including negative numbers,
                        // with no range check here.
                        return ((double)(this["dblEePercent"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEePercent\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblEePercent"] = value;
                }
            }
            
            public double dblEmpAVCValue {
                get {
                    try {
                        // Same DBNull-to-StrongTypingException rule. For example, a row created
                        // and added without setting this column throws on the first read.
                        return ((double)(this["dblEmpAVCValue"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEmpAVCValue\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblEmpAVCValue"] = value;
                }
            }
            
            public double dblErNICReinvestment {
                get {
                    try {
                        // This double is independent of every other amount column, so setting it
                        // leaves the rest unchanged.
                        return ((double)(this["dblErNICReinvestment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblErNICReinvestment\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblErNICReinvestment"] = value;
                }
            }
            
            public double dblErPercent {
                get {
                    try {
                        // The value is written as given. Reading it before it is set throws
                        // StrongTypingException.
                        return ((double)(this["dblErPercent"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblErPercent\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblErPercent"] = value;
                }
            }
            
            public double dblMPEE {
                get {
                    try {
                        // An unset amount raises StrongTypingException on read, so it never comes
                        // back as a default of 0.
                        return ((double)(this["dblMPEE"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblMPEE\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblMPEE"] = value;
                }
            }
            
            public double dblMPER {
                get {
                    try {
                        // This is read and written the same way as dblMPEE, and each of the two is
                        // stored separately.
                        return ((double)(this["dblMPER"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblMPER\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblMPER"] = value;
                }
            }
            
            public global::System.DateTime dtmPensionEndDate {
                get {
                    try {
                        // A row with no end date holds DBNull, and reading it then throws
                        // StrongTypingException instead of returning a default DateTime. Test
                        // IsNull("dtmPensionEndDate") to tell an open-ended row from a dated one.
                        return ((global::System.DateTime)(this["dtmPensionEndDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmPensionEndDate\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmPensionEndDate"] = value;
                }
            }
            
            public int lngOptIn {
                get {
                    try {
                        // This is a plain nullable int with no range check, so any integer written
                        // is stored.
                        return ((int)(this["lngOptIn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngOptIn\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngOptIn"] = value;
                }
            }
            
            public int lngPenNo {
                get {
                    try {
                        // The value is stored as given. Duplicate values across rows are allowed
                        // because the column has no unique constraint.
                        return ((int)(this["lngPenNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPenNo\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPenNo"] = value;
                }
            }
            
            public int lngWPKEmployeePensionFund {
                get {
                    try {
                        // This is separate from lngPKEmployeePensionFund: changing it does not
                        // affect the primary key or the uniqueness check.
                        return ((int)(this["lngWPKEmployeePensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKEmployeePensionFund\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKEmployeePensionFund"] = value;
                }
            }
            
            public int lngenmPortalRowStatus {
                get {
                    try {
                        // The value is held as a raw int with no check against a set of allowed
                        // codes, and reading it unset throws StrongTypingException.
                        return ((int)(this["lngenmPortalRowStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmPortalRowStatus\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmPortalRowStatus"] = value;
                }
            }
            
            public string strEmployeeSchemeRef {
                get {
                    try {
                        // A DBNull cell fails the string cast with InvalidCastException, which is
                        // rethrown as StrongTypingException, so an unset reference never reads as
                        // null.
                        return ((string)(this["strEmployeeSchemeRef"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEmployeeSchemeRef\' in table \'tblEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["strEmployeeSchemeRef"] = value;
                }
            }
        }
    }
}
