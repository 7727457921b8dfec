/*
 * Supplies a typed DataSet holding a table of rows that pair an integer key with a nullable string
 * code. The table constructor sets up the columns and key, rows come from the overridden factory
 * the base DataTable calls, and the row class exposes each column as a typed property keyed by
 * column name.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstLUNICode : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblLUNICodeDataTable : global::System.Data.TypedTableBase<tblLUNICodeRow> {
            
            public tblLUNICodeDataTable() {
                this.TableName = "tblLUNICode";
                global::System.Data.DataColumn columnlngPKLUNICode = this.Columns.Add("lngPKLUNICode", typeof(int));
                // New rows receive keys counting down from -1, which cannot equal any positive key
                // in the table.
                columnlngPKLUNICode.AutoIncrement = true;
                columnlngPKLUNICode.AutoIncrementSeed = -1;
                columnlngPKLUNICode.AutoIncrementStep = -1;
                columnlngPKLUNICode.AllowDBNull = false;
                // The non-null key column becomes the primary key, so the table rejects a row
                // whose key repeats with a ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKLUNICode };
                this.Columns.Add("strNICode", typeof(string));
            }
            
            /// <summary>
            /// Reports rows in the collection, deleted-but-unaccepted rows included.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblLUNICodeRow this[int index] {
                get {
                    return ((tblLUNICodeRow)(this.Rows[index]));
                }
            }
            
            public tblLUNICodeRow NewtblLUNICodeRow() {
                return ((tblLUNICodeRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblLUNICodeRow(builder);
            }
            
            /// <summary>
            /// Tells the DataTable base which row class this table produces.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblLUNICodeRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblLUNICodeRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so code outside the assembly obtains rows only through the table.
            /// </summary>
            internal tblLUNICodeRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLUNICode {
                get {
                    return ((int)(this["lngPKLUNICode"]));
                }
                set {
                    this["lngPKLUNICode"] = value;
                }
            }
            
            public string strNICode {
                get {
                    try {
                        // DBNull in the column fails this cast; the InvalidCastException is
                        // rethrown as a StrongTypingException that names the column and keeps the
                        // cause.
                        return ((string)(this["strNICode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNICode\' in table \'tblLUNICode\' is DBNull.", e);
                    }
                }
                set {
                    this["strNICode"] = value;
                }
            }
        }
    }
}
