/*
 * Wraps an int key column and a string column in a typed table and row pair, so callers read cells
 * as lngPKLUPayFrequency and strPayFrequency instead of by name and as object. Rows come only from
 * the table: the row constructor is internal, and DataTable calls NewRowFromBuilder to create each
 * row, whether through NewvwLUPayFrequencyKeyFieldsRow, Rows.Add with values, or loading data.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxLUPayFrequencyKeyFields : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwLUPayFrequencyKeyFieldsDataTable : global::System.Data.TypedTableBase<vwLUPayFrequencyKeyFieldsRow> {
            
            public vwLUPayFrequencyKeyFieldsDataTable() {
                this.TableName = "vwLUPayFrequencyKeyFields";
                this.Columns.Add("lngPKLUPayFrequency", typeof(int));
                this.Columns.Add("strPayFrequency", typeof(string));
            }
            
            /// <summary>
            /// Equals Rows.Count, so an empty table gives 0 and rows still marked Deleted are
            /// included.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts without a type check. The cast cannot fail for rows this table created, but an
            /// index outside 0 to Count - 1 throws IndexOutOfRangeException.
            /// </summary>
            public vwLUPayFrequencyKeyFieldsRow this[int index] {
                get {
                    return ((vwLUPayFrequencyKeyFieldsRow)(this.Rows[index]));
                }
            }
            
            public vwLUPayFrequencyKeyFieldsRow NewvwLUPayFrequencyKeyFieldsRow() {
                return ((vwLUPayFrequencyKeyFieldsRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwLUPayFrequencyKeyFieldsRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwLUPayFrequencyKeyFieldsRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwLUPayFrequencyKeyFieldsRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so code outside the assembly cannot build a row directly; the builder ties
            /// the row to its table's columns.
            /// </summary>
            internal vwLUPayFrequencyKeyFieldsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLUPayFrequency {
                get {
                    try {
                        // Fails only when the cell is DBNull, and then surfaces as a
                        // StrongTypingException with the cast error inside; check
                        // IsNull("lngPKLUPayFrequency") to avoid it.
                        return ((int)(this["lngPKLUPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKLUPayFrequency\' in table \'vwLUPayFrequencyKeyFields\' is DBNull.", e);
                    }
                }
                set {
                    // Writes through the DataRow indexer. For an Unchanged row in a table, this
                    // makes the row Modified, and the prior value stays readable as the Original
                    // version until AcceptChanges.
                    this["lngPKLUPayFrequency"] = value;
                }
            }
            
            public string strPayFrequency {
                get {
                    try {
                        return ((string)(this["strPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPayFrequency\' in table \'vwLUPayFrequencyKeyFields\' is DBNull.", e);
                    }
                }
                set {
                    this["strPayFrequency"] = value;
                }
            }
        }
    }
}
