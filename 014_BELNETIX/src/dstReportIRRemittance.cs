/*
 * Caches tblReportIRRemittance rows in a typed DataSet whose rows carry an auto-numbered key and
 * four int columns: lngFKCompany, lngFKLUPayFrequency, lngFKLUTaxYear and lngFKUser. The nested
 * table constructor builds that schema. The NewRowFromBuilder override makes each row a
 * tblReportIRRemittanceRow, which the indexer and the factory method cast to. Only the key is
 * required; each of the four other columns may be DBNull, and reading one in that state throws
 * StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstReportIRRemittance : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblReportIRRemittanceDataTable : global::System.Data.TypedTableBase<tblReportIRRemittanceRow> {
            
            /// <summary>
            /// A seed and step of -1 produce keys -1, -2, -3 for the first three rows made, and the
            /// sequence keeps counting downward.
            /// </summary>
            public tblReportIRRemittanceDataTable() {
                this.TableName = "tblReportIRRemittance";
                global::System.Data.DataColumn columnlngPKReportIRRemittance = this.Columns.Add("lngPKReportIRRemittance", typeof(int));
                columnlngPKReportIRRemittance.AutoIncrement = true;
                columnlngPKReportIRRemittance.AutoIncrementSeed = -1;
                columnlngPKReportIRRemittance.AutoIncrementStep = -1;
                columnlngPKReportIRRemittance.AllowDBNull = false;
                // Making the column the primary key adds a unique constraint, so two rows with the
                // same key cannot both be in the table, and Rows.Find can look rows up by key.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKReportIRRemittance };
                // No constraint is set on these columns apart from their int type, and each one
                // allows DBNull.
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKLUPayFrequency", typeof(int));
                this.Columns.Add("lngFKLUTaxYear", typeof(int));
                this.Columns.Add("lngFKUser", typeof(int));
            }
            
            /// <summary>
            /// This reports Rows.Count, which includes rows that are deleted but not yet accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast works because every row comes from NewRowFromBuilder. An index outside 0 to
            /// Count-1 throws.
            /// </summary>
            public tblReportIRRemittanceRow this[int index] {
                get {
                    return ((tblReportIRRemittanceRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row is detached. Adding it to Rows attaches it and checks its key for
            /// uniqueness.
            /// </summary>
            public tblReportIRRemittanceRow NewtblReportIRRemittanceRow() {
                return ((tblReportIRRemittanceRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this for each row it creates, so no plain DataRow ever appears
            /// in this table.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblReportIRRemittanceRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblReportIRRemittanceRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblReportIRRemittanceRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so rows are created only by the table.
            /// </summary>
            internal tblReportIRRemittanceRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The key needs no DBNull guard because its column rejects DBNull and is filled
            /// automatically.
            /// </summary>
            public int lngPKReportIRRemittance {
                get {
                    return ((int)(this["lngPKReportIRRemittance"]));
                }
                set {
                    this["lngPKReportIRRemittance"] = value;
                }
            }
            
            /// <summary>
            /// A DBNull value fails the int cast with InvalidCastException, which is rethrown as
            /// StrongTypingException naming the column and table. Call IsNull("lngFKCompany") first
            /// when the value may be absent.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblReportIRRemittance\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            /// <summary>
            /// As with lngFKCompany, an empty lngFKLUPayFrequency throws rather than returning 0.
            /// </summary>
            public int lngFKLUPayFrequency {
                get {
                    try {
                        return ((int)(this["lngFKLUPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPayFrequency\' in table \'tblReportIRRemittance\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPayFrequency"] = value;
                }
            }
            
            /// <summary>
            /// An empty lngFKLUTaxYear is handled in the same way and raises StrongTypingException.
            /// </summary>
            public int lngFKLUTaxYear {
                get {
                    try {
                        return ((int)(this["lngFKLUTaxYear"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUTaxYear\' in table \'tblReportIRRemittance\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUTaxYear"] = value;
                }
            }
            
            /// <summary>
            /// lngFKUser follows the same rule, so check IsNull("lngFKUser") before reading an
            /// optional value.
            /// </summary>
            public int lngFKUser {
                get {
                    try {
                        return ((int)(this["lngFKUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblReportIRRemittance\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKUser"] = value;
                }
            }
        }
    }
}
