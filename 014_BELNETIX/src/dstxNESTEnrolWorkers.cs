/*
 * Keeps a single int column in a typed table, with a row class that exposes it as the
 * lngPKEmployee property. The table builds its rows through NewRowFromBuilder, so each row it
 * holds is a vwNESTEnrolWorkersRow and the indexer's cast holds. Reading the property of a row
 * whose cell is DBNull throws StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxNESTEnrolWorkers : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwNESTEnrolWorkersDataTable : global::System.Data.TypedTableBase<vwNESTEnrolWorkersRow> {
            
            /// <summary>
            /// The column is nullable, so a row can sit in the table with no value here.
            /// </summary>
            public vwNESTEnrolWorkersDataTable() {
                this.TableName = "vwNESTEnrolWorkers";
                this.Columns.Add("lngPKEmployee", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Each call reads Rows at that position, so after Rows.Remove the later rows shift
            /// down one index.
            /// </summary>
            public vwNESTEnrolWorkersRow this[int index] {
                get {
                    return ((vwNESTEnrolWorkersRow)(this.Rows[index]));
                }
            }
            
            public vwNESTEnrolWorkersRow NewvwNESTEnrolWorkersRow() {
                return ((vwNESTEnrolWorkersRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwNESTEnrolWorkersRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwNESTEnrolWorkersRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwNESTEnrolWorkersRow : global::System.Data.DataRow {
            
            internal vwNESTEnrolWorkersRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKEmployee {
                get {
                    try {
                        // Only DBNull can fail this unboxing, because the column is typed int; the
                        // catch reports it with the column and table names.
                        return ((int)(this["lngPKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKEmployee\' in table \'vwNESTEnrolWorkers\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKEmployee"] = value;
                }
            }
        }
    }
}
