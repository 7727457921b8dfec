/*
 * Defines a typed table of fifteen columns (ten strings, three DateTime values, one integer and
 * one double), nested inside a DataSet subclass with a typed row that reads and writes each column
 * by name. The table has no DataColumn accessor properties, so code that filters or sorts it names
 * the columns as strings. NewRowFromBuilder makes every row the table builds the typed row. Each
 * row property throws StrongTypingException when its column holds DBNull, so code reading optional
 * fields must check IsNull first.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxHMRCIntermediaryReport : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectHMRCIntermediaryReportDataTable : global::System.Data.TypedTableBase<spxSelectHMRCIntermediaryReportRow> {
            
            /// <summary>
            /// Add order fixes the ordinals, from strCompanyName at 0 through dblGrossPay at 14;
            /// every column accepts DBNull by default and no key or unique rule is set, so
            /// identical rows are both kept.
            /// </summary>
            public spxSelectHMRCIntermediaryReportDataTable() {
                this.TableName = "spxSelectHMRCIntermediaryReport";
                this.Columns.Add("strCompanyName", typeof(string));
                this.Columns.Add("strStaffNo", typeof(string));
                this.Columns.Add("strForenames", typeof(string));
                this.Columns.Add("strSurname", typeof(string));
                // The four address lines are separate columns with no rule tying them together;
                // any one of them may be DBNull while the others hold text.
                this.Columns.Add("strAddress1", typeof(string));
                this.Columns.Add("strAddress2", typeof(string));
                this.Columns.Add("strAddress3", typeof(string));
                this.Columns.Add("strAddress4", typeof(string));
                this.Columns.Add("strPostcode", typeof(string));
                this.Columns.Add("strNINumber", typeof(string));
                // Typed as DateTime, so values assigned to the row are stored as DateTime and a
                // DataView sort on the column runs in date order, not text order.
                this.Columns.Add("dtmDOB", typeof(global::System.DateTime));
                this.Columns.Add("lngGender", typeof(int));
                // The first and last pay dates are independent columns; nothing in this
                // constructor requires the first to fall on or before the last.
                this.Columns.Add("dtmFirstPayDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmLastPayDate", typeof(global::System.DateTime));
                // A double column holds binary floating point, so summing many amounts can drift,
                // e.g. 0.1 + 0.2 gives 0.30000000000000004, and totals may need rounding before
                // display.
                this.Columns.Add("dblGrossPay", typeof(double));
            }
            
            /// <summary>
            /// Reads Rows.Count directly, counting rows in every state, including Deleted rows
            /// until AcceptChanges.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts Rows[index]; an index of Count or more throws, e.g. index 3 in a three-row
            /// table.
            /// </summary>
            public spxSelectHMRCIntermediaryReportRow this[int index] {
                get {
                    return ((spxSelectHMRCIntermediaryReportRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row whose columns all start as DBNull, so every getter throws
            /// until a value is set; the row joins the table only through Rows.Add.
            /// </summary>
            public spxSelectHMRCIntermediaryReportRow NewspxSelectHMRCIntermediaryReportRow() {
                return ((spxSelectHMRCIntermediaryReportRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Every row the table builds, through NewRow or a load, is created here, which keeps
            /// the casts in the indexer and New...Row valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectHMRCIntermediaryReportRow(builder);
            }
            
            /// <summary>
            /// Tells DataTable which row type to expect, consistent with NewRowFromBuilder.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectHMRCIntermediaryReportRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectHMRCIntermediaryReportRow : global::System.Data.DataRow {
            
            internal spxSelectHMRCIntermediaryReportRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The column is typed string, so the cast fails only on DBNull, which becomes a
            /// StrongTypingException with the cast error inside.
            /// </summary>
            public string strCompanyName {
                get {
                    try {
                        return ((string)(this["strCompanyName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCompanyName\' in table \'spxSelectHMRCIntermediaryReport\' is DBNull.", e);
                    }
                }
                set {
                    this["strCompanyName"] = value;
                }
            }
            
            /// <summary>
            /// Kept as text, so a value such as "007" keeps its leading zeros.
            /// </summary>
            public string strStaffNo {
                get {
                    try {
                        return ((string)(this["strStaffNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strStaffNo\' in table \'spxSelectHMRCIntermediaryReport\' is DBNull.", e);
                    }
                }
                set {
                    this["strStaffNo"] = value;
                }
            }
            
            /// <summary>
            /// Forenames and surname are read separately; joining them for display needs both to be
            /// non-DBNull, or the first getter that meets DBNull throws.
            /// </summary>
            public string strForenames {
                get {
                    try {
                        return ((string)(this["strForenames"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strForenames\' in table \'spxSelectHMRCIntermediaryReport\' is DBNull.", e);
                    }
                }
                set {
                    this["strForenames"] = value;
                }
            }
            
            public string strSurname {
                get {
                    try {
                        return ((string)(this["strSurname"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSurname\' in table \'spxSelectHMRCIntermediaryReport\' is DBNull.", e);
                    }
                }
                set {
                    this["strSurname"] = value;
                }
            }
            
            /// <summary>
            /// Each address getter throws on DBNull independently, so code building an address
            /// block needs IsNull on each line it reads.
            /// </summary>
            public string strAddress1 {
                get {
                    try {
                        return ((string)(this["strAddress1"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress1\' in table \'spxSelectHMRCIntermediaryReport\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress1"] = value;
                }
            }
            
            public string strAddress2 {
                get {
                    try {
                        return ((string)(this["strAddress2"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress2\' in table \'spxSelectHMRCIntermediaryReport\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress2"] = value;
                }
            }
            
            public string strAddress3 {
                get {
                    try {
                        return ((string)(this["strAddress3"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress3\' in table \'spxSelectHMRCIntermediaryReport\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress3"] = value;
                }
            }
            
            public string strAddress4 {
                get {
                    try {
                        return ((string)(this["strAddress4"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress4\' in table \'spxSelectHMRCIntermediaryReport\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress4"] = value;
                }
            }
            
            /// <summary>
            /// Stored as plain text; this getter does no normalisation of case or spacing.
            /// </summary>
            public string strPostcode {
                get {
                    try {
                        return ((string)(this["strPostcode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPostcode\' in table \'spxSelectHMRCIntermediaryReport\' is DBNull.", e);
                    }
                }
                set {
                    this["strPostcode"] = value;
                }
            }
            
            /// <summary>
            /// Returned exactly as stored; nothing here checks its format or length.
            /// </summary>
            public string strNINumber {
                get {
                    try {
                        return ((string)(this["strNINumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNINumber\' in table \'spxSelectHMRCIntermediaryReport\' is DBNull.", e);
                    }
                }
                set {
                    this["strNINumber"] = value;
                }
            }
            
            /// <summary>
            /// Unboxes the stored DateTime; DBNull throws rather than yielding DateTime.MinValue,
            /// so a missing date can't be mistaken for a real one.
            /// </summary>
            public global::System.DateTime dtmDOB {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmDOB"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmDOB\' in table \'spxSelectHMRCIntermediaryReport\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmDOB"] = value;
                }
            }
            
            /// <summary>
            /// Returns the stored int unchanged; no mapping or range check happens here, so any
            /// integer the source supplies comes through.
            /// </summary>
            public int lngGender {
                get {
                    try {
                        return ((int)(this["lngGender"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngGender\' in table \'spxSelectHMRCIntermediaryReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngGender"] = value;
                }
            }
            
            /// <summary>
            /// Both pay-date getters behave alike: DBNull throws StrongTypingException, and a
            /// stored date comes back unchanged.
            /// </summary>
            public global::System.DateTime dtmFirstPayDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmFirstPayDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmFirstPayDate\' in table \'spxSelectHMRCIntermediaryReport\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmFirstPayDate"] = value;
                }
            }
            
            /// <summary>
            /// A DBNull last pay date throws here, so code that allows a missing end date must test
            /// IsNull("dtmLastPayDate") first.
            /// </summary>
            public global::System.DateTime dtmLastPayDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmLastPayDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmLastPayDate\' in table \'spxSelectHMRCIntermediaryReport\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmLastPayDate"] = value;
                }
            }
            
            /// <summary>
            /// Unboxes the stored double, e.g. 1250.5 reads back as 1250.5, while DBNull throws
            /// StrongTypingException.
            /// </summary>
            public double dblGrossPay {
                get {
                    try {
                        return ((double)(this["dblGrossPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblGrossPay\' in table \'spxSelectHMRCIntermediaryReport\' is DBNull.", e);
                    }
                }
                // Assigning through the DataRow indexer marks an Unchanged row as Modified, and
                // handlers on the table's ColumnChanging event see the new amount first.
                set {
                    this["dblGrossPay"] = value;
                }
            }
        }
    }
}
