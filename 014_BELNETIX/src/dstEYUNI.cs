/*
 * Defines tblEYUNI, a typed table whose rows pair an auto-numbered key with two int columns,
 * lngFKEYU and lngFKLUNICode, and the row class that exposes them. The table creates tblEYUNIRow
 * objects through its NewRowFromBuilder hook, and the row properties read and write the three
 * columns by name.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstEYUNI : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblEYUNIDataTable : global::System.Data.TypedTableBase<tblEYUNIRow> {
            
            public tblEYUNIDataTable() {
                this.TableName = "tblEYUNI";
                global::System.Data.DataColumn columnlngPKEYUNI = this.Columns.Add("lngPKEYUNI", typeof(int));
                columnlngPKEYUNI.AutoIncrement = true;
                columnlngPKEYUNI.AutoIncrementSeed = -1;
                columnlngPKEYUNI.AutoIncrementStep = -1;
                columnlngPKEYUNI.AllowDBNull = false;
                // The key is unique and non-null. The other two columns have no relation or
                // constraint declared here, so their values may repeat and need not match rows in
                // any other table.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKEYUNI };
                this.Columns.Add("lngFKEYU", typeof(int));
                this.Columns.Add("lngFKLUNICode", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Zero-based. An index at or past Count throws IndexOutOfRangeException.
            /// </summary>
            public tblEYUNIRow this[int index] {
                get {
                    return ((tblEYUNIRow)(this.Rows[index]));
                }
            }
            
            public tblEYUNIRow NewtblEYUNIRow() {
                return ((tblEYUNIRow)(this.NewRow()));
            }
            
            /// <summary>
            /// NewRow relies on this override for the cast in NewtblEYUNIRow to succeed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblEYUNIRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblEYUNIRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblEYUNIRow : global::System.Data.DataRow {
            
            internal tblEYUNIRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Read without a DBNull guard, relying on the key column's non-null rule and its
            /// auto-increment value, which is -1 for the first new row.
            /// </summary>
            public int lngPKEYUNI {
                get {
                    return ((int)(this["lngPKEYUNI"]));
                }
                set {
                    this["lngPKEYUNI"] = value;
                }
            }
            
            public int lngFKEYU {
                get {
                    try {
                        // An unset lngFKEYU is DBNull and surfaces as StrongTypingException, with
                        // the InvalidCastException as its inner exception.
                        return ((int)(this["lngFKEYU"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEYU\' in table \'tblEYUNI\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEYU"] = value;
                }
            }
            
            public int lngFKLUNICode {
                get {
                    try {
                        return ((int)(this["lngFKLUNICode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUNICode\' in table \'tblEYUNI\' is DBNull.", e);
                    }
                }
                // Setting the value on a row inside a table marks it Modified. A row added since
                // the last AcceptChanges stays Added.
                set {
                    this["lngFKLUNICode"] = value;
                }
            }
        }
    }
}
