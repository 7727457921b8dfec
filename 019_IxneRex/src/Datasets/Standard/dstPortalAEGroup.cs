/*
 * Gives the vwPortalAEGroup view a typed table and row. The table's builder override makes it
 * create vwPortalAEGroupRow objects, which it then exposes by count, by position and through a
 * factory method.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalAEGroup : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalAEGroupDataTable : global::System.Data.TypedTableBase<vwPortalAEGroupRow> {
            
            /// <summary>
            /// Only the name is set, and no columns are added here.
            /// </summary>
            public vwPortalAEGroupDataTable() {
                this.TableName = "vwPortalAEGroup";
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts the base row at that position; an index outside 0 to Count minus 1 throws from
            /// Rows.
            /// </summary>
            public vwPortalAEGroupRow this[int index] {
                get {
                    return ((vwPortalAEGroupRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The cast succeeds because NewRow obtains its row from NewRowFromBuilder below.
            /// </summary>
            public vwPortalAEGroupRow NewvwPortalAEGroupRow() {
                return ((vwPortalAEGroupRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Supplies the typed row each time the DataTable base builds one.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalAEGroupRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalAEGroupRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalAEGroupRow : global::System.Data.DataRow {
            
            internal vwPortalAEGroupRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
    }
}
