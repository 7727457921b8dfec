namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPaySMP : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPaySMPDataTable : global::System.Data.TypedTableBase<tblPaySMPRow> {
            
            public tblPaySMPDataTable() {
                this.TableName = "tblPaySMP";
                global::System.Data.DataColumn columnlngPKPaySMP = this.Columns.Add("lngPKPaySMP", typeof(int));
                columnlngPKPaySMP.AutoIncrement = true;
                // With seed -1 and step -1, keys made here are negative and decrease: -1, -2, -3
                // for three new rows. They cannot match any non-negative key put into the column.
                columnlngPKPaySMP.AutoIncrementSeed = -1;
                columnlngPKPaySMP.AutoIncrementStep = -1;
                columnlngPKPaySMP.AllowDBNull = false;
                // The primary key also enforces uniqueness, so adding a row that repeats an
                // existing lngPKPaySMP fails.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPaySMP };
                // This column is left nullable, which is why its getter needs a DBNull guard and
                // the key's getter has none.
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPaySMPRow this[int index] {
                get {
                    // An index below 0 or at or above Count throws from Rows.
                    return ((tblPaySMPRow)(this.Rows[index]));
                }
            }
            
            public tblPaySMPRow NewtblPaySMPRow() {
                // NewRow builds the row through NewRowFromBuilder, so this cast holds; the row is
                // not in Rows until added.
                return ((tblPaySMPRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPaySMPRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPaySMPRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPaySMPRow : global::System.Data.DataRow {
            
            internal tblPaySMPRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPaySMP {
                get {
                    return ((int)(this["lngPKPaySMP"]));
                }
                set {
                    this["lngPKPaySMP"] = value;
                }
            }
            
            public int lngFKPay {
                get {
                    try {
                        // DBNull cannot be cast to int; the InvalidCastException is rethrown with
                        // the column and table named.
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPaySMP\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
