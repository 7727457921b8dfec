/*
 * Defines a typed DataSet for the vwEmployeeAutoEnrolmentContributionSummary table, which has a
 * single int column, lngPKEmployee. The table class creates that column and makes the base
 * DataTable build the typed row. The row property reads and writes the cell by name with a cast to
 * int.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxEmployeeAutoEnrolmentContributionSummary : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwEmployeeAutoEnrolmentContributionSummaryDataTable : global::System.Data.TypedTableBase<vwEmployeeAutoEnrolmentContributionSummaryRow> {
            
            /// <summary>
            /// No key or unique constraint is added, so several rows can carry the same
            /// lngPKEmployee.
            /// </summary>
            public vwEmployeeAutoEnrolmentContributionSummaryDataTable() {
                this.TableName = "vwEmployeeAutoEnrolmentContributionSummary";
                this.Columns.Add("lngPKEmployee", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast to the typed row holds because NewRowFromBuilder builds each row of this
            /// table; indexes outside 0 to Count - 1 throw.
            /// </summary>
            public vwEmployeeAutoEnrolmentContributionSummaryRow this[int index] {
                get {
                    return ((vwEmployeeAutoEnrolmentContributionSummaryRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row; Count grows only after Rows.Add.
            /// </summary>
            public vwEmployeeAutoEnrolmentContributionSummaryRow NewvwEmployeeAutoEnrolmentContributionSummaryRow() {
                return ((vwEmployeeAutoEnrolmentContributionSummaryRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwEmployeeAutoEnrolmentContributionSummaryRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwEmployeeAutoEnrolmentContributionSummaryRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwEmployeeAutoEnrolmentContributionSummaryRow : global::System.Data.DataRow {
            
            internal vwEmployeeAutoEnrolmentContributionSummaryRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Writing 7 stores a boxed int 7. Reading a DBNull cell throws StrongTypingException
            /// rather than returning 0, so test IsNull("lngPKEmployee") first when the cell may be
            /// empty.
            /// </summary>
            public int lngPKEmployee {
                get {
                    try {
                        return ((int)(this["lngPKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKEmployee\' in table \'vwEmployeeAutoEnrolmentContributionSummary\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKEmployee"] = value;
                }
            }
        }
    }
}
