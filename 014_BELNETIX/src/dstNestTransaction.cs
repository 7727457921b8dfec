/*
 * Keeps tblNestTransaction rows in memory: an int key, an int lngFKCompany, the DateTime columns
 * dtmExpectedCompletionTime and dtmDateCreated, and the int columns lngAcknowledgementID,
 * lngTaxPeriod, lngFKLUPayFrequency, lngenmSubmissionType and lngenmSubmissionStatus. The table
 * constructor lays the columns out and makes the first one the primary key. Rows are created
 * detached by NewtblNestTransactionRow, filled through the typed properties and added with
 * Rows.Add. Every getter except the key's turns a failed cast on DBNull into a
 * StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstNestTransaction : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblNestTransactionDataTable : global::System.Data.TypedTableBase<tblNestTransactionRow> {
            
            /// <summary>
            /// The order of columns here is the order of the table's Columns collection, so any
            /// access by column index depends on it.
            /// </summary>
            public tblNestTransactionDataTable() {
                this.TableName = "tblNestTransaction";
                global::System.Data.DataColumn columnlngPKNestTransaction = this.Columns.Add("lngPKNestTransaction", typeof(int));
                columnlngPKNestTransaction.AutoIncrement = true;
                // A seed and step of -1 hand new rows the keys -1, -2, -3 in order of creation.
                columnlngPKNestTransaction.AutoIncrementSeed = -1;
                columnlngPKNestTransaction.AutoIncrementStep = -1;
                columnlngPKNestTransaction.AllowDBNull = false;
                // As primary key the column backs Rows.Find(int), and adding a row whose key is
                // already present throws ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKNestTransaction };
                // These columns keep the default of allowing DBNull, and a new row starts with
                // DBNull in each of them.
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("dtmExpectedCompletionTime", typeof(global::System.DateTime));
                this.Columns.Add("lngAcknowledgementID", typeof(int));
                this.Columns.Add("lngTaxPeriod", typeof(int));
                this.Columns.Add("lngFKLUPayFrequency", typeof(int));
                this.Columns.Add("lngenmSubmissionType", typeof(int));
                this.Columns.Add("lngenmSubmissionStatus", typeof(int));
                this.Columns.Add("dtmDateCreated", typeof(global::System.DateTime));
            }
            
            /// <summary>
            /// Counts Rows, which still includes rows marked Deleted until changes are accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Reading a column of a Deleted row fetched here throws
            /// DeletedRowInaccessibleException.
            /// </summary>
            public tblNestTransactionRow this[int index] {
                get {
                    return ((tblNestTransactionRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a row that holds its next negative key but is not part of Rows until
            /// Rows.Add is called.
            /// </summary>
            public tblNestTransactionRow NewtblNestTransactionRow() {
                return ((tblNestTransactionRow)(this.NewRow()));
            }
            
            /// <summary>
            /// NewRow calls this, so the rows this table creates are tblNestTransactionRow
            /// instances.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblNestTransactionRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblNestTransactionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblNestTransactionRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so code outside the assembly can only obtain rows through the table.
            /// </summary>
            internal tblNestTransactionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Read without a DBNull guard, because the key column does not accept DBNull.
            /// </summary>
            public int lngPKNestTransaction {
                get {
                    return ((int)(this["lngPKNestTransaction"]));
                }
                set {
                    this["lngPKNestTransaction"] = value;
                }
            }
            
            /// <summary>
            /// Holds whatever int is assigned; no check here ties it to an existing company row.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblNestTransaction\' is DBNull.", e);
                    }
                }
                // Writing through the row indexer marks a row that is already in a table as
                // Modified until AcceptChanges.
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            /// <summary>
            /// A new row holds DBNull here, so reading before assignment throws
            /// StrongTypingException; check IsNull("dtmExpectedCompletionTime") first when the
            /// value may be missing.
            /// </summary>
            public global::System.DateTime dtmExpectedCompletionTime {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmExpectedCompletionTime"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmExpectedCompletionTime\' in table \'tblNestTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmExpectedCompletionTime"] = value;
                }
            }
            
            /// <summary>
            /// Follows the same DBNull rule as the other non-key getters: the InvalidCastException
            /// from unboxing DBNull is kept as the inner exception of the StrongTypingException.
            /// </summary>
            public int lngAcknowledgementID {
                get {
                    try {
                        return ((int)(this["lngAcknowledgementID"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngAcknowledgementID\' in table \'tblNestTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngAcknowledgementID"] = value;
                }
            }
            
            /// <summary>
            /// Stores any int; the setter applies no range check to the period value.
            /// </summary>
            public int lngTaxPeriod {
                get {
                    try {
                        return ((int)(this["lngTaxPeriod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngTaxPeriod\' in table \'tblNestTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngTaxPeriod"] = value;
                }
            }
            
            public int lngFKLUPayFrequency {
                get {
                    try {
                        return ((int)(this["lngFKLUPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPayFrequency\' in table \'tblNestTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPayFrequency"] = value;
                }
            }
            
            /// <summary>
            /// Kept as a plain int column, so the setter accepts any int value.
            /// </summary>
            public int lngenmSubmissionType {
                get {
                    try {
                        return ((int)(this["lngenmSubmissionType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmSubmissionType\' in table \'tblNestTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmSubmissionType"] = value;
                }
            }
            
            /// <summary>
            /// Like lngenmSubmissionType, a value set here is not validated, and any int is stored.
            /// </summary>
            public int lngenmSubmissionStatus {
                get {
                    try {
                        return ((int)(this["lngenmSubmissionStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmSubmissionStatus\' in table \'tblNestTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmSubmissionStatus"] = value;
                }
            }
            
            /// <summary>
            /// A DateTime assigned here is stored as given. Reading it while the column holds
            /// DBNull throws StrongTypingException.
            /// </summary>
            public global::System.DateTime dtmDateCreated {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmDateCreated"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmDateCreated\' in table \'tblNestTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmDateCreated"] = value;
                }
            }
        }
    }
}
