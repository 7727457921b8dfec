/*
 * Holds an in-memory table named tblTempPayslipAdditions with a negative auto-numbered integer key
 * and three nullable integer columns: lngFKEmployee, lngFKPay and lngFKUser. The constructor
 * builds the schema, and the two protected overrides make the base DataTable produce
 * tblTempPayslipAdditionsRow objects. Those rows read and write each column through typed
 * properties. A row from NewtblTempPayslipAdditionsRow is detached until it is added to Rows, so
 * Count and the indexer see only added rows.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstTempPayslipAdditions : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblTempPayslipAdditionsDataTable : global::System.Data.TypedTableBase<tblTempPayslipAdditionsRow> {
            
            public tblTempPayslipAdditionsDataTable() {
                this.TableName = "tblTempPayslipAdditions";
                global::System.Data.DataColumn columnlngPKTempPayslipAdditions = this.Columns.Add("lngPKTempPayslipAdditions", typeof(int));
                columnlngPKTempPayslipAdditions.AutoIncrement = true;
                columnlngPKTempPayslipAdditions.AutoIncrementSeed = -1;
                // Seed -1 and step -1 number rows -1, -2, -3 in creation order, so generated keys
                // are always negative and never match a zero or positive key.
                columnlngPKTempPayslipAdditions.AutoIncrementStep = -1;
                columnlngPKTempPayslipAdditions.AllowDBNull = false;
                // As primary key the column must also be unique, which the descending sequence
                // keeps for generated values.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKTempPayslipAdditions };
                // The three integer columns keep AllowDBNull true, so an added row may leave any
                // of them unset.
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKPay", typeof(int));
                this.Columns.Add("lngFKUser", typeof(int));
            }
            
            /// <summary>
            /// Counts rows in Rows only; a row created but not yet added does not change the count.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast holds because NewRowFromBuilder creates every row; an index outside 0 to
            /// Count-1 throws from Rows.
            /// </summary>
            public tblTempPayslipAdditionsRow this[int index] {
                get {
                    return ((tblTempPayslipAdditionsRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The returned row is detached, carries its generated key, and holds DBNull in the
            /// other columns until they are set.
            /// </summary>
            public tblTempPayslipAdditionsRow NewtblTempPayslipAdditionsRow() {
                return ((tblTempPayslipAdditionsRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base DataTable calls this whenever it creates a row, so each row here is a
            /// tblTempPayslipAdditionsRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblTempPayslipAdditionsRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblTempPayslipAdditionsRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblTempPayslipAdditionsRow : global::System.Data.DataRow {
            
            internal tblTempPayslipAdditionsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No DBNull guard is needed because the key column rejects DBNull and is filled on
            /// creation.
            /// </summary>
            public int lngPKTempPayslipAdditions {
                get {
                    return ((int)(this["lngPKTempPayslipAdditions"]));
                }
                set {
                    this["lngPKTempPayslipAdditions"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // Reading an unset lngFKEmployee casts DBNull to int, which throws; the
                        // catch rethrows it as StrongTypingException naming the column and table,
                        // so callers should check for DBNull first.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblTempPayslipAdditions\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // Same rule for lngFKPay: an unset value raises StrongTypingException
                        // rather than returning zero.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblTempPayslipAdditions\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
            
            public int lngFKUser {
                get {
                    try {
                        return ((int)(this["lngFKUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // An unset lngFKUser likewise raises StrongTypingException.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblTempPayslipAdditions\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKUser"] = value;
                }
            }
        }
    }
}
