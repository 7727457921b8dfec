/*
 * Declares a typed table and row pair with the same factory plumbing as the other typed tables.
 * The constructor shown only names the table, adds no columns, and the row class shown has no
 * column properties.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalTempUpdates : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalTempUpdatesDataTable : global::System.Data.TypedTableBase<tblPortalTempUpdatesRow> {
            
            /// <summary>
            /// Only the table name is set, and no columns are added in this constructor. Rows built
            /// before any columns exist therefore carry no values.
            /// </summary>
            public tblPortalTempUpdatesDataTable() {
                this.TableName = "tblPortalTempUpdates";
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPortalTempUpdatesRow this[int index] {
                get {
                    return ((tblPortalTempUpdatesRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// NewRow routes through NewRowFromBuilder below, so the cast to
            /// tblPortalUserTempUpdatesRow holds. The row stays detached until it is added to Rows.
            /// </summary>
            public tblPortalTempUpdatesRow NewtblPortalTempUpdatesRow() {
                return ((tblPortalTempUpdatesRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalTempUpdatesRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalTempUpdatesRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalTempUpdatesRow : global::System.Data.DataRow {
            
            internal tblPortalTempUpdatesRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
    }
}
