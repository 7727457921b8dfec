namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    /// No column is read through this view's row type; a fill brings its columns from the
    /// result set.
    public partial class dstxPortalPaySMP : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalPaySMPDataTable : global::System.Data.TypedTableBase<vwPortalPaySMPRow> {
            
            public vwPortalPaySMPDataTable() {
                this.TableName = "vwPortalPaySMP";
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwPortalPaySMPRow this[int index] {
                get {
                    return ((vwPortalPaySMPRow)(this.Rows[index]));
                }
            }
            
            public vwPortalPaySMPRow NewvwPortalPaySMPRow() {
                return ((vwPortalPaySMPRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalPaySMPRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalPaySMPRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalPaySMPRow : global::System.Data.DataRow {
            
            internal vwPortalPaySMPRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
    }
}
