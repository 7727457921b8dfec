/*
 * Defines a typed DataTable for tblPortalPayPensionFund and a matching row class with one typed
 * property per column. The table constructor builds a schema of long, bool, double, int and string
 * columns. Rows come from NewtblPortalPayPensionFundRow, which goes through the base NewRow into
 * NewRowFromBuilder, so every row the table holds is a tblPortalPayPensionFundRow. Each row
 * property reads and writes the base DataRow indexer by column name, so property strings and
 * column names must match exactly. A column still holding DBNull makes its getter throw
 * StrongTypingException instead of returning a default, so callers must set a value before reading
 * it.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalPayPensionFund : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalPayPensionFundDataTable : global::System.Data.TypedTableBase<tblPortalPayPensionFundRow> {
            
            /// <summary>
            /// Adds the columns in declaration order, so ordinal 0 is lngWPKPortalPayPensionFund
            /// and ordinal 21 is strEmployeeSchemeRef; anything positional, such as ItemArray, must
            /// follow this order. This constructor sets no default values, primary key or unique
            /// constraint. A new row therefore starts with DBNull in every column, and rows sharing
            /// a lngWPKPortalPayPensionFund value are not rejected here.
            /// </summary>
            public tblPortalPayPensionFundDataTable() {
                this.TableName = "tblPortalPayPensionFund";
                this.Columns.Add("lngWPKPortalPayPensionFund", typeof(long));
                this.Columns.Add("BlnAEPension", typeof(bool));
                this.Columns.Add("blnEmployeePercentage", typeof(bool));
                this.Columns.Add("blnEmployerPaysEeNIRebate", typeof(bool));
                this.Columns.Add("blnEmployerPercentage", typeof(bool));
                this.Columns.Add("blnERNISavingIncluded", typeof(bool));
                this.Columns.Add("blnLimites", typeof(bool));
                this.Columns.Add("blnMainPension", typeof(bool));
                this.Columns.Add("blnSalaryExchange", typeof(bool));
                this.Columns.Add("dblEePensionablePay", typeof(double));
                this.Columns.Add("dblEePercent", typeof(double));
                this.Columns.Add("dblErPensionablePay", typeof(double));
                this.Columns.Add("dblErPercent", typeof(double));
                this.Columns.Add("dblMPEE", typeof(double));
                this.Columns.Add("dblMPER", typeof(double));
                // lngFKPay is typed int, unlike the long lngW columns around it, so a long key
                // value has to be narrowed before it can be assigned.
                this.Columns.Add("lngFKPay", typeof(int));
                this.Columns.Add("lngWFKPortalAEGroup", typeof(long));
                this.Columns.Add("lngWFKPortalPay", typeof(long));
                this.Columns.Add("lngWFKPortalPaymentSource", typeof(long));
                this.Columns.Add("lngWFKPortalPensionFund", typeof(long));
                this.Columns.Add("lngWFKPortalRegistration", typeof(long));
                // A string column accepts any length here, because no MaxLength is set.
                this.Columns.Add("strEmployeeSchemeRef", typeof(string));
            }
            
            /// <summary>
            /// Returns Rows.Count, which includes rows marked Deleted until AcceptChanges runs. For
            /// example, with three Unchanged rows, calling Delete on one still leaves Count at 3
            /// until changes are accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts the base row to the typed row; the cast holds because NewRowFromBuilder builds
            /// only this row type. Valid indexes run from 0 to Count - 1, for example 0 and 1 when
            /// Count is 2. Any other index makes the row collection throw IndexOutOfRangeException.
            /// </summary>
            public tblPortalPayPensionFundRow this[int index] {
                get {
                    return ((tblPortalPayPensionFundRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row that has this table's schema and DBNull in every column. It
            /// is not in Rows, and Count does not include it, until it is passed to Rows.Add.
            /// </summary>
            public tblPortalPayPensionFundRow NewtblPortalPayPensionFundRow() {
                return ((tblPortalPayPensionFundRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base DataTable calls this whenever it creates a row, including through NewRow.
            /// That is what makes the casts in the indexer and in NewtblPortalPayPensionFundRow
            /// succeed; changing the type built here breaks both.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalPayPensionFundRow(builder);
            }
            
            /// <summary>
            /// Tells the base table the row type it creates arrays of, so it must name the same
            /// class that NewRowFromBuilder builds.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalPayPensionFundRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalPayPensionFundRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so code outside this assembly gets rows only through
            /// the table. The builder ties the new row to the table that asked for it.
            /// </summary>
            internal tblPortalPayPensionFundRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Every getter in this class follows one pattern. The name-based indexer returns
            /// DBNull.Value for an unset column, the unboxing cast then throws
            /// InvalidCastException, and the catch rethrows it as StrongTypingException with the
            /// original as inner exception.
            /// </summary>
            public long lngWPKPortalPayPensionFund {
                get {
                    try {
                        // This is an unbox, so the stored object must be exactly a long; the long
                        // column type ensures that for any value the table accepted.
                        return ((long)(this["lngWPKPortalPayPensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPortalPayPensionFund\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                // Stores the value by column name. The property type matches the column type, so
                // no conversion occurs. An attached Unchanged row becomes Modified, and an Added
                // row stays Added.
                set {
                    this["lngWPKPortalPayPensionFund"] = value;
                }
            }
            
            /// <summary>
            /// The property and the column both begin with a capital B, matching the name added in
            /// the constructor, while the other bool columns begin with lowercase bln.
            /// </summary>
            public bool BlnAEPension {
                get {
                    try {
                        return ((bool)(this["BlnAEPension"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'BlnAEPension\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["BlnAEPension"] = value;
                }
            }
            
            /// <summary>
            /// A bool column read before it is set throws rather than returning false, so false and
            /// unset stay distinguishable.
            /// </summary>
            public bool blnEmployeePercentage {
                get {
                    try {
                        return ((bool)(this["blnEmployeePercentage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmployeePercentage\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmployeePercentage"] = value;
                }
            }
            
            public bool blnEmployerPaysEeNIRebate {
                get {
                    try {
                        return ((bool)(this["blnEmployerPaysEeNIRebate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmployerPaysEeNIRebate\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmployerPaysEeNIRebate"] = value;
                }
            }
            
            public bool blnEmployerPercentage {
                get {
                    try {
                        return ((bool)(this["blnEmployerPercentage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmployerPercentage\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmployerPercentage"] = value;
                }
            }
            
            public bool blnERNISavingIncluded {
                get {
                    try {
                        return ((bool)(this["blnERNISavingIncluded"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnERNISavingIncluded\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnERNISavingIncluded"] = value;
                }
            }
            
            public bool blnLimites {
                get {
                    try {
                        return ((bool)(this["blnLimites"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnLimites\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnLimites"] = value;
                }
            }
            
            public bool blnMainPension {
                get {
                    try {
                        return ((bool)(this["blnMainPension"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnMainPension\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnMainPension"] = value;
                }
            }
            
            public bool blnSalaryExchange {
                get {
                    try {
                        return ((bool)(this["blnSalaryExchange"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSalaryExchange\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSalaryExchange"] = value;
                }
            }
            
            /// <summary>
            /// Returns the stored double exactly as is, with no rounding applied by the row.
            /// </summary>
            public double dblEePensionablePay {
                get {
                    try {
                        return ((double)(this["dblEePensionablePay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEePensionablePay\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblEePensionablePay"] = value;
                }
            }
            
            public double dblEePercent {
                get {
                    try {
                        return ((double)(this["dblEePercent"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEePercent\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblEePercent"] = value;
                }
            }
            
            public double dblErPensionablePay {
                get {
                    try {
                        return ((double)(this["dblErPensionablePay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblErPensionablePay\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblErPensionablePay"] = value;
                }
            }
            
            public double dblErPercent {
                get {
                    try {
                        return ((double)(this["dblErPercent"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblErPercent\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblErPercent"] = value;
                }
            }
            
            /// <summary>
            /// dblMPEE and dblMPER are plain double columns; this class applies no range or sign
            /// check to them.
            /// </summary>
            public double dblMPEE {
                get {
                    try {
                        return ((double)(this["dblMPEE"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblMPEE\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblMPEE"] = value;
                }
            }
            
            public double dblMPER {
                get {
                    try {
                        return ((double)(this["dblMPER"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblMPER\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblMPER"] = value;
                }
            }
            
            /// <summary>
            /// Unboxes to int to match the int column. Reading this column as long through the
            /// untyped indexer would throw InvalidCastException, because a boxed int cannot be
            /// unboxed directly to long.
            /// </summary>
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
            
            /// <summary>
            /// The foreign-key style long columns are only stored values here; no DataRelation or
            /// constraint on them is set up in this class.
            /// </summary>
            public long lngWFKPortalAEGroup {
                get {
                    try {
                        return ((long)(this["lngWFKPortalAEGroup"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalAEGroup\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalAEGroup"] = value;
                }
            }
            
            public long lngWFKPortalPay {
                get {
                    try {
                        return ((long)(this["lngWFKPortalPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalPay\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalPay"] = value;
                }
            }
            
            public long lngWFKPortalPaymentSource {
                get {
                    try {
                        return ((long)(this["lngWFKPortalPaymentSource"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalPaymentSource\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalPaymentSource"] = value;
                }
            }
            
            public long lngWFKPortalPensionFund {
                get {
                    try {
                        return ((long)(this["lngWFKPortalPensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalPensionFund\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalPensionFund"] = value;
                }
            }
            
            public long lngWFKPortalRegistration {
                get {
                    try {
                        return ((long)(this["lngWFKPortalRegistration"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalRegistration\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalRegistration"] = value;
                }
            }
            
            /// <summary>
            /// Casting DBNull.Value to string also throws InvalidCastException, so an unset value
            /// is reported as StrongTypingException rather than returned as null.
            /// </summary>
            public string strEmployeeSchemeRef {
                get {
                    try {
                        return ((string)(this["strEmployeeSchemeRef"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEmployeeSchemeRef\' in table \'tblPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                // Assigning null stores null into the column. After that, the getter's cast
                // succeeds and returns null, unlike with DBNull.
                set {
                    this["strEmployeeSchemeRef"] = value;
                }
            }
        }
    }
}
