namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    /// No column is read through this view's row type; a fill brings its columns from the
    /// result set.
    public partial class dstxPortalDepartment : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalDepartmentDataTable : global::System.Data.TypedTableBase<vwPortalDepartmentRow> {
            
            public vwPortalDepartmentDataTable() {
                this.TableName = "vwPortalDepartment";
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwPortalDepartmentRow this[int index] {
                get {
                    return ((vwPortalDepartmentRow)(this.Rows[index]));
                }
            }
            
            public vwPortalDepartmentRow NewvwPortalDepartmentRow() {
                return ((vwPortalDepartmentRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalDepartmentRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalDepartmentRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalDepartmentRow : global::System.Data.DataRow {
            
            internal vwPortalDepartmentRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
    }
}
