namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPaySPP : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPaySPPDataTable : global::System.Data.TypedTableBase<tblPaySPPRow> {
            
            public tblPaySPPDataTable() {
                this.TableName = "tblPaySPP";
                global::System.Data.DataColumn columnlngPKPaySPP = this.Columns.Add("lngPKPaySPP", typeof(int));
                columnlngPKPaySPP.AutoIncrement = true;
                // Seed -1 with step -1 gives decreasing negative keys: the first generated row
                // gets -1 and the fourth gets -4. These stay apart from any non-negative key put
                // into the column.
                columnlngPKPaySPP.AutoIncrementSeed = -1;
                columnlngPKPaySPP.AutoIncrementStep = -1;
                columnlngPKPaySPP.AllowDBNull = false;
                // As primary key the column must also be unique, so adding a row with a repeated
                // lngPKPaySPP is refused.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPaySPP };
                // Nullable by default, unlike the key, so this cell can be DBNull.
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPaySPPRow this[int index] {
                get {
                    // Throws for any index outside 0 to Count - 1.
                    return ((tblPaySPPRow)(this.Rows[index]));
                }
            }
            
            public tblPaySPPRow NewtblPaySPPRow() {
                // The new row is detached and is not seen by Count or the indexer until it is
                // added to Rows.
                return ((tblPaySPPRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPaySPPRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPaySPPRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPaySPPRow : global::System.Data.DataRow {
            
            internal tblPaySPPRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPaySPP {
                get {
                    return ((int)(this["lngPKPaySPP"]));
                }
                set {
                    this["lngPKPaySPP"] = value;
                }
            }
            
            public int lngFKPay {
                get {
                    try {
                        // A DBNull cell makes this cast throw InvalidCastException, which is
                        // replaced by a StrongTypingException naming the column.
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPaySPP\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
