/*
 * Defines the typed table and row classes for addition and deduction records. The table's
 * constructor builds the whole schema: an auto-incrementing integer key followed by nullable
 * integer, boolean, double and string columns. NewRowFromBuilder makes every row the table creates
 * a tblAdditionDeductionRow, so the indexer and NewtblAdditionDeductionRow can cast to it, and
 * each typed property reads or writes one column by name. Apart from the key, any column may be
 * DBNull, and its getter reports that as a StrongTypingException naming the column and table.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstAdditionDeduction : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblAdditionDeductionDataTable : global::System.Data.TypedTableBase<tblAdditionDeductionRow> {
            
            /// <summary>
            /// Column order sets the ordinals: lngPKAdditionDeduction is 0, lngFKBillingRate 1, and
            /// strShortDesc, added last, is 29; ItemArray and positional indexing follow this
            /// order, so inserting a column shifts every later ordinal.
            /// </summary>
            public tblAdditionDeductionDataTable() {
                this.TableName = "tblAdditionDeduction";
                global::System.Data.DataColumn columnlngPKAdditionDeduction = this.Columns.Add("lngPKAdditionDeduction", typeof(int));
                columnlngPKAdditionDeduction.AutoIncrement = true;
                // With seed -1 and step -1 the first three new rows get keys -1, -2 and -3, apart
                // from any non-negative keys already in the table.
                columnlngPKAdditionDeduction.AutoIncrementSeed = -1;
                columnlngPKAdditionDeduction.AutoIncrementStep = -1;
                columnlngPKAdditionDeduction.AllowDBNull = false;
                // The primary key makes the column unique, so Rows.Add of a row whose key is
                // already present throws ConstraintException, and Rows.Find searches by this
                // column.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKAdditionDeduction };
                // None of the following columns sets AllowDBNull or DefaultValue, so each starts
                // as DBNull in a new row and may be left that way.
                this.Columns.Add("lngFKBillingRate", typeof(int));
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKCustomer", typeof(int));
                this.Columns.Add("lngFKDepartment", typeof(int));
                this.Columns.Add("lngFKGeneralLedger", typeof(int));
                // Each flag column holds true, false or DBNull; its typed property exposes only
                // the first two and throws on the third.
                this.Columns.Add("blnAddition", typeof(bool));
                this.Columns.Add("blnAttachableEarnings", typeof(bool));
                this.Columns.Add("blnBACSDeduction", typeof(bool));
                this.Columns.Add("blnCISDedn", typeof(bool));
                this.Columns.Add("blnCarryForwardDeficit", typeof(bool));
                this.Columns.Add("blnGrossUp", typeof(bool));
                this.Columns.Add("blnHoliday", typeof(bool));
                this.Columns.Add("blnHolidayCredits", typeof(bool));
                this.Columns.Add("blnHolidayPay", typeof(bool));
                this.Columns.Add("blnNIC", typeof(bool));
                this.Columns.Add("blnPension", typeof(bool));
                this.Columns.Add("blnQualifyingEarnings", typeof(bool));
                this.Columns.Add("blnReducingBalance", typeof(bool));
                this.Columns.Add("blnSalaryExchange", typeof(bool));
                this.Columns.Add("blnTax", typeof(bool));
                this.Columns.Add("blnUmbrellaExp", typeof(bool));
                this.Columns.Add("blnVar", typeof(bool));
                // These columns store System.Double, so the casts in dblMultiplier and
                // dblOptionalRate unbox a double directly.
                this.Columns.Add("dblMultiplier", typeof(double));
                this.Columns.Add("dblOptionalRate", typeof(double));
                this.Columns.Add("lngPayslipPriority", typeof(int));
                this.Columns.Add("lngWPKAdditionDeduction", typeof(int));
                this.Columns.Add("lngenmPortalRowStatus", typeof(int));
                // No MaxLength is set on the string columns, so the table itself does not limit
                // their length.
                this.Columns.Add("strDescription", typeof(string));
                this.Columns.Add("strShortDesc", typeof(string));
            }
            
            /// <summary>
            /// Includes rows marked Deleted until changes are accepted, so it can exceed the number
            /// of rows a caller sees as current.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Valid indexes run from 0 to Count - 1; anything else throws from the Rows
            /// collection.
            /// </summary>
            public tblAdditionDeductionRow this[int index] {
                get {
                    return ((tblAdditionDeductionRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row has this schema but is not added; Rows.Add attaches it and enforces key
            /// uniqueness.
            /// </summary>
            public tblAdditionDeductionRow NewtblAdditionDeductionRow() {
                return ((tblAdditionDeductionRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Every row DataTable builds, through NewRow or while loading data, passes through
            /// here, which is what lets the typed casts elsewhere succeed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblAdditionDeductionRow(builder);
            }
            
            /// <summary>
            /// Lets DataTable create arrays of rows, such as the results of Select, as
            /// tblAdditionDeductionRow arrays at run time.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblAdditionDeductionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblAdditionDeductionRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Takes the builder the table supplies; being internal, it keeps callers outside the
            /// assembly from constructing rows directly.
            /// </summary>
            internal tblAdditionDeductionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No catch because the column disallows DBNull; the setter can change the key, and
            /// with constraints enforced a value already used by another row in the table throws
            /// ConstraintException.
            /// </summary>
            public int lngPKAdditionDeduction {
                get {
                    return ((int)(this["lngPKAdditionDeduction"]));
                }
                set {
                    this["lngPKAdditionDeduction"] = value;
                }
            }
            
            /// <summary>
            /// Trace for a missing value: a new row never given lngFKBillingRate holds DBNull, the
            /// indexer returns DBNull.Value, the int cast throws InvalidCastException, and the
            /// catch rethrows it as StrongTypingException with the cast failure as inner exception.
            /// </summary>
            public int lngFKBillingRate {
                get {
                    try {
                        return ((int)(this["lngFKBillingRate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The message is fixed text naming this column and table, so it reads the
                        // same whichever row failed.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBillingRate\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                // The int parameter cannot carry DBNull; to clear lngFKBillingRate, assign
                // DBNull.Value through the row indexer.
                set {
                    this["lngFKBillingRate"] = value;
                }
            }
            
            /// <summary>
            /// Both accessors address the column by name, so renaming it in the constructor without
            /// changing this string makes them throw ArgumentException for an unknown column.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            /// <summary>
            /// Returns only the stored number; nothing in this row class checks that it matches a
            /// row in any other table.
            /// </summary>
            public int lngFKCustomer {
                get {
                    try {
                        return ((int)(this["lngFKCustomer"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCustomer\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCustomer"] = value;
                }
            }
            
            /// <summary>
            /// Check IsNull("lngFKDepartment") before reading when the department may be unset.
            /// </summary>
            public int lngFKDepartment {
                get {
                    try {
                        return ((int)(this["lngFKDepartment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKDepartment\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKDepartment"] = value;
                }
            }
            
            /// <summary>
            /// Zero and DBNull are different states here: 0 reads back as 0, while DBNull throws.
            /// </summary>
            public int lngFKGeneralLedger {
                get {
                    try {
                        return ((int)(this["lngFKGeneralLedger"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKGeneralLedger\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKGeneralLedger"] = value;
                }
            }
            
            /// <summary>
            /// An unset flag does not read as false: a new row's blnAddition is DBNull, so the
            /// getter throws until the flag is assigned.
            /// </summary>
            public bool blnAddition {
                get {
                    try {
                        return ((bool)(this["blnAddition"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnAddition\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["blnAddition"] = value;
                }
            }
            
            /// <summary>
            /// Code that wants a default for a missing flag has to test IsNull first and supply
            /// that default itself.
            /// </summary>
            public bool blnAttachableEarnings {
                get {
                    try {
                        return ((bool)(this["blnAttachableEarnings"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnAttachableEarnings\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["blnAttachableEarnings"] = value;
                }
            }
            
            public bool blnBACSDeduction {
                get {
                    try {
                        return ((bool)(this["blnBACSDeduction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnBACSDeduction\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["blnBACSDeduction"] = value;
                }
            }
            
            public bool blnCISDedn {
                get {
                    try {
                        return ((bool)(this["blnCISDedn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnCISDedn\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["blnCISDedn"] = value;
                }
            }
            
            /// <summary>
            /// Setting a flag to false stores false, not DBNull: afterwards IsNull returns false
            /// and the getter returns false.
            /// </summary>
            public bool blnCarryForwardDeficit {
                get {
                    try {
                        return ((bool)(this["blnCarryForwardDeficit"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnCarryForwardDeficit\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["blnCarryForwardDeficit"] = value;
                }
            }
            
            public bool blnGrossUp {
                get {
                    try {
                        return ((bool)(this["blnGrossUp"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnGrossUp\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["blnGrossUp"] = value;
                }
            }
            
            public bool blnHoliday {
                get {
                    try {
                        return ((bool)(this["blnHoliday"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnHoliday\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["blnHoliday"] = value;
                }
            }
            
            public bool blnHolidayCredits {
                get {
                    try {
                        return ((bool)(this["blnHolidayCredits"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnHolidayCredits\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["blnHolidayCredits"] = value;
                }
            }
            
            /// <summary>
            /// blnHoliday, blnHolidayCredits and blnHolidayPay are separate columns; setting one
            /// leaves the others unchanged.
            /// </summary>
            public bool blnHolidayPay {
                get {
                    try {
                        return ((bool)(this["blnHolidayPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnHolidayPay\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["blnHolidayPay"] = value;
                }
            }
            
            public bool blnNIC {
                get {
                    try {
                        return ((bool)(this["blnNIC"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnNIC\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["blnNIC"] = value;
                }
            }
            
            /// <summary>
            /// The table has no rule making any of these flags exclusive, so a row can hold any
            /// combination of them.
            /// </summary>
            public bool blnPension {
                get {
                    try {
                        return ((bool)(this["blnPension"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPension\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPension"] = value;
                }
            }
            
            public bool blnQualifyingEarnings {
                get {
                    try {
                        return ((bool)(this["blnQualifyingEarnings"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnQualifyingEarnings\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["blnQualifyingEarnings"] = value;
                }
            }
            
            /// <summary>
            /// Assigning a new value to a row that is in the table and Unchanged moves its RowState
            /// to Modified.
            /// </summary>
            public bool blnReducingBalance {
                get {
                    try {
                        return ((bool)(this["blnReducingBalance"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnReducingBalance\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["blnReducingBalance"] = value;
                }
            }
            
            public bool blnSalaryExchange {
                get {
                    try {
                        return ((bool)(this["blnSalaryExchange"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSalaryExchange\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSalaryExchange"] = value;
                }
            }
            
            /// <summary>
            /// On a row that has been deleted but not yet accepted, the indexer itself throws
            /// DeletedRowInaccessibleException, which this catch does not handle.
            /// </summary>
            public bool blnTax {
                get {
                    try {
                        return ((bool)(this["blnTax"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnTax\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["blnTax"] = value;
                }
            }
            
            public bool blnUmbrellaExp {
                get {
                    try {
                        return ((bool)(this["blnUmbrellaExp"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnUmbrellaExp\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["blnUmbrellaExp"] = value;
                }
            }
            
            /// <summary>
            /// A read between adding a row and setting blnVar throws, as with every other flag.
            /// </summary>
            public bool blnVar {
                get {
                    try {
                        return ((bool)(this["blnVar"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnVar\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["blnVar"] = value;
                }
            }
            
            /// <summary>
            /// Returns the stored double unchanged; this class applies no rounding or range check,
            /// so 0, negatives and NaN come back as stored.
            /// </summary>
            public double dblMultiplier {
                get {
                    try {
                        return ((double)(this["dblMultiplier"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblMultiplier\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["dblMultiplier"] = value;
                }
            }
            
            /// <summary>
            /// An unset dblOptionalRate throws rather than returning 0.0; test IsNull first where
            /// the rate may be absent.
            /// </summary>
            public double dblOptionalRate {
                get {
                    try {
                        return ((double)(this["dblOptionalRate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblOptionalRate\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["dblOptionalRate"] = value;
                }
            }
            
            /// <summary>
            /// Nothing in the table keeps lngPayslipPriority unique, so two rows may share a value.
            /// </summary>
            public int lngPayslipPriority {
                get {
                    try {
                        return ((int)(this["lngPayslipPriority"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPayslipPriority\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPayslipPriority"] = value;
                }
            }
            
            /// <summary>
            /// Unlike lngPKAdditionDeduction, this column is not auto-incremented and allows
            /// DBNull, so it has to be set explicitly.
            /// </summary>
            public int lngWPKAdditionDeduction {
                get {
                    try {
                        return ((int)(this["lngWPKAdditionDeduction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKAdditionDeduction\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKAdditionDeduction"] = value;
                }
            }
            
            /// <summary>
            /// The stored int is returned as is; no range is imposed, so any int, including
            /// negatives, is accepted.
            /// </summary>
            public int lngenmPortalRowStatus {
                get {
                    try {
                        return ((int)(this["lngenmPortalRowStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmPortalRowStatus\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmPortalRowStatus"] = value;
                }
            }
            
            /// <summary>
            /// The cast from DBNull.Value to string also throws InvalidCastException, because
            /// DBNull is not a string, so a null field surfaces as StrongTypingException rather
            /// than as a null reference.
            /// </summary>
            public string strDescription {
                get {
                    try {
                        return ((string)(this["strDescription"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strDescription\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["strDescription"] = value;
                }
            }
            
            /// <summary>
            /// An empty string is a stored value and reads back as empty; only DBNull makes this
            /// getter throw.
            /// </summary>
            public string strShortDesc {
                get {
                    try {
                        return ((string)(this["strShortDesc"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strShortDesc\' in table \'tblAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    // As with every setter here, writing to a row in the Deleted state throws
                    // DeletedRowInaccessibleException.
                    this["strShortDesc"] = value;
                }
            }
        }
    }
}
