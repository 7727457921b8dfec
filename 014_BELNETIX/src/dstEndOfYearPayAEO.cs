/*
 * Defines the table tblEndOfYearPayAEO inside the dstEndOfYearPayAEO DataSet, with a typed row
 * class exposing its two int columns. The constructor sets a non-null, auto-numbered key and a
 * nullable lngFKEmployeeAEO. The DataTable base class's NewRow calls NewRowFromBuilder, so every
 * row is a tblEndOfYearPayAEORow, which the indexer and NewtblEndOfYearPayAEORow count on when
 * casting. Reading an empty lngFKEmployeeAEO raises a StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstEndOfYearPayAEO : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblEndOfYearPayAEODataTable : global::System.Data.TypedTableBase<tblEndOfYearPayAEORow> {
            
            /// <summary>
            /// Keys are generated from -1 downward by 1, so the first three rows created get -1, -2
            /// and -3. The key refuses nulls and, as the PrimaryKey, duplicates. lngFKEmployeeAEO
            /// allows DBNull.
            /// </summary>
            public tblEndOfYearPayAEODataTable() {
                this.TableName = "tblEndOfYearPayAEO";
                global::System.Data.DataColumn columnlngPKEndOfYearPayAEO = this.Columns.Add("lngPKEndOfYearPayAEO", typeof(int));
                columnlngPKEndOfYearPayAEO.AutoIncrement = true;
                columnlngPKEndOfYearPayAEO.AutoIncrementSeed = -1;
                columnlngPKEndOfYearPayAEO.AutoIncrementStep = -1;
                columnlngPKEndOfYearPayAEO.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKEndOfYearPayAEO };
                this.Columns.Add("lngFKEmployeeAEO", typeof(int));
            }
            
            /// <summary>
            /// Counts rows whose state is Deleted as well, since Rows keeps them until
            /// AcceptChanges.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblEndOfYearPayAEORow this[int index] {
                get {
                    return ((tblEndOfYearPayAEORow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Detached until Rows.Add is called; only then is the key checked for uniqueness.
            /// </summary>
            public tblEndOfYearPayAEORow NewtblEndOfYearPayAEORow() {
                return ((tblEndOfYearPayAEORow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblEndOfYearPayAEORow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblEndOfYearPayAEORow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblEndOfYearPayAEORow : global::System.Data.DataRow {
            
            internal tblEndOfYearPayAEORow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKEndOfYearPayAEO {
                get {
                    return ((int)(this["lngPKEndOfYearPayAEO"]));
                }
                set {
                    this["lngPKEndOfYearPayAEO"] = value;
                }
            }
            
            public int lngFKEmployeeAEO {
                get {
                    try {
                        // DBNull in this column fails the int cast, and the InvalidCastException
                        // is rethrown inside a StrongTypingException. Callers check
                        // IsNull("lngFKEmployeeAEO") when the value may be missing.
                        return ((int)(this["lngFKEmployeeAEO"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployeeAEO\' in table \'tblEndOfYearPayAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployeeAEO"] = value;
                }
            }
        }
    }
}
