/*
 * Defines a typed table named tblPortalEOYTotals and a matching row class, with a row count, a
 * typed indexer and a factory that returns typed rows. Its constructor only sets the table name
 * and adds no columns, and its row class has no properties of its own.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalEOYTotals : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalEOYTotalsDataTable : global::System.Data.TypedTableBase<tblPortalEOYTotalsRow> {
            
            public tblPortalEOYTotalsDataTable() {
                this.TableName = "tblPortalEOYTotals";
            }
            
            public int Count {
                get {
                    // Includes rows marked Deleted until AcceptChanges removes them, and leaves
                    // out detached rows that were never added.
                    return this.Rows.Count;
                }
            }
            
            public tblPortalEOYTotalsRow this[int index] {
                get {
                    return ((tblPortalEOYTotalsRow)(this.Rows[index]));
                }
            }
            
            public tblPortalEOYTotalsRow NewtblPortalEOYTotalsRow() {
                // The returned row is detached, so Count stays the same until the row goes through
                // Rows.Add.
                return ((tblPortalEOYTotalsRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalEOYTotalsRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalEOYTotalsRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalEOYTotalsRow : global::System.Data.DataRow {
            
            internal tblPortalEOYTotalsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
    }
}
