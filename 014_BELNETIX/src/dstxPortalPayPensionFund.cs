namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    /// No column is read through this view's row type; a fill brings its columns from the
    /// result set.
    public partial class dstxPortalPayPensionFund : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalPayPensionFundDataTable : global::System.Data.TypedTableBase<vwPortalPayPensionFundRow> {
            
            public vwPortalPayPensionFundDataTable() {
                this.TableName = "vwPortalPayPensionFund";
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwPortalPayPensionFundRow this[int index] {
                get {
                    return ((vwPortalPayPensionFundRow)(this.Rows[index]));
                }
            }
            
            public vwPortalPayPensionFundRow NewvwPortalPayPensionFundRow() {
                return ((vwPortalPayPensionFundRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalPayPensionFundRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalPayPensionFundRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalPayPensionFundRow : global::System.Data.DataRow {
            
            internal vwPortalPayPensionFundRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
    }
}
