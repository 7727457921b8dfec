/*
 * Keeps title rows in memory, each a strTitle string under a negative generated int key, and
 * exposes them through typed accessors. The constructor defines the schema, the row factory hands
 * out tblLUTitleRow instances through the base NewRow, and GetRowType reports that same class to
 * the base table. Only the key column is guaranteed non-null; the title may be DBNull and then
 * cannot be read.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstLUTitle : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblLUTitleDataTable : global::System.Data.TypedTableBase<tblLUTitleRow> {
            
            public tblLUTitleDataTable() {
                this.TableName = "tblLUTitle";
                // With seed and step both -1, rows created in memory get keys -1, -2, -3 and so
                // on. The primary key rejects a second row with a key already in use and a row
                // without one.
                global::System.Data.DataColumn columnlngPKLUTitle = this.Columns.Add("lngPKLUTitle", typeof(int));
                columnlngPKLUTitle.AutoIncrement = true;
                columnlngPKLUTitle.AutoIncrementSeed = -1;
                columnlngPKLUTitle.AutoIncrementStep = -1;
                columnlngPKLUTitle.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKLUTitle };
                this.Columns.Add("strTitle", typeof(string));
            }
            
            /// <summary>
            /// Rows that have been created but not added are not counted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Valid indexes are 0 to Count - 1; with no rows, any index throws.
            /// </summary>
            public tblLUTitleRow this[int index] {
                get {
                    return ((tblLUTitleRow)(this.Rows[index]));
                }
            }
            
            public tblLUTitleRow NewtblLUTitleRow() {
                return ((tblLUTitleRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Only the table calls the row constructor, through the builder it passes here.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblLUTitleRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblLUTitleRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblLUTitleRow : global::System.Data.DataRow {
            
            internal tblLUTitleRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLUTitle {
                get {
                    // Needs no try block because the column cannot hold DBNull.
                    return ((int)(this["lngPKLUTitle"]));
                }
                set {
                    // Changing the key of a row already in the table is checked against the
                    // primary key, so a key used by another row throws.
                    this["lngPKLUTitle"] = value;
                }
            }
            
            public string strTitle {
                get {
                    try {
                        // strTitle may be DBNull, and then the string cast fails and the error is
                        // rethrown as StrongTypingException.
                        return ((string)(this["strTitle"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strTitle\' in table \'tblLUTitle\' is DBNull.", e);
                    }
                }
                set {
                    this["strTitle"] = value;
                }
            }
        }
    }
}
