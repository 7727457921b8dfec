/*
 * Holds rows keyed by lngPKPayAEO that carry three further int columns, lngFKEmployeeAEO,
 * lngFKLUAEO and lngFKPay. The nested table defines the four columns and builds its rows through
 * NewRowFromBuilder. The nested row class exposes each column as an int property that throws
 * StrongTypingException when the column holds DBNull.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPortalPayAEO : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalPayAEODataTable : global::System.Data.TypedTableBase<vwPortalPayAEORow> {
            
            /// <summary>
            /// All four columns are int and accept DBNull; the constructor sets no relation or
            /// constraint, so nothing checks lngFKPay against any other table.
            /// </summary>
            public vwPortalPayAEODataTable() {
                this.TableName = "vwPortalPayAEO";
                this.Columns.Add("lngPKPayAEO", typeof(int));
                this.Columns.Add("lngFKEmployeeAEO", typeof(int));
                this.Columns.Add("lngFKLUAEO", typeof(int));
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Positional access over Rows; an index outside 0 to Count - 1 throws.
            /// </summary>
            public vwPortalPayAEORow this[int index] {
                get {
                    return ((vwPortalPayAEORow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Builds a detached row; call Rows.Add on this table to bring it into Rows and into
            /// Count.
            /// </summary>
            public vwPortalPayAEORow NewvwPortalPayAEORow() {
                return ((vwPortalPayAEORow)(this.NewRow()));
            }
            
            /// <summary>
            /// DataTable.NewRow calls this hook, which is why the casts in NewvwPortalPayAEORow and
            /// the indexer succeed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalPayAEORow(builder);
            }
            
            /// <summary>
            /// Must name the same class that NewRowFromBuilder returns, since the base table takes
            /// it as the type of its rows.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalPayAEORow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalPayAEORow : global::System.Data.DataRow {
            
            internal vwPortalPayAEORow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPayAEO {
                get {
                    try {
                        // On a row marked deleted the indexer throws
                        // DeletedRowInaccessibleException, which is not an InvalidCastException
                        // and so passes this catch unchanged.
                        return ((int)(this["lngPKPayAEO"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPayAEO\' in table \'vwPortalPayAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKPayAEO"] = value;
                }
            }
            
            public int lngFKEmployeeAEO {
                get {
                    try {
                        return ((int)(this["lngFKEmployeeAEO"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployeeAEO\' in table \'vwPortalPayAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployeeAEO"] = value;
                }
            }
            
            public int lngFKLUAEO {
                get {
                    try {
                        return ((int)(this["lngFKLUAEO"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUAEO\' in table \'vwPortalPayAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUAEO"] = value;
                }
            }
            
            public int lngFKPay {
                get {
                    try {
                        // Reading lngFKPay before it is set throws: for a new row where only
                        // lngPKPayAEO = 5 has been assigned, this cast meets DBNull and the catch
                        // rethrows.
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'vwPortalPayAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
