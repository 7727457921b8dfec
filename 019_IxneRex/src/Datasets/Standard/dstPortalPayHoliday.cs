/*
 * Defines a typed table and row for tblPortalPayHoliday, seventeen columns of Int64, Int32,
 * Boolean, Double and DateTime values. The table constructor fixes the schema and column order.
 * NewtblPortalPayHolidayRow obtains rows through the overridden NewRowFromBuilder, and the indexer
 * casts stored rows back to the typed class. Each row property reads or writes its column by name.
 * The getters unbox the stored value and turn the InvalidCastException that a DBNull value causes
 * into StrongTypingException. The Double values are stored and returned as given, with no
 * rounding, range or sign checks, and the two dates are never compared with each other.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalPayHoliday : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalPayHolidayDataTable : global::System.Data.TypedTableBase<tblPortalPayHolidayRow> {
            
            /// <summary>
            /// Columns take ItemArray positions in Add order: 0 is lngWPKPortalPayHoliday, 1 and 2
            /// are the two Boolean flags, 3 to 11 are the nine Double values, 12 is dtmEndDate, 13
            /// is dtmStartDate, 14 is lngFKPay, 15 is lngWFKPortalPay and 16 is
            /// lngWFKPortalRegistration. No default values are set, so a new row holds DBNull in
            /// all seventeen columns, and no key is declared, so duplicate rows are accepted.
            /// </summary>
            public tblPortalPayHolidayDataTable() {
                this.TableName = "tblPortalPayHoliday";
                this.Columns.Add("lngWPKPortalPayHoliday", typeof(long));
                this.Columns.Add("blnHolidayHours", typeof(bool));
                this.Columns.Add("blnReleaseHolCreds", typeof(bool));
                this.Columns.Add("dblBFHolCreditsAdjustment", typeof(double));
                this.Columns.Add("dblBFHolidayPayCreditsAccrued", typeof(double));
                this.Columns.Add("dblBFHolidayPayCreditsTaken", typeof(double));
                this.Columns.Add("dblHolidayCreditsAdjustment", typeof(double));
                this.Columns.Add("dblHolidayGPPer", typeof(double));
                this.Columns.Add("dblHolidayPayCreditsAccruedThisPeriod", typeof(double));
                this.Columns.Add("dblHolidayPayCreditsTaken", typeof(double));
                this.Columns.Add("dblHolidayTaken", typeof(double));
                this.Columns.Add("dblHolsAllowance", typeof(double));
                this.Columns.Add("dtmEndDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmStartDate", typeof(global::System.DateTime));
                this.Columns.Add("lngFKPay", typeof(int));
                this.Columns.Add("lngWFKPortalPay", typeof(long));
                this.Columns.Add("lngWFKPortalRegistration", typeof(long));
            }
            
            /// <summary>
            /// Includes rows marked Deleted until changes are accepted, so it can be larger than
            /// the number of live rows; for example, three rows with one deleted still give 3.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Valid for indexes 0 to Count-1. The cast holds because the table builds only
            /// tblPortalPayHolidayRow instances through NewRowFromBuilder.
            /// </summary>
            public tblPortalPayHolidayRow this[int index] {
                get {
                    return ((tblPortalPayHolidayRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row is detached from Rows. Reading any of its seventeen properties before
            /// setting it throws StrongTypingException, so fill every column the caller will later
            /// read.
            /// </summary>
            public tblPortalPayHolidayRow NewtblPortalPayHolidayRow() {
                return ((tblPortalPayHolidayRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base NewRow calls this, which is what makes every row of this table typed and
            /// lets the indexer's cast succeed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalPayHolidayRow(builder);
            }
            
            /// <summary>
            /// Lets the base table create arrays of this row class when it returns several rows at
            /// once.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalPayHolidayRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalPayHolidayRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so rows are built only through the table's builder path and never directly
            /// by outside code.
            /// </summary>
            internal tblPortalPayHolidayRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Int64 column read by unboxing. DBNull fails the cast and is reported as
            /// StrongTypingException, with the column and table named in the message.
            /// </summary>
            public long lngWPKPortalPayHoliday {
                get {
                    try {
                        return ((long)(this["lngWPKPortalPayHoliday"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPortalPayHoliday\' in table \'tblPortalPayHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKPortalPayHoliday"] = value;
                }
            }
            
            /// <summary>
            /// Boolean columns have no default, so a new row's flag is DBNull, not false, and
            /// reading it throws until it has been set.
            /// </summary>
            public bool blnHolidayHours {
                get {
                    try {
                        return ((bool)(this["blnHolidayHours"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnHolidayHours\' in table \'tblPortalPayHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["blnHolidayHours"] = value;
                }
            }
            
            /// <summary>
            /// Follows the same DBNull rule as blnHolidayHours, so set both flags before either is
            /// read.
            /// </summary>
            public bool blnReleaseHolCreds {
                get {
                    try {
                        return ((bool)(this["blnReleaseHolCreds"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnReleaseHolCreds\' in table \'tblPortalPayHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["blnReleaseHolCreds"] = value;
                }
            }
            
            /// <summary>
            /// Double columns keep the exact value assigned: setting 1.5 reads back 1.5, and
            /// negative values are accepted unchanged.
            /// </summary>
            public double dblBFHolCreditsAdjustment {
                get {
                    try {
                        return ((double)(this["dblBFHolCreditsAdjustment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFHolCreditsAdjustment\' in table \'tblPortalPayHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFHolCreditsAdjustment"] = value;
                }
            }
            
            /// <summary>
            /// Separate column from dblBFHolidayPayCreditsTaken; the table derives nothing from the
            /// pair, so any balance must be computed by the caller.
            /// </summary>
            public double dblBFHolidayPayCreditsAccrued {
                get {
                    try {
                        return ((double)(this["dblBFHolidayPayCreditsAccrued"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFHolidayPayCreditsAccrued\' in table \'tblPortalPayHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFHolidayPayCreditsAccrued"] = value;
                }
            }
            
            /// <summary>
            /// Stored independently of the accrued value above; writing one never changes the
            /// other.
            /// </summary>
            public double dblBFHolidayPayCreditsTaken {
                get {
                    try {
                        return ((double)(this["dblBFHolidayPayCreditsTaken"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFHolidayPayCreditsTaken\' in table \'tblPortalPayHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFHolidayPayCreditsTaken"] = value;
                }
            }
            
            /// <summary>
            /// Distinct from dblBFHolCreditsAdjustment; each is set and read on its own, with no
            /// sum kept between them.
            /// </summary>
            public double dblHolidayCreditsAdjustment {
                get {
                    try {
                        return ((double)(this["dblHolidayCreditsAdjustment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblHolidayCreditsAdjustment\' in table \'tblPortalPayHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["dblHolidayCreditsAdjustment"] = value;
                }
            }
            
            /// <summary>
            /// Any double is stored, including negative values, because the table enforces no range
            /// on this column.
            /// </summary>
            public double dblHolidayGPPer {
                get {
                    try {
                        return ((double)(this["dblHolidayGPPer"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblHolidayGPPer\' in table \'tblPortalPayHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["dblHolidayGPPer"] = value;
                }
            }
            
            /// <summary>
            /// Like the other Double columns, reading this on a fresh row throws
            /// StrongTypingException instead of returning 0.
            /// </summary>
            public double dblHolidayPayCreditsAccruedThisPeriod {
                get {
                    try {
                        return ((double)(this["dblHolidayPayCreditsAccruedThisPeriod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblHolidayPayCreditsAccruedThisPeriod\' in table \'tblPortalPayHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["dblHolidayPayCreditsAccruedThisPeriod"] = value;
                }
            }
            
            /// <summary>
            /// Assigning a value on a row already in the table moves an Unchanged row to Modified.
            /// </summary>
            public double dblHolidayPayCreditsTaken {
                get {
                    try {
                        return ((double)(this["dblHolidayPayCreditsTaken"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblHolidayPayCreditsTaken\' in table \'tblPortalPayHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["dblHolidayPayCreditsTaken"] = value;
                }
            }
            
            /// <summary>
            /// Because the column is Double, fractional amounts such as 0.5 are kept exactly as
            /// assigned.
            /// </summary>
            public double dblHolidayTaken {
                get {
                    try {
                        return ((double)(this["dblHolidayTaken"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblHolidayTaken\' in table \'tblPortalPayHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["dblHolidayTaken"] = value;
                }
            }
            
            /// <summary>
            /// Last of the nine Double columns, at ItemArray position 11.
            /// </summary>
            public double dblHolsAllowance {
                get {
                    try {
                        return ((double)(this["dblHolsAllowance"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblHolsAllowance\' in table \'tblPortalPayHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["dblHolsAllowance"] = value;
                }
            }
            
            /// <summary>
            /// DateTime column. Reading DBNull throws StrongTypingException, so an unset end date
            /// never reads back as DateTime.MinValue.
            /// </summary>
            public global::System.DateTime dtmEndDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmEndDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmEndDate\' in table \'tblPortalPayHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmEndDate"] = value;
                }
            }
            
            /// <summary>
            /// Nothing here requires dtmStartDate to be on or before dtmEndDate, so any pair of
            /// dates is accepted.
            /// </summary>
            public global::System.DateTime dtmStartDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmStartDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmStartDate\' in table \'tblPortalPayHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmStartDate"] = value;
                }
            }
            
            /// <summary>
            /// Int32 column, holding values from -2147483648 to 2147483647, while lngWFKPortalPay
            /// next to it is Int64.
            /// </summary>
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPortalPayHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
            
            /// <summary>
            /// Int64 value; nothing in this table checks it against the rows of another table.
            /// </summary>
            public long lngWFKPortalPay {
                get {
                    try {
                        return ((long)(this["lngWFKPortalPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalPay\' in table \'tblPortalPayHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalPay"] = value;
                }
            }
            
            /// <summary>
            /// Final column, at ItemArray position 16, and it follows the same DBNull rule as every
            /// other property of this row.
            /// </summary>
            public long lngWFKPortalRegistration {
                get {
                    try {
                        return ((long)(this["lngWFKPortalRegistration"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalRegistration\' in table \'tblPortalPayHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalRegistration"] = value;
                }
            }
        }
    }
}
