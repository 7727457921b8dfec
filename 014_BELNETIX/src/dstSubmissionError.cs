/*
 * Defines tblSubmissionError within dstSubmissionError, together with its typed row. The schema
 * has an auto-numbered integer key plus a nullable integer lngFKSubmissionLink. Rows are created
 * by NewtblSubmissionErrorRow calling NewRow, which calls NewRowFromBuilder to return the typed
 * row. Rows are read through the indexer, which casts the Rows entries back to that type. The row
 * properties name their columns as strings, so renaming a column in the constructor breaks them at
 * run time, not at compile time.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstSubmissionError : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblSubmissionErrorDataTable : global::System.Data.TypedTableBase<tblSubmissionErrorRow> {
            
            public tblSubmissionErrorDataTable() {
                this.TableName = "tblSubmissionError";
                global::System.Data.DataColumn columnlngPKSubmissionError = this.Columns.Add("lngPKSubmissionError", typeof(int));
                columnlngPKSubmissionError.AutoIncrement = true;
                columnlngPKSubmissionError.AutoIncrementSeed = -1;
                columnlngPKSubmissionError.AutoIncrementStep = -1;
                columnlngPKSubmissionError.AllowDBNull = false;
                // The key array holds just this one column, so Rows.Find takes a single int; for
                // example, Find(-1) returns the first generated row.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKSubmissionError };
                this.Columns.Add("lngFKSubmissionLink", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// There is no bounds check of its own here; an index outside 0 to Count - 1 throws
            /// from Rows.
            /// </summary>
            public tblSubmissionErrorRow this[int index] {
                get {
                    return ((tblSubmissionErrorRow)(this.Rows[index]));
                }
            }
            
            public tblSubmissionErrorRow NewtblSubmissionErrorRow() {
                return ((tblSubmissionErrorRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblSubmissionErrorRow(builder);
            }
            
            /// <summary>
            /// This must name the same type that NewRowFromBuilder constructs.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblSubmissionErrorRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblSubmissionErrorRow : global::System.Data.DataRow {
            
            internal tblSubmissionErrorRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKSubmissionError {
                get {
                    return ((int)(this["lngPKSubmissionError"]));
                }
                set {
                    this["lngPKSubmissionError"] = value;
                }
            }
            
            /// <summary>
            /// The getter cannot return a null link: DBNull ends in a StrongTypingException, and
            /// the setter accepts only an int value.
            /// </summary>
            public int lngFKSubmissionLink {
                get {
                    try {
                        return ((int)(this["lngFKSubmissionLink"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKSubmissionLink\' in table \'tblSubmissionError\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKSubmissionLink"] = value;
                }
            }
        }
    }
}
