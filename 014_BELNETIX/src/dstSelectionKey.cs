/*
 * Keeps the tblSelectionKey table of dstSelectionKey: an auto-numbered integer key followed by
 * three nullable integer columns, lngFKUser, lngID and lngenmOperation, with a typed row giving
 * int access to each. The three non-key getters share one pattern: a DBNull value fails the int
 * cast and is reported as a StrongTypingException carrying the column and table name. New rows
 * pass through NewtblSelectionKeyRow and the overridden NewRowFromBuilder. They must be added to
 * Rows before Count or the indexer can see them.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstSelectionKey : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblSelectionKeyDataTable : global::System.Data.TypedTableBase<tblSelectionKeyRow> {
            
            public tblSelectionKeyDataTable() {
                this.TableName = "tblSelectionKey";
                global::System.Data.DataColumn columnlngPKSelectionKey = this.Columns.Add("lngPKSelectionKey", typeof(int));
                columnlngPKSelectionKey.AutoIncrement = true;
                columnlngPKSelectionKey.AutoIncrementSeed = -1;
                columnlngPKSelectionKey.AutoIncrementStep = -1;
                columnlngPKSelectionKey.AllowDBNull = false;
                // Only this column is a key. The three columns below carry no uniqueness, so rows
                // may repeat any combination of their values.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKSelectionKey };
                this.Columns.Add("lngFKUser", typeof(int));
                this.Columns.Add("lngID", typeof(int));
                // All three added columns are int and allow DBNull, so a new row starts with
                // DBNull in each of them.
                this.Columns.Add("lngenmOperation", typeof(int));
            }
            
            /// <summary>
            /// Counts attached rows only. Rows marked deleted are still counted until their
            /// deletion is accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblSelectionKeyRow this[int index] {
                get {
                    return ((tblSelectionKeyRow)(this.Rows[index]));
                }
            }
            
            public tblSelectionKeyRow NewtblSelectionKeyRow() {
                return ((tblSelectionKeyRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblSelectionKeyRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblSelectionKeyRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblSelectionKeyRow : global::System.Data.DataRow {
            
            internal tblSelectionKeyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// A plain cast is enough here because the key column cannot hold DBNull. Setting it to
            /// another row's key throws a ConstraintException.
            /// </summary>
            public int lngPKSelectionKey {
                get {
                    return ((int)(this["lngPKSelectionKey"]));
                }
                set {
                    this["lngPKSelectionKey"] = value;
                }
            }
            
            public int lngFKUser {
                get {
                    try {
                        return ((int)(this["lngFKUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblSelectionKey\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKUser"] = value;
                }
            }
            
            /// <summary>
            /// Take a row created with only lngFKUser set: reading lngID throws a
            /// StrongTypingException, because lngID still holds DBNull.
            /// </summary>
            public int lngID {
                get {
                    try {
                        return ((int)(this["lngID"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngID\' in table \'tblSelectionKey\' is DBNull.", e);
                    }
                }
                set {
                    this["lngID"] = value;
                }
            }
            
            /// <summary>
            /// The value is stored as a plain int, and neither the setter nor the getter applies
            /// any mapping or range check to it.
            /// </summary>
            public int lngenmOperation {
                get {
                    try {
                        return ((int)(this["lngenmOperation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmOperation\' in table \'tblSelectionKey\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmOperation"] = value;
                }
            }
        }
    }
}
