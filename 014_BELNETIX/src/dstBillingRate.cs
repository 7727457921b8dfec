namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstBillingRate : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblBillingRateDataTable : global::System.Data.TypedTableBase<tblBillingRateRow> {
            
            public tblBillingRateDataTable() {
                this.TableName = "tblBillingRate";
                global::System.Data.DataColumn columnlngPKBillingRate = this.Columns.Add("lngPKBillingRate", typeof(int));
                columnlngPKBillingRate.AutoIncrement = true;
                columnlngPKBillingRate.AutoIncrementSeed = -1;
                columnlngPKBillingRate.AutoIncrementStep = -1;
                columnlngPKBillingRate.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKBillingRate };
                this.Columns.Add("lngFKCustomer", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblBillingRateRow this[int index] {
                get {
                    return ((tblBillingRateRow)(this.Rows[index]));
                }
            }
            
            public tblBillingRateRow NewtblBillingRateRow() {
                return ((tblBillingRateRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblBillingRateRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblBillingRateRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblBillingRateRow : global::System.Data.DataRow {
            
            internal tblBillingRateRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKBillingRate {
                get {
                    return ((int)(this["lngPKBillingRate"]));
                }
                set {
                    this["lngPKBillingRate"] = value;
                }
            }
            
            public int lngFKCustomer {
                get {
                    try {
                        return ((int)(this["lngFKCustomer"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCustomer\' in table \'tblBillingRate\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCustomer"] = value;
                }
            }
        }
    }
}
