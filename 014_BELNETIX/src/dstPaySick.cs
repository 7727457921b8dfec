namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPaySick : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPaySickDataTable : global::System.Data.TypedTableBase<tblPaySickRow> {
            
            public tblPaySickDataTable() {
                this.TableName = "tblPaySick";
                global::System.Data.DataColumn columnlngPKPaySick = this.Columns.Add("lngPKPaySick", typeof(int));
                columnlngPKPaySick.AutoIncrement = true;
                // Seed -1 and step -1 hand out keys -1, -2, -3 and so on. These do not overlap
                // non-negative keys put into the column.
                columnlngPKPaySick.AutoIncrementSeed = -1;
                columnlngPKPaySick.AutoIncrementStep = -1;
                columnlngPKPaySick.AllowDBNull = false;
                // The primary key also means uniqueness: adding a row that repeats an lngPKPaySick
                // fails.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPaySick };
                // Left nullable, so a row can exist with no lngFKPay; only reading it then throws.
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPaySickRow this[int index] {
                get {
                    // Any index below 0 or not less than Count throws from Rows.
                    return ((tblPaySickRow)(this.Rows[index]));
                }
            }
            
            public tblPaySickRow NewtblPaySickRow() {
                // The new row is detached; it shows in Count and the indexer only after being
                // added to Rows.
                return ((tblPaySickRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPaySickRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPaySickRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPaySickRow : global::System.Data.DataRow {
            
            internal tblPaySickRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPaySick {
                get {
                    return ((int)(this["lngPKPaySick"]));
                }
                set {
                    this["lngPKPaySick"] = value;
                }
            }
            
            public int lngFKPay {
                get {
                    try {
                        // DBNull cannot become an int; the InvalidCastException is rethrown as
                        // StrongTypingException naming the column and table.
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPaySick\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
