namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPaySharedPL : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPaySharedPLDataTable : global::System.Data.TypedTableBase<tblPaySharedPLRow> {
            
            public tblPaySharedPLDataTable() {
                this.TableName = "tblPaySharedPL";
                global::System.Data.DataColumn columnlngPKPaySharedPL = this.Columns.Add("lngPKPaySharedPL", typeof(int));
                columnlngPKPaySharedPL.AutoIncrement = true;
                // Negative seed and step: new rows get -1, -2, -3 in turn, so generated keys never
                // equal a non-negative key in the column.
                columnlngPKPaySharedPL.AutoIncrementSeed = -1;
                columnlngPKPaySharedPL.AutoIncrementStep = -1;
                columnlngPKPaySharedPL.AllowDBNull = false;
                // A primary key is unique, so adding a second row with the same lngPKPaySharedPL
                // is rejected.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPaySharedPL };
                // Both link columns keep the default that allows DBNull, so either can be empty in
                // a row independently of the other.
                this.Columns.Add("lngFKPartnerDetails", typeof(int));
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPaySharedPLRow this[int index] {
                get {
                    // An index outside 0 to Count - 1 throws from Rows.
                    return ((tblPaySharedPLRow)(this.Rows[index]));
                }
            }
            
            public tblPaySharedPLRow NewtblPaySharedPLRow() {
                // The row returned is detached; add it to Rows before Count or the indexer can
                // reach it.
                return ((tblPaySharedPLRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // Called by the base table each time it makes a row, which is what lets the typed
                // casts succeed.
                return new tblPaySharedPLRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPaySharedPLRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPaySharedPLRow : global::System.Data.DataRow {
            
            internal tblPaySharedPLRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No DBNull guard is needed because the column disallows DBNull.
            /// </summary>
            public int lngPKPaySharedPL {
                get {
                    return ((int)(this["lngPKPaySharedPL"]));
                }
                set {
                    this["lngPKPaySharedPL"] = value;
                }
            }
            
            public int lngFKPartnerDetails {
                get {
                    // An empty cell makes the int cast fail; the InvalidCastException is rethrown
                    // naming lngFKPartnerDetails and the table.
                    try {
                        return ((int)(this["lngFKPartnerDetails"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPartnerDetails\' in table \'tblPaySharedPL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPartnerDetails"] = value;
                }
            }
            
            public int lngFKPay {
                get {
                    // Same guard as lngFKPartnerDetails: a DBNull lngFKPay surfaces as
                    // StrongTypingException rather than InvalidCastException.
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPaySharedPL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
