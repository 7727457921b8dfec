/*
 * Defines a typed table of activity records and the row class that reads and writes its twenty-six
 * columns by name. The constructor builds the schema: an auto-numbered integer key followed by
 * link, flag, duration, date, integer, enum-coded integer and text columns. The base table calls
 * NewRowFromBuilder for each row it creates, so every row is a tblActivityRow. Every non-key
 * column accepts DBNull, and each of their getters converts the failed cast into a
 * StrongTypingException that names the column. The enum-coded columns are plain int columns, so
 * the table stores any integer in them; no check ties them to an enumeration.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstActivity : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblActivityDataTable : global::System.Data.TypedTableBase<tblActivityRow> {
            
            public tblActivityDataTable() {
                this.TableName = "tblActivity";
                global::System.Data.DataColumn columnlngPKActivity = this.Columns.Add("lngPKActivity", typeof(int));
                // Auto-increment with seed and step -1 numbers new rows -1, -2, -3, so locally
                // added activities get negative keys that stay apart from zero or positive keys
                // already in the table.
                columnlngPKActivity.AutoIncrement = true;
                columnlngPKActivity.AutoIncrementSeed = -1;
                columnlngPKActivity.AutoIncrementStep = -1;
                columnlngPKActivity.AllowDBNull = false;
                // As the primary key the column is unique: giving two rows the same lngPKActivity
                // throws a ConstraintException while constraints are enforced.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKActivity };
                // Column order here fixes each column's ordinal. LoadDataRow and ItemArray map
                // values by that order, so reordering these lines changes which array slot fills
                // which column, though the named properties are unaffected.
                this.Columns.Add("lngFKAssignedTo", typeof(int));
                this.Columns.Add("lngFKCreatedBy", typeof(int));
                this.Columns.Add("lngFKLUActivityGroup", typeof(int));
                this.Columns.Add("lngFKLUActivityType", typeof(int));
                this.Columns.Add("lngFKLUPayFrequency", typeof(int));
                this.Columns.Add("lngFKOwner", typeof(int));
                // Added with default settings, so a row may hold DBNull here rather than false;
                // reading blnRecurringActivity then throws instead of returning false.
                this.Columns.Add("blnRecurringActivity", typeof(bool));
                // Both duration columns store double. The table adds no unit and no range check,
                // so negative or NaN values are accepted as written.
                this.Columns.Add("dblActualDuration", typeof(double));
                this.Columns.Add("dblEstimatedDuration", typeof(double));
                // The six date columns store System.DateTime values as set, and no rule orders
                // them; dtmActualEnd may be earlier than dtmActualStart.
                this.Columns.Add("dtmActualEnd", typeof(global::System.DateTime));
                this.Columns.Add("dtmActualStart", typeof(global::System.DateTime));
                this.Columns.Add("dtmCreatedOn", typeof(global::System.DateTime));
                this.Columns.Add("dtmDueDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmModifiedOn", typeof(global::System.DateTime));
                this.Columns.Add("dtmPayslipDate", typeof(global::System.DateTime));
                // lngDayInMonth and lngPayWM are plain ints with no bounds enforced by the table;
                // 0 or 45 is stored as given.
                this.Columns.Add("lngDayInMonth", typeof(int));
                this.Columns.Add("lngPayWM", typeof(int));
                // The lngenm columns hold integer codes. Any int is accepted, and casting one to
                // an enum in calling code yields an unnamed value if the code matches no member.
                this.Columns.Add("lngenmAction", typeof(int));
                this.Columns.Add("lngenmDayOfWeek", typeof(int));
                this.Columns.Add("lngenmProgress", typeof(int));
                this.Columns.Add("lngenmRecurringType", typeof(int));
                this.Columns.Add("lngenmState", typeof(int));
                this.Columns.Add("lngenmWeekInMonth", typeof(int));
                // Text columns have no MaxLength set here, so the table accepts strings of any
                // length.
                this.Columns.Add("strDescription", typeof(string));
                this.Columns.Add("strSubject", typeof(string));
                this.Columns.Add("strTaxYear", typeof(string));
            }
            
            /// <summary>
            /// Reports every row in the collection, including rows marked Deleted until
            /// AcceptChanges removes them, so it can exceed the number of live activities.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Every row the table creates passes through here, which keeps the property casts in
            /// callers valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblActivityRow(builder);
            }
            
            /// <summary>
            /// Gives the base table the row class, so row arrays it builds hold tblActivityRow.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblActivityRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblActivityRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so outside the assembly new activities start from the table's NewRow and
            /// are added with Rows.Add; until then the row is Detached.
            /// </summary>
            internal tblActivityRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKActivity {
                get {
                    // No DBNull guard is needed: the key disallows DBNull and is filled by
                    // auto-increment when the row is created.
                    return ((int)(this["lngPKActivity"]));
                }
                set {
                    // Overwriting the key of a row already in the table is checked against the
                    // unique constraint at once, so a duplicate throws and the old value stays.
                    this["lngPKActivity"] = value;
                }
            }
            
            public int lngFKAssignedTo {
                get {
                    // Each link column is read by name and unboxed to int. An unset link holds
                    // DBNull, so the cast throws InvalidCastException, which is rethrown below
                    // with the column name.
                    try {
                        return ((int)(this["lngFKAssignedTo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAssignedTo\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    // Setting a column on an Unchanged row marks it Modified and raises the
                    // table's ColumnChanging and ColumnChanged events.
                    this["lngFKAssignedTo"] = value;
                }
            }
            
            public int lngFKCreatedBy {
                get {
                    try {
                        return ((int)(this["lngFKCreatedBy"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCreatedBy\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCreatedBy"] = value;
                }
            }
            
            public int lngFKLUActivityGroup {
                get {
                    try {
                        return ((int)(this["lngFKLUActivityGroup"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUActivityGroup\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUActivityGroup"] = value;
                }
            }
            
            public int lngFKLUActivityType {
                get {
                    try {
                        return ((int)(this["lngFKLUActivityType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUActivityType\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUActivityType"] = value;
                }
            }
            
            public int lngFKLUPayFrequency {
                get {
                    try {
                        return ((int)(this["lngFKLUPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPayFrequency\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPayFrequency"] = value;
                }
            }
            
            public int lngFKOwner {
                get {
                    try {
                        return ((int)(this["lngFKOwner"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKOwner\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKOwner"] = value;
                }
            }
            
            public bool blnRecurringActivity {
                get {
                    try {
                        // Returns the stored bool only when one was set; an unset flag is DBNull
                        // and throws, so callers wanting false by default check
                        // IsNull("blnRecurringActivity") first.
                        return ((bool)(this["blnRecurringActivity"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnRecurringActivity\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["blnRecurringActivity"] = value;
                }
            }
            
            public double dblActualDuration {
                get {
                    try {
                        // The unboxing cast needs a boxed double, which the column type ensures,
                        // so the only failure that arrives here is DBNull.
                        return ((double)(this["dblActualDuration"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblActualDuration\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["dblActualDuration"] = value;
                }
            }
            
            public double dblEstimatedDuration {
                get {
                    try {
                        return ((double)(this["dblEstimatedDuration"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEstimatedDuration\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["dblEstimatedDuration"] = value;
                }
            }
            
            public global::System.DateTime dtmActualEnd {
                get {
                    try {
                        // Dates come back exactly as stored; an unset date throws, not
                        // DateTime.MinValue.
                        return ((global::System.DateTime)(this["dtmActualEnd"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmActualEnd\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmActualEnd"] = value;
                }
            }
            
            public global::System.DateTime dtmActualStart {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmActualStart"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmActualStart\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmActualStart"] = value;
                }
            }
            
            public global::System.DateTime dtmCreatedOn {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmCreatedOn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmCreatedOn\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmCreatedOn"] = value;
                }
            }
            
            public global::System.DateTime dtmDueDate {
                get {
                    try {
                        // dtmDueDate, like the other dates, may be DBNull on a freshly added row
                        // because the constructor gives it no default.
                        return ((global::System.DateTime)(this["dtmDueDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmDueDate\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmDueDate"] = value;
                }
            }
            
            public global::System.DateTime dtmModifiedOn {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmModifiedOn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmModifiedOn\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmModifiedOn"] = value;
                }
            }
            
            public global::System.DateTime dtmPayslipDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmPayslipDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmPayslipDate\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmPayslipDate"] = value;
                }
            }
            
            public int lngDayInMonth {
                get {
                    try {
                        // Returns whatever int was stored, with no check that it is a valid day of
                        // a month.
                        return ((int)(this["lngDayInMonth"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngDayInMonth\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["lngDayInMonth"] = value;
                }
            }
            
            public int lngPayWM {
                get {
                    try {
                        // An unset lngPayWM reads as an exception, not zero; callers must test
                        // IsNull to tell the two apart.
                        return ((int)(this["lngPayWM"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPayWM\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPayWM"] = value;
                }
            }
            
            public int lngenmAction {
                get {
                    try {
                        // Hands back the raw code; mapping it to meaning is left to the caller.
                        return ((int)(this["lngenmAction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmAction\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmAction"] = value;
                }
            }
            
            public int lngenmDayOfWeek {
                get {
                    try {
                        return ((int)(this["lngenmDayOfWeek"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmDayOfWeek\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmDayOfWeek"] = value;
                }
            }
            
            public int lngenmProgress {
                get {
                    try {
                        return ((int)(this["lngenmProgress"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmProgress\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                // Reading or writing any property of a row that has been deleted, before changes
                // are accepted, throws DeletedRowInaccessibleException from the DataRow indexer.
                set {
                    this["lngenmProgress"] = value;
                }
            }
            
            public int lngenmRecurringType {
                get {
                    try {
                        return ((int)(this["lngenmRecurringType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmRecurringType\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmRecurringType"] = value;
                }
            }
            
            public int lngenmState {
                get {
                    try {
                        return ((int)(this["lngenmState"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmState\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmState"] = value;
                }
            }
            
            public int lngenmWeekInMonth {
                get {
                    try {
                        return ((int)(this["lngenmWeekInMonth"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmWeekInMonth\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmWeekInMonth"] = value;
                }
            }
            
            public string strDescription {
                get {
                    try {
                        // An empty description is a stored value and returns "", while an unset
                        // one is DBNull and throws here.
                        return ((string)(this["strDescription"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strDescription\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["strDescription"] = value;
                }
            }
            
            public string strSubject {
                get {
                    try {
                        return ((string)(this["strSubject"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSubject\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["strSubject"] = value;
                }
            }
            
            public string strTaxYear {
                get {
                    try {
                        // strTaxYear is free text: the table checks neither its format nor its
                        // length.
                        return ((string)(this["strTaxYear"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strTaxYear\' in table \'tblActivity\' is DBNull.", e);
                    }
                }
                set {
                    // The value is stored in the current edit, or straight into the row outside
                    // BeginEdit, and is kept only until RejectChanges or a failed EndEdit rolls it
                    // back.
                    this["strTaxYear"] = value;
                }
            }
        }
    }
}
