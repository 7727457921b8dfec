/*
 * Holds tblPayHistory in memory inside a typed DataSet. The table has an auto-numbered integer
 * key, two nullable integer columns and a nullable DateTime column. The table constructor defines
 * the schema. Its NewRowFromBuilder and GetRowType overrides ensure that the base DataTable
 * creates tblPayHistoryRow objects, so casts in the indexer and in NewtblPayHistoryRow succeed.
 * Row properties convert each cell to its CLR type and report an unset cell as a
 * StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPayHistory : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPayHistoryDataTable : global::System.Data.TypedTableBase<tblPayHistoryRow> {
            
            public tblPayHistoryDataTable() {
                this.TableName = "tblPayHistory";
                // Keys start at -1 and step by -1, so three new rows are numbered -1, -2 and -3.
                // The column is non-null and, as primary key, unique.
                global::System.Data.DataColumn columnlngPKPayHistory = this.Columns.Add("lngPKPayHistory", typeof(int));
                columnlngPKPayHistory.AutoIncrement = true;
                columnlngPKPayHistory.AutoIncrementSeed = -1;
                columnlngPKPayHistory.AutoIncrementStep = -1;
                columnlngPKPayHistory.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPayHistory };
                // This column and the two that follow keep the default AllowDBNull of true, so
                // each may be left as DBNull.
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKPayFrequency", typeof(int));
                // This column is typed DateTime, so only DateTime values, or DBNull while unset,
                // can be stored in it.
                this.Columns.Add("dtmPayDate", typeof(global::System.DateTime));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts the row at the index. Positions outside 0 to Count-1 make the underlying
            /// collection throw.
            /// </summary>
            public tblPayHistoryRow this[int index] {
                get {
                    return ((tblPayHistoryRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row is detached and stays out of Count until it is added to Rows.
            /// </summary>
            public tblPayHistoryRow NewtblPayHistoryRow() {
                return ((tblPayHistoryRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPayHistoryRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPayHistoryRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPayHistoryRow : global::System.Data.DataRow {
            
            internal tblPayHistoryRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The constructor forbids nulls in the key, so this getter needs no guard. A duplicate
            /// value set on an attached row violates the primary key.
            /// </summary>
            public int lngPKPayHistory {
                get {
                    return ((int)(this["lngPKPayHistory"]));
                }
                set {
                    this["lngPKPayHistory"] = value;
                }
            }
            
            /// <summary>
            /// An int cast on this int column can only fail when the cell is DBNull. That failure
            /// is reported as a StrongTypingException naming the column and table.
            /// </summary>
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblPayHistory\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngFKPayFrequency {
                get {
                    try {
                        return ((int)(this["lngFKPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPayFrequency\' in table \'tblPayHistory\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPayFrequency"] = value;
                }
            }
            
            /// <summary>
            /// An unset date throws here rather than returning DateTime.MinValue. Callers that
            /// allow a missing date should check IsNull first.
            /// </summary>
            public global::System.DateTime dtmPayDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmPayDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmPayDate\' in table \'tblPayHistory\' is DBNull.", e);
                    }
                }
                // The DateTime is stored as passed. Because the parameter is non-nullable, this
                // setter cannot clear the cell back to DBNull.
                set {
                    this["dtmPayDate"] = value;
                }
            }
        }
    }
}
