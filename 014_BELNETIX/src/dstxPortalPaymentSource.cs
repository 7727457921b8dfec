namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    /// No column is read through this view's row type; a fill brings its columns from the
    /// result set.
    public partial class dstxPortalPaymentSource : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalPaymentSourceDataTable : global::System.Data.TypedTableBase<vwPortalPaymentSourceRow> {
            
            public vwPortalPaymentSourceDataTable() {
                this.TableName = "vwPortalPaymentSource";
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwPortalPaymentSourceRow this[int index] {
                get {
                    return ((vwPortalPaymentSourceRow)(this.Rows[index]));
                }
            }
            
            public vwPortalPaymentSourceRow NewvwPortalPaymentSourceRow() {
                return ((vwPortalPaymentSourceRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalPaymentSourceRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalPaymentSourceRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalPaymentSourceRow : global::System.Data.DataRow {
            
            internal vwPortalPaymentSourceRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
    }
}
