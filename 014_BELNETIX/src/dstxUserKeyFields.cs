/*
 * Defines a typed table pairing an int column lngPKUser with a string column strUserName, and a
 * row class exposing both as typed properties. The constructor adds the columns, NewRowFromBuilder
 * makes the base table create this row type, and the indexer and NewvwUserKeyFieldsRow cast to it.
 * Either getter throws StrongTypingException while its cell is DBNull, whether the column is the
 * int or the string one.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxUserKeyFields : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwUserKeyFieldsDataTable : global::System.Data.TypedTableBase<vwUserKeyFieldsRow> {
            
            /// <summary>
            /// lngPKUser is column 0 and strUserName column 1; neither has a default, so both start
            /// as DBNull.
            /// </summary>
            public vwUserKeyFieldsDataTable() {
                this.TableName = "vwUserKeyFields";
                this.Columns.Add("lngPKUser", typeof(int));
                this.Columns.Add("strUserName", typeof(string));
            }
            
            /// <summary>
            /// Counts all entries in Rows, including deleted rows not yet accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// An index outside the collection throws from Rows.
            /// </summary>
            public vwUserKeyFieldsRow this[int index] {
                get {
                    return ((vwUserKeyFieldsRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row is detached until Rows.Add and throws on read until both cells are set.
            /// </summary>
            public vwUserKeyFieldsRow NewvwUserKeyFieldsRow() {
                return ((vwUserKeyFieldsRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table makes its rows here, which keeps the typed casts valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwUserKeyFieldsRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwUserKeyFieldsRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwUserKeyFieldsRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so outside code gets rows only from the table.
            /// </summary>
            internal vwUserKeyFieldsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKUser {
                get {
                    try {
                        // Unboxing DBNull to int throws InvalidCastException.
                        return ((int)(this["lngPKUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The cast failure is kept as the inner exception.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKUser\' in table \'vwUserKeyFields\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKUser"] = value;
                }
            }
            
            public string strUserName {
                get {
                    try {
                        // A string cast also fails on DBNull, so an unset name throws rather than
                        // returning null.
                        return ((string)(this["strUserName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strUserName\' in table \'vwUserKeyFields\' is DBNull.", e);
                    }
                }
                set {
                    this["strUserName"] = value;
                }
            }
        }
    }
}
