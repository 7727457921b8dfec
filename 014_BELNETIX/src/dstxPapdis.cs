/*
 * Holds the two int columns lngPKEmployee and lngPKPay in a typed DataSet whose vwPapdis table
 * builds only vwPapdisRow objects. Rows are made with NewvwPapdisRow, which goes through the base
 * NewRow to the NewRowFromBuilder override, so the casts in the factory and the indexer hold. Row
 * properties read and write cells by column name and turn a DBNull read into a
 * StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPapdis : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPapdisDataTable : global::System.Data.TypedTableBase<vwPapdisRow> {
            
            /// <summary>
            /// Columns are added with a CLR type, so a later assignment is stored as int; both
            /// columns allow DBNull by default, so a new row starts with both cells null.
            /// </summary>
            public vwPapdisDataTable() {
                this.TableName = "vwPapdis";
                this.Columns.Add("lngPKEmployee", typeof(int));
                this.Columns.Add("lngPKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts the row at the given position; any index outside 0 to Count-1 throws from the
            /// Rows collection, so an empty table has no valid index.
            /// </summary>
            public vwPapdisRow this[int index] {
                get {
                    return ((vwPapdisRow)(this.Rows[index]));
                }
            }
            
            public vwPapdisRow NewvwPapdisRow() {
                return ((vwPapdisRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPapdisRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPapdisRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPapdisRow : global::System.Data.DataRow {
            
            internal vwPapdisRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Reading a null cell unboxes DBNull.Value to int, which throws InvalidCastException;
            /// the catch rewraps it as a StrongTypingException naming the column and table. A
            /// missing column name raises a different exception that is not caught here.
            /// </summary>
            public int lngPKEmployee {
                get {
                    try {
                        return ((int)(this["lngPKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKEmployee\' in table \'vwPapdis\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKEmployee"] = value;
                }
            }
            
            public int lngPKPay {
                get {
                    try {
                        return ((int)(this["lngPKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPay\' in table \'vwPapdis\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKPay"] = value;
                }
            }
        }
    }
}
