/*
 * Wraps a single integer column in a typed table and a typed row, both nested in a DataSet
 * subclass. NewRowFromBuilder gives every created row the typed class, so the indexer and
 * New...Row can cast it, and the row property turns a DBNull value into StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxEmployeeAutoEnrolmentSummary : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwEmployeeAutoEnrolmentSummaryDataTable : global::System.Data.TypedTableBase<vwEmployeeAutoEnrolmentSummaryRow> {
            
            /// <summary>
            /// The one column accepts DBNull and carries no unique rule, so equal lngPKEmployee
            /// values may appear in several rows.
            /// </summary>
            public vwEmployeeAutoEnrolmentSummaryDataTable() {
                this.TableName = "vwEmployeeAutoEnrolmentSummary";
                this.Columns.Add("lngPKEmployee", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// An index at or past Count throws from Rows, e.g. index 0 on an empty table.
            /// </summary>
            public vwEmployeeAutoEnrolmentSummaryRow this[int index] {
                get {
                    return ((vwEmployeeAutoEnrolmentSummaryRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row is detached: it isn't counted or reachable through the indexer until it
            /// is added with Rows.Add.
            /// </summary>
            public vwEmployeeAutoEnrolmentSummaryRow NewvwEmployeeAutoEnrolmentSummaryRow() {
                return ((vwEmployeeAutoEnrolmentSummaryRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwEmployeeAutoEnrolmentSummaryRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwEmployeeAutoEnrolmentSummaryRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwEmployeeAutoEnrolmentSummaryRow : global::System.Data.DataRow {
            
            internal vwEmployeeAutoEnrolmentSummaryRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The getter has no fallback value and throws StrongTypingException on DBNull, so
            /// callers that may meet DBNull should test IsNull("lngPKEmployee") first.
            /// </summary>
            public int lngPKEmployee {
                get {
                    try {
                        return ((int)(this["lngPKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKEmployee\' in table \'vwEmployeeAutoEnrolmentSummary\' is DBNull.", e);
                    }
                }
                // Writing through the DataRow indexer marks an Unchanged row as Modified, so
                // GetChanges picks it up.
                set {
                    this["lngPKEmployee"] = value;
                }
            }
        }
    }
}
