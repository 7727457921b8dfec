/*
 * Provides the typed table and row for tblPortalAdditionDeduction. The table's builder override
 * makes every row it creates a tblPortalAdditionDeductionRow. That is why the indexer and the
 * factory method can cast the base rows directly.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalAdditionDeduction : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalAdditionDeductionDataTable : global::System.Data.TypedTableBase<tblPortalAdditionDeductionRow> {
            
            /// <summary>
            /// Sets the table name and nothing else, so the table starts with no columns.
            /// </summary>
            public tblPortalAdditionDeductionDataTable() {
                this.TableName = "tblPortalAdditionDeduction";
            }
            
            /// <summary>
            /// Counts the entries in Rows, and rows marked deleted stay in that count until changes
            /// are accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPortalAdditionDeductionRow this[int index] {
                get {
                    return ((tblPortalAdditionDeductionRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row, which joins the table only once it is added to Rows.
            /// </summary>
            public tblPortalAdditionDeductionRow NewtblPortalAdditionDeductionRow() {
                return ((tblPortalAdditionDeductionRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalAdditionDeductionRow(builder);
            }
            
            /// <summary>
            /// Reports the typed row class to the DataTable base.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalAdditionDeductionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalAdditionDeductionRow : global::System.Data.DataRow {
            
            internal tblPortalAdditionDeductionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
    }
}
