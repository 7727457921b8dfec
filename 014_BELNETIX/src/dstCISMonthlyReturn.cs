namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstCISMonthlyReturn : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblCISMonthlyReturnDataTable : global::System.Data.TypedTableBase<tblCISMonthlyReturnRow> {
            
            public tblCISMonthlyReturnDataTable() {
                this.TableName = "tblCISMonthlyReturn";
                global::System.Data.DataColumn columnlngPKCISMonthlyReturn = this.Columns.Add("lngPKCISMonthlyReturn", typeof(int));
                columnlngPKCISMonthlyReturn.AutoIncrement = true;
                columnlngPKCISMonthlyReturn.AutoIncrementSeed = -1;
                columnlngPKCISMonthlyReturn.AutoIncrementStep = -1;
                columnlngPKCISMonthlyReturn.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKCISMonthlyReturn };
                this.Columns.Add("lngFKCompany", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblCISMonthlyReturnRow this[int index] {
                get {
                    return ((tblCISMonthlyReturnRow)(this.Rows[index]));
                }
            }
            
            public tblCISMonthlyReturnRow NewtblCISMonthlyReturnRow() {
                return ((tblCISMonthlyReturnRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblCISMonthlyReturnRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblCISMonthlyReturnRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblCISMonthlyReturnRow : global::System.Data.DataRow {
            
            internal tblCISMonthlyReturnRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKCISMonthlyReturn {
                get {
                    return ((int)(this["lngPKCISMonthlyReturn"]));
                }
                set {
                    this["lngPKCISMonthlyReturn"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblCISMonthlyReturn\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
        }
    }
}
