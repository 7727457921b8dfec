namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxAEPostStagingSummary : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwAEPostStagingSummaryDataTable : global::System.Data.TypedTableBase<vwAEPostStagingSummaryRow> {
            
            public vwAEPostStagingSummaryDataTable() {
                this.TableName = "vwAEPostStagingSummary";
                this.Columns.Add("lngFKCompany", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwAEPostStagingSummaryRow this[int index] {
                get {
                    return ((vwAEPostStagingSummaryRow)(this.Rows[index]));
                }
            }
            
            public vwAEPostStagingSummaryRow NewvwAEPostStagingSummaryRow() {
                return ((vwAEPostStagingSummaryRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwAEPostStagingSummaryRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwAEPostStagingSummaryRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwAEPostStagingSummaryRow : global::System.Data.DataRow {
            
            internal vwAEPostStagingSummaryRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'vwAEPostStagingSummary\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
        }
    }
}
