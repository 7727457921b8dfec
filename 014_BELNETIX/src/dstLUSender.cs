/*
 * Keeps rows pairing an int key with a sender string in memory behind typed accessors. The
 * constructor builds the key column first and makes it the primary key, so each row needs its own
 * non-null key. The factory method, the NewRowFromBuilder override and GetRowType together make
 * the base table produce tblLUSenderRow objects. Reading strSender throws StrongTypingException
 * while that column holds DBNull.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstLUSender : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblLUSenderDataTable : global::System.Data.TypedTableBase<tblLUSenderRow> {
            
            public tblLUSenderDataTable() {
                this.TableName = "tblLUSender";
                // Seed -1 and step -1 number generated keys -1, -2, -3 and so on, keeping them
                // negative and apart from zero or positive keys assigned by hand. AllowDBNull
                // false and the primary key below make the table refuse a row with no key or with
                // a key another row already uses.
                global::System.Data.DataColumn columnlngPKLUSender = this.Columns.Add("lngPKLUSender", typeof(int));
                columnlngPKLUSender.AutoIncrement = true;
                columnlngPKLUSender.AutoIncrementSeed = -1;
                columnlngPKLUSender.AutoIncrementStep = -1;
                columnlngPKLUSender.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKLUSender };
                this.Columns.Add("strSender", typeof(string));
            }
            
            /// <summary>
            /// Counts attached rows only, the same as Rows.Count.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Throws for an index below 0 or at or above Count.
            /// </summary>
            public tblLUSenderRow this[int index] {
                get {
                    return ((tblLUSenderRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row that is not in Rows until it is added, and adding it is when
            /// the primary key check runs.
            /// </summary>
            public tblLUSenderRow NewtblLUSenderRow() {
                return ((tblLUSenderRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblLUSenderRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblLUSenderRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblLUSenderRow : global::System.Data.DataRow {
            
            internal tblLUSenderRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLUSender {
                get {
                    // No try block is needed because the key column cannot hold DBNull, so the
                    // unboxing to int never meets one.
                    return ((int)(this["lngPKLUSender"]));
                }
                set {
                    // On a row already in the table, a new key is checked against the primary key,
                    // so a value held by another row throws.
                    this["lngPKLUSender"] = value;
                }
            }
            
            public string strSender {
                get {
                    try {
                        // strSender allows DBNull, so an unset value arrives here as DBNull and
                        // fails the cast.
                        return ((string)(this["strSender"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSender\' in table \'tblLUSender\' is DBNull.", e);
                    }
                }
                set {
                    this["strSender"] = value;
                }
            }
        }
    }
}
