namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPaySAP : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPaySAPDataTable : global::System.Data.TypedTableBase<tblPaySAPRow> {
            
            public tblPaySAPDataTable() {
                this.TableName = "tblPaySAP";
                global::System.Data.DataColumn columnlngPKPaySAP = this.Columns.Add("lngPKPaySAP", typeof(int));
                columnlngPKPaySAP.AutoIncrement = true;
                // Seed and step of -1 make generated keys count down: the first new row gets -1,
                // the next -2, then -3, so they stay apart from any non-negative keys put into the
                // column.
                columnlngPKPaySAP.AutoIncrementSeed = -1;
                columnlngPKPaySAP.AutoIncrementStep = -1;
                columnlngPKPaySAP.AllowDBNull = false;
                // Being the primary key also makes the column unique, so a second row with an
                // lngPKPaySAP already in the table is rejected when added.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPaySAP };
                // AllowDBNull keeps its default here, so lngFKPay may stay DBNull; the row getter
                // reports that case with StrongTypingException.
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPaySAPRow this[int index] {
                get {
                    // An index outside 0 to Count - 1 throws from Rows.
                    return ((tblPaySAPRow)(this.Rows[index]));
                }
            }
            
            public tblPaySAPRow NewtblPaySAPRow() {
                // The row is detached; it counts toward Count and the indexer only after it is
                // added to Rows.
                return ((tblPaySAPRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPaySAPRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPaySAPRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPaySAPRow : global::System.Data.DataRow {
            
            internal tblPaySAPRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPaySAP {
                get {
                    return ((int)(this["lngPKPaySAP"]));
                }
                set {
                    this["lngPKPaySAP"] = value;
                }
            }
            
            public int lngFKPay {
                get {
                    // Casting DBNull to int throws InvalidCastException, which is rethrown naming
                    // the empty column and table.
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPaySAP\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
