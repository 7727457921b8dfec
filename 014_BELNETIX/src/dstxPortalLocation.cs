namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    /// No column is read through this view's row type; a fill brings its columns from the
    /// result set.
    public partial class dstxPortalLocation : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalLocationDataTable : global::System.Data.TypedTableBase<vwPortalLocationRow> {
            
            public vwPortalLocationDataTable() {
                this.TableName = "vwPortalLocation";
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwPortalLocationRow this[int index] {
                get {
                    return ((vwPortalLocationRow)(this.Rows[index]));
                }
            }
            
            public vwPortalLocationRow NewvwPortalLocationRow() {
                return ((vwPortalLocationRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalLocationRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalLocationRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalLocationRow : global::System.Data.DataRow {
            
            internal vwPortalLocationRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
    }
}
