/*
 * Holds pay records in memory as a typed table: a locally generated negative integer key, followed
 * by optional integer columns, three double amounts and a pay date. The table constructor defines
 * every column in a fixed order. NewtblPayRow obtains typed rows through NewRow and the
 * NewRowFromBuilder override, and tblPayRow maps each property to the column of the same name.
 * Apart from the key, every column may hold DBNull, and reading such a column throws
 * StrongTypingException instead of returning a default.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPay : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPayDataTable : global::System.Data.TypedTableBase<tblPayRow> {
            
            public tblPayDataTable() {
                this.TableName = "tblPay";
                // The key starts at -1 and steps by -1, so the first three rows created get -1, -2
                // and -3. It cannot be DBNull, and as the primary key it causes a second row with
                // the same value to be rejected when added.
                global::System.Data.DataColumn columnlngPKPay = this.Columns.Add("lngPKPay", typeof(int));
                columnlngPKPay.AutoIncrement = true;
                columnlngPKPay.AutoIncrementSeed = -1;
                columnlngPKPay.AutoIncrementStep = -1;
                columnlngPKPay.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPay };
                // Each of these columns is added with DBNull allowed and no default value set, so
                // a new row starts with all of them empty.
                this.Columns.Add("lngFKDepartment", typeof(int));
                this.Columns.Add("lngFKDivision", typeof(int));
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKLUNICode", typeof(int));
                this.Columns.Add("lngFKLUPayFrequency", typeof(int));
                this.Columns.Add("lngFKLUPaymentMethod", typeof(int));
                this.Columns.Add("lngFKLUTaxYear", typeof(int));
                this.Columns.Add("lngFKLocation", typeof(int));
                this.Columns.Add("lngFKPayBackProcessFirst", typeof(int));
                this.Columns.Add("lngFKPayBackProcessNext", typeof(int));
                this.Columns.Add("lngFKPayBackProcessPrevious", typeof(int));
                this.Columns.Add("lngFKRTILog", typeof(int));
                this.Columns.Add("lngTaxWM", typeof(int));
                // Amounts are stored as double, a binary floating-point type. For example, 0.1 +
                // 0.2 held here does not compare equal to 0.3.
                this.Columns.Add("dblGrossPay", typeof(double));
                this.Columns.Add("dblCISDeduction", typeof(double));
                this.Columns.Add("lngPayStatus", typeof(int));
                this.Columns.Add("lngPayWM", typeof(int));
                this.Columns.Add("lngFKCompany", typeof(int));
                // This is the only date column; a row built with NewtblPayRow has no date in it
                // until one is assigned.
                this.Columns.Add("dtmPayDate", typeof(global::System.DateTime));
                this.Columns.Add("dblNetPay", typeof(double));
            }
            
            /// <summary>
            /// Counts every entry in Rows, including deleted rows until their changes are accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts the row at the given position; valid indexes run from 0 to Count - 1.
            /// </summary>
            public tblPayRow this[int index] {
                get {
                    return ((tblPayRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row is created detached, with every optional column empty. It must be added to
            /// Rows before it counts toward Count.
            /// </summary>
            public tblPayRow NewtblPayRow() {
                return ((tblPayRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this whenever it creates a row, so all rows in Rows are
            /// tblPayRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPayRow(builder);
            }
            
            /// <summary>
            /// Reports tblPayRow so that arrays of rows made by the base class use the typed class.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblPayRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPayRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so outside the assembly tblPayRow instances come only
            /// from the table.
            /// </summary>
            internal tblPayRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// There is no DBNull guard because the key column never accepts DBNull. Setting the
            /// key to another row's key in the same table throws.
            /// </summary>
            public int lngPKPay {
                get {
                    return ((int)(this["lngPKPay"]));
                }
                set {
                    this["lngPKPay"] = value;
                }
            }
            
            public int lngFKDepartment {
                get {
                    // If lngFKDepartment holds DBNull, unboxing to int fails and is rethrown as
                    // StrongTypingException. The same pattern guards each optional column below.
                    try {
                        return ((int)(this["lngFKDepartment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKDepartment\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKDepartment"] = value;
                }
            }
            
            public int lngFKDivision {
                get {
                    try {
                        return ((int)(this["lngFKDivision"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKDivision\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKDivision"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    // The setter takes an int, so it cannot empty the column. To clear it, assign
                    // DBNull.Value through the row's string indexer.
                    this["lngFKEmployee"] = value;
                }
            }
            
            /// <summary>
            /// The lngFKLU columns hold plain integers; this table imposes no relation to, or check
            /// against, any other table.
            /// </summary>
            public int lngFKLUNICode {
                get {
                    try {
                        return ((int)(this["lngFKLUNICode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUNICode\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUNICode"] = value;
                }
            }
            
            public int lngFKLUPayFrequency {
                get {
                    try {
                        return ((int)(this["lngFKLUPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPayFrequency\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPayFrequency"] = value;
                }
            }
            
            public int lngFKLUPaymentMethod {
                get {
                    try {
                        return ((int)(this["lngFKLUPaymentMethod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPaymentMethod\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPaymentMethod"] = value;
                }
            }
            
            public int lngFKLUTaxYear {
                get {
                    try {
                        return ((int)(this["lngFKLUTaxYear"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUTaxYear\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUTaxYear"] = value;
                }
            }
            
            public int lngFKLocation {
                get {
                    try {
                        return ((int)(this["lngFKLocation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLocation\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLocation"] = value;
                }
            }
            
            /// <summary>
            /// Each of the three PayBackProcess columns is a separate nullable integer. Any one can
            /// be empty while the others are set, and each getter fails on its own.
            /// </summary>
            public int lngFKPayBackProcessFirst {
                get {
                    try {
                        return ((int)(this["lngFKPayBackProcessFirst"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPayBackProcessFirst\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPayBackProcessFirst"] = value;
                }
            }
            
            public int lngFKPayBackProcessNext {
                get {
                    try {
                        return ((int)(this["lngFKPayBackProcessNext"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPayBackProcessNext\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPayBackProcessNext"] = value;
                }
            }
            
            public int lngFKPayBackProcessPrevious {
                get {
                    try {
                        return ((int)(this["lngFKPayBackProcessPrevious"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPayBackProcessPrevious\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPayBackProcessPrevious"] = value;
                }
            }
            
            /// <summary>
            /// Like every non-key column here, lngFKRTILog may stay empty on a row in the table;
            /// only the key is required.
            /// </summary>
            public int lngFKRTILog {
                get {
                    try {
                        return ((int)(this["lngFKRTILog"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKRTILog\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKRTILog"] = value;
                }
            }
            
            /// <summary>
            /// An empty value is reported, not replaced by zero: 0 is a stored value, while DBNull
            /// means the value is missing.
            /// </summary>
            public int lngTaxWM {
                get {
                    try {
                        return ((int)(this["lngTaxWM"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngTaxWM\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    this["lngTaxWM"] = value;
                }
            }
            
            public double dblGrossPay {
                get {
                    try {
                        // Unboxing requires the stored object to be exactly a double, which the
                        // column's type ensures for any non-empty value.
                        return ((double)(this["dblGrossPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblGrossPay\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    // Assigning the amount stores it in the row's current version. The row state
                    // records the change until changes are accepted.
                    this["dblGrossPay"] = value;
                }
            }
            
            public double dblCISDeduction {
                get {
                    try {
                        // An empty deduction throws rather than reading as 0.0; the row's IsNull
                        // method tells an empty column apart from a stored 0.0.
                        return ((double)(this["dblCISDeduction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblCISDeduction\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    this["dblCISDeduction"] = value;
                }
            }
            
            /// <summary>
            /// lngPayStatus holds any int; this class gives its values no meaning and checks no
            /// range.
            /// </summary>
            public int lngPayStatus {
                get {
                    try {
                        return ((int)(this["lngPayStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPayStatus\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPayStatus"] = value;
                }
            }
            
            /// <summary>
            /// lngPayWM and lngTaxWM are separate columns, so setting one leaves the other
            /// unchanged.
            /// </summary>
            public int lngPayWM {
                get {
                    try {
                        return ((int)(this["lngPayWM"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPayWM\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPayWM"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public global::System.DateTime dtmPayDate {
                get {
                    try {
                        // The cast unboxes the stored DateTime. DBNull fails the cast and is
                        // reported with the column name dtmPayDate.
                        return ((global::System.DateTime)(this["dtmPayDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmPayDate\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmPayDate"] = value;
                }
            }
            
            /// <summary>
            /// dblNetPay is set independently of dblGrossPay and dblCISDeduction; nothing in this
            /// row recomputes it or checks it against them.
            /// </summary>
            public double dblNetPay {
                get {
                    try {
                        return ((double)(this["dblNetPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblNetPay\' in table \'tblPay\' is DBNull.", e);
                    }
                }
                set {
                    this["dblNetPay"] = value;
                }
            }
        }
    }
}
