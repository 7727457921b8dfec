/*
 * Defines a typed table of 29 columns (ten bool, seven double, one DateTime, four int, six long
 * and one string) and a row class with a read-write property for each. Rows come from
 * NewtblPortalEmployeePensionFundRow, which runs through the base NewRow into the
 * NewRowFromBuilder override, so every row is the typed class and the indexer's cast holds. Each
 * getter unboxes the stored object to its property's type. Every cell of a new row holds DBNull,
 * because no column sets a default. Reading such a cell fails the cast, and the getter throws
 * StrongTypingException naming the column.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalEmployeePensionFund : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalEmployeePensionFundDataTable : global::System.Data.TypedTableBase<tblPortalEmployeePensionFundRow> {
            
            public tblPortalEmployeePensionFundDataTable() {
                this.TableName = "tblPortalEmployeePensionFund";
                // Columns take ordinals in the order added, so lngWPKPortalEmployeePensionFund is
                // 0, blnAEPension is 1 and strEmployeeSchemeRef is 28; anything reading ItemArray
                // by position depends on this order. Names must stay distinct, because Columns.Add
                // throws DuplicateNameException on a repeated name.
                this.Columns.Add("lngWPKPortalEmployeePensionFund", typeof(long));
                this.Columns.Add("blnAEPension", typeof(bool));
                this.Columns.Add("blnDBTransitionalPeriod", typeof(bool));
                this.Columns.Add("blnEeAVCPercentage", typeof(bool));
                this.Columns.Add("blnEmployeePercentage", typeof(bool));
                this.Columns.Add("blnEmployerPaysEeNiRebate", typeof(bool));
                this.Columns.Add("blnEmployerPercentage", typeof(bool));
                this.Columns.Add("blnLimits", typeof(bool));
                this.Columns.Add("blnMainPension", typeof(bool));
                this.Columns.Add("blnOptedOut", typeof(bool));
                this.Columns.Add("blnSalaryExchange", typeof(bool));
                // The seven double columns start as DBNull in each new row, not 0.0, so their
                // getters throw until each value is assigned.
                this.Columns.Add("dblEEPerAVCValue", typeof(double));
                this.Columns.Add("dblEePercent", typeof(double));
                this.Columns.Add("dblEmpAVCValue", typeof(double));
                this.Columns.Add("dblErNICReinvestment", typeof(double));
                this.Columns.Add("dblErPercent", typeof(double));
                this.Columns.Add("dblMPEE", typeof(double));
                this.Columns.Add("dblMPER", typeof(double));
                this.Columns.Add("dtmPensionEndDate", typeof(global::System.DateTime));
                // These four lng-prefixed columns are int, while the lngWFK columns below are
                // long. Each property casts to its own column's type, so a property and its column
                // must change type together.
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngOptIn", typeof(int));
                this.Columns.Add("lngPenNo", typeof(int));
                this.Columns.Add("lngPKEmployeePensionFund", typeof(int));
                this.Columns.Add("lngWFKPortalAEGroup", typeof(long));
                this.Columns.Add("lngWFKPortalEmployee", typeof(long));
                this.Columns.Add("lngWFKPortalPaymentSource", typeof(long));
                this.Columns.Add("lngWFKPortalPensionFund", typeof(long));
                this.Columns.Add("lngWFKPortalRegistration", typeof(long));
                this.Columns.Add("strEmployeeSchemeRef", typeof(string));
            }
            
            public int Count {
                get {
                    // Counts rows marked Deleted until AcceptChanges, and does not count a row
                    // built by the factory until it is added.
                    return this.Rows.Count;
                }
            }
            
            public tblPortalEmployeePensionFundRow this[int index] {
                get {
                    // Throws IndexOutOfRangeException when index is below 0 or at or above Count.
                    return ((tblPortalEmployeePensionFundRow)(this.Rows[index]));
                }
            }
            
            public tblPortalEmployeePensionFundRow NewtblPortalEmployeePensionFundRow() {
                // Returns a detached row whose 29 cells all hold DBNull. Assign the values the
                // caller needs, then add the row with Rows.Add.
                return ((tblPortalEmployeePensionFundRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // Called by the base NewRow; this override makes every row of this table castable
                // to tblPortalEmployeePensionFundRow.
                return new tblPortalEmployeePensionFundRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                // Reports the typed row class to the base DataTable for the arrays of rows it
                // builds.
                return typeof(tblPortalEmployeePensionFundRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalEmployeePensionFundRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, and it takes a DataRowBuilder, which only DataTable supplies, so rows are
            /// made through NewRowFromBuilder.
            /// </summary>
            internal tblPortalEmployeePensionFundRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public long lngWPKPortalEmployeePensionFund {
                get {
                    try {
                        // Unboxes as long to match the column. Reading before a value is set
                        // throws StrongTypingException, because the cell holds DBNull.
                        return ((long)(this["lngWPKPortalEmployeePensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPortalEmployeePensionFund\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    // Assigning to a row that is already in the table and Unchanged marks it
                    // Modified; a row in the Added state stays Added.
                    this["lngWPKPortalEmployeePensionFund"] = value;
                }
            }
            
            public bool blnAEPension {
                get {
                    try {
                        // A bool cell that was never assigned holds DBNull, not false, so this
                        // getter throws instead of returning false. Call IsNull("blnAEPension")
                        // first when the value may be absent.
                        return ((bool)(this["blnAEPension"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnAEPension\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    // Assigning false stores a real value, after which the getter returns false
                    // instead of throwing.
                    this["blnAEPension"] = value;
                }
            }
            
            public bool blnDBTransitionalPeriod {
                get {
                    try {
                        // The catch covers only InvalidCastException. A column name missing from
                        // the table would come out as the indexer's ArgumentException instead.
                        return ((bool)(this["blnDBTransitionalPeriod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnDBTransitionalPeriod\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnDBTransitionalPeriod"] = value;
                }
            }
            
            public bool blnEeAVCPercentage {
                get {
                    try {
                        // Like every bool property here, the unbox needs a boxed bool. The
                        // column's bool type makes DBNull the only value that reaches the catch.
                        return ((bool)(this["blnEeAVCPercentage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEeAVCPercentage\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEeAVCPercentage"] = value;
                }
            }
            
            public bool blnEmployeePercentage {
                get {
                    try {
                        // Throws StrongTypingException on a fresh row, because the table gives
                        // this column no default.
                        return ((bool)(this["blnEmployeePercentage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmployeePercentage\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmployeePercentage"] = value;
                }
            }
            
            public bool blnEmployerPaysEeNiRebate {
                get {
                    try {
                        // The message in the catch names this column and the table, which tells
                        // apart which of the ten flags was unset.
                        return ((bool)(this["blnEmployerPaysEeNiRebate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmployerPaysEeNiRebate\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmployerPaysEeNiRebate"] = value;
                }
            }
            
            public bool blnEmployerPercentage {
                get {
                    try {
                        // Unboxes as bool. A stored true or false returns directly, and only
                        // DBNull fails.
                        return ((bool)(this["blnEmployerPercentage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmployerPercentage\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmployerPercentage"] = value;
                }
            }
            
            public bool blnLimits {
                get {
                    try {
                        // Reads the column by name on each call, so the property sees the row's
                        // current version of the value.
                        return ((bool)(this["blnLimits"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnLimits\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnLimits"] = value;
                }
            }
            
            public bool blnMainPension {
                get {
                    try {
                        // Throws until assigned. After the setter stores a value, the getter
                        // returns that value.
                        return ((bool)(this["blnMainPension"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnMainPension\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnMainPension"] = value;
                }
            }
            
            public bool blnOptedOut {
                get {
                    try {
                        // Unset reads throw, so code testing this flag on a row straight from the
                        // factory must assign it or check IsNull first.
                        return ((bool)(this["blnOptedOut"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnOptedOut\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnOptedOut"] = value;
                }
            }
            
            public bool blnSalaryExchange {
                get {
                    try {
                        // DBNull here means no value was stored and is reported as an exception,
                        // never as false.
                        return ((bool)(this["blnSalaryExchange"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSalaryExchange\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSalaryExchange"] = value;
                }
            }
            
            public double dblEEPerAVCValue {
                get {
                    try {
                        // Unboxes as double. A value stored through the setter reads back
                        // unchanged, and DBNull raises StrongTypingException.
                        return ((double)(this["dblEEPerAVCValue"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEEPerAVCValue\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblEEPerAVCValue"] = value;
                }
            }
            
            public double dblEePercent {
                get {
                    try {
                        // The unbox needs the boxed object to be exactly double. The column's
                        // double type ensures stored values are, so only DBNull reaches the catch.
                        return ((double)(this["dblEePercent"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEePercent\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblEePercent"] = value;
                }
            }
            
            public double dblEmpAVCValue {
                get {
                    try {
                        // An unset cell throws instead of reading as zero, so a sum over rows must
                        // skip or fill null cells first.
                        return ((double)(this["dblEmpAVCValue"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEmpAVCValue\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblEmpAVCValue"] = value;
                }
            }
            
            public double dblErNICReinvestment {
                get {
                    try {
                        // Throws StrongTypingException on a new row until the value is assigned.
                        return ((double)(this["dblErNICReinvestment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblErNICReinvestment\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblErNICReinvestment"] = value;
                }
            }
            
            public double dblErPercent {
                get {
                    try {
                        // Reads the current value by column name. If the cell holds DBNull, the
                        // InvalidCastException is rethrown with this column named.
                        return ((double)(this["dblErPercent"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblErPercent\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblErPercent"] = value;
                }
            }
            
            public double dblMPEE {
                get {
                    try {
                        // Like the other double properties, this one gives no 0.0 fallback; check
                        // IsNull("dblMPEE") when the value may be missing.
                        return ((double)(this["dblMPEE"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblMPEE\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblMPEE"] = value;
                }
            }
            
            public double dblMPER {
                get {
                    try {
                        // Unboxes as double and throws StrongTypingException for an unset cell.
                        return ((double)(this["dblMPER"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblMPER\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblMPER"] = value;
                }
            }
            
            public global::System.DateTime dtmPensionEndDate {
                get {
                    try {
                        // DateTime is a value type, so an unset cell cannot come back as null. The
                        // getter throws StrongTypingException until a date is assigned.
                        return ((global::System.DateTime)(this["dtmPensionEndDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmPensionEndDate\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    // The column is typed DateTime, so the assigned value is stored as given.
                    this["dtmPensionEndDate"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // Unboxes as int to match its int column. Unboxing a boxed int as long
                        // would throw, so the int and long key columns cannot share one cast.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngOptIn {
                get {
                    try {
                        // Declared int like its column, despite the lng prefix. An unset cell
                        // throws StrongTypingException.
                        return ((int)(this["lngOptIn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngOptIn\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngOptIn"] = value;
                }
            }
            
            public int lngPenNo {
                get {
                    try {
                        // Unboxes as int; DBNull in the cell raises StrongTypingException naming
                        // lngPenNo.
                        return ((int)(this["lngPenNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPenNo\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPenNo"] = value;
                }
            }
            
            public int lngPKEmployeePensionFund {
                get {
                    try {
                        // An int column, unlike the long lngWPKPortalEmployeePensionFund column.
                        // Reading it before assignment throws.
                        return ((int)(this["lngPKEmployeePensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKEmployeePensionFund\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKEmployeePensionFund"] = value;
                }
            }
            
            public long lngWFKPortalAEGroup {
                get {
                    try {
                        // Unboxes as long to match its column, like each lngWFK column here.
                        return ((long)(this["lngWFKPortalAEGroup"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalAEGroup\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalAEGroup"] = value;
                }
            }
            
            public long lngWFKPortalEmployee {
                get {
                    try {
                        // Throws StrongTypingException when no value has been stored, so a new row
                        // needs it assigned before it is read.
                        return ((long)(this["lngWFKPortalEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalEmployee\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalEmployee"] = value;
                }
            }
            
            public long lngWFKPortalPaymentSource {
                get {
                    try {
                        // Reads the long by name. DBNull fails the unbox and is rethrown with this
                        // column named.
                        return ((long)(this["lngWFKPortalPaymentSource"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalPaymentSource\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalPaymentSource"] = value;
                }
            }
            
            public long lngWFKPortalPensionFund {
                get {
                    try {
                        // Unboxes as long; an unset cell throws instead of returning 0.
                        return ((long)(this["lngWFKPortalPensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalPensionFund\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalPensionFund"] = value;
                }
            }
            
            public long lngWFKPortalRegistration {
                get {
                    try {
                        // Same long unbox as the other lngWFK properties. The catch names this
                        // column and this table in its message.
                        return ((long)(this["lngWFKPortalRegistration"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalRegistration\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalRegistration"] = value;
                }
            }
            
            public string strEmployeeSchemeRef {
                get {
                    try {
                        // Casting DBNull to string throws InvalidCastException instead of giving
                        // null, so an unset reference raises StrongTypingException.
                        return ((string)(this["strEmployeeSchemeRef"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEmployeeSchemeRef\' in table \'tblPortalEmployeePensionFund\' is DBNull.", e);
                    }
                }
                set {
                    // Stores the value in the string column. This is the last of the 29
                    // properties, in the same order as the columns added by the table constructor.
                    this["strEmployeeSchemeRef"] = value;
                }
            }
        }
    }
}
