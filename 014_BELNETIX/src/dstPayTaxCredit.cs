namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPayTaxCredit : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPayTaxCreditDataTable : global::System.Data.TypedTableBase<tblPayTaxCreditRow> {
            
            public tblPayTaxCreditDataTable() {
                this.TableName = "tblPayTaxCredit";
                global::System.Data.DataColumn columnlngPKPayTaxCredit = this.Columns.Add("lngPKPayTaxCredit", typeof(int));
                columnlngPKPayTaxCredit.AutoIncrement = true;
                // Seed and step of -1 make generated keys -1, -2, -3 for successive rows, apart
                // from any non-negative key put into the column.
                columnlngPKPayTaxCredit.AutoIncrementSeed = -1;
                columnlngPKPayTaxCredit.AutoIncrementStep = -1;
                columnlngPKPayTaxCredit.AllowDBNull = false;
                // The primary key is also unique, so a second row with the same lngPKPayTaxCredit
                // cannot be added.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPayTaxCredit };
                // Both link columns allow DBNull by default, so a row may carry one, both or
                // neither.
                this.Columns.Add("lngFKPay", typeof(int));
                this.Columns.Add("lngFKTaxCredit", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPayTaxCreditRow this[int index] {
                get {
                    // An index outside 0 to Count - 1 throws from Rows.
                    return ((tblPayTaxCreditRow)(this.Rows[index]));
                }
            }
            
            public tblPayTaxCreditRow NewtblPayTaxCreditRow() {
                // The returned row is detached and is only counted or indexed after it is added to
                // Rows.
                return ((tblPayTaxCreditRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // The base table calls this for every row it makes, which keeps the typed casts
                // valid.
                return new tblPayTaxCreditRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPayTaxCreditRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPayTaxCreditRow : global::System.Data.DataRow {
            
            internal tblPayTaxCreditRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Unguarded because its column disallows DBNull.
            /// </summary>
            public int lngPKPayTaxCredit {
                get {
                    return ((int)(this["lngPKPayTaxCredit"]));
                }
                set {
                    this["lngPKPayTaxCredit"] = value;
                }
            }
            
            public int lngFKPay {
                get {
                    // A DBNull lngFKPay makes this cast fail; the error is rethrown naming the
                    // column and table.
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPayTaxCredit\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
            
            public int lngFKTaxCredit {
                get {
                    // Same guard for lngFKTaxCredit: reading it while it is DBNull gives
                    // StrongTypingException.
                    try {
                        return ((int)(this["lngFKTaxCredit"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKTaxCredit\' in table \'tblPayTaxCredit\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKTaxCredit"] = value;
                }
            }
        }
    }
}
