/*
 * Defines a typed table named tblPortalEmployee and its row class. Rows reach the table through
 * NewtblPortalEmployeeRow and the NewRowFromBuilder override, and the indexer casts them back to
 * the typed class. The constructor sets only the name and adds no columns.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalEmployee : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalEmployeeDataTable : global::System.Data.TypedTableBase<tblPortalEmployeeRow> {
            
            public tblPortalEmployeeDataTable() {
                this.TableName = "tblPortalEmployee";
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPortalEmployeeRow this[int index] {
                get {
                    // Rows[index] throws IndexOutOfRangeException outside 0 to Count - 1. The cast
                    // holds because this table builds only tblPortalEmployeeRow objects.
                    return ((tblPortalEmployeeRow)(this.Rows[index]));
                }
            }
            
            public tblPortalEmployeeRow NewtblPortalEmployeeRow() {
                return ((tblPortalEmployeeRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalEmployeeRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                // Reports the typed row class to the base DataTable, which uses it when it builds
                // arrays of rows.
                return typeof(tblPortalEmployeeRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalEmployeeRow : global::System.Data.DataRow {
            
            internal tblPortalEmployeeRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
    }
}
