namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPaymentSource : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPaymentSourceDataTable : global::System.Data.TypedTableBase<tblPaymentSourceRow> {
            
            public tblPaymentSourceDataTable() {
                this.TableName = "tblPaymentSource";
                global::System.Data.DataColumn columnlngPKPaymentSource = this.Columns.Add("lngPKPaymentSource", typeof(int));
                columnlngPKPaymentSource.AutoIncrement = true;
                // With seed -1 and step -1, keys made here run -1, -2, -3 and so on. None of them
                // can equal a non-negative key put into the column.
                columnlngPKPaymentSource.AutoIncrementSeed = -1;
                columnlngPKPaymentSource.AutoIncrementStep = -1;
                columnlngPKPaymentSource.AllowDBNull = false;
                // As primary key the column is also unique: adding a row whose lngPKPaymentSource
                // is already present is rejected.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPaymentSource };
                // All six columns added from here keep the default that allows DBNull, so a new
                // row may leave any of them empty; only reading an empty one through its property
                // throws.
                this.Columns.Add("lngFKCompany", typeof(int));
                // Added as a string column, so its property and the one for
                // strNESTPaymentSourceReference cast to string rather than int.
                this.Columns.Add("strPaymentSource", typeof(string));
                this.Columns.Add("lngWPKPortalPaymentSource", typeof(int));
                this.Columns.Add("lngWFKCompany", typeof(int));
                this.Columns.Add("lngenmPortalStatus", typeof(int));
                this.Columns.Add("strNESTPaymentSourceReference", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPaymentSourceRow this[int index] {
                get {
                    // Any index below 0 or at or above Count throws from Rows.
                    return ((tblPaymentSourceRow)(this.Rows[index]));
                }
            }
            
            public tblPaymentSourceRow NewtblPaymentSourceRow() {
                // NewRow builds the row through NewRowFromBuilder, so this cast holds. The row
                // stays detached until added to Rows, and Count and the indexer do not see it
                // before then.
                return ((tblPaymentSourceRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // The base table calls this whenever it makes a row, so rows reached through Rows
                // are all of this type.
                return new tblPaymentSourceRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPaymentSourceRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPaymentSourceRow : global::System.Data.DataRow {
            
            internal tblPaymentSourceRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No DBNull guard, because its column disallows DBNull.
            /// </summary>
            public int lngPKPaymentSource {
                get {
                    return ((int)(this["lngPKPaymentSource"]));
                }
                set {
                    this["lngPKPaymentSource"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    // A DBNull cell makes the int cast throw InvalidCastException, which is
                    // rethrown naming lngFKCompany and the table.
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblPaymentSource\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public string strPaymentSource {
                get {
                    // The string cast fails on DBNull just as the int casts do, so an empty
                    // strPaymentSource also throws StrongTypingException rather than returning
                    // null.
                    try {
                        return ((string)(this["strPaymentSource"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPaymentSource\' in table \'tblPaymentSource\' is DBNull.", e);
                    }
                }
                set {
                    this["strPaymentSource"] = value;
                }
            }
            
            public int lngWPKPortalPaymentSource {
                get {
                    // Same guard: reading this column while it is DBNull gives
                    // StrongTypingException.
                    try {
                        return ((int)(this["lngWPKPortalPaymentSource"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPortalPaymentSource\' in table \'tblPaymentSource\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKPortalPaymentSource"] = value;
                }
            }
            
            public int lngWFKCompany {
                get {
                    // Guarded like lngFKCompany; the two company columns are separate cells and
                    // each can be DBNull on its own.
                    try {
                        return ((int)(this["lngWFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKCompany\' in table \'tblPaymentSource\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKCompany"] = value;
                }
            }
            
            public int lngenmPortalStatus {
                get {
                    // The stored int is returned unchecked; any value fits, and only DBNull
                    // throws.
                    try {
                        return ((int)(this["lngenmPortalStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmPortalStatus\' in table \'tblPaymentSource\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmPortalStatus"] = value;
                }
            }
            
            public string strNESTPaymentSourceReference {
                get {
                    // An empty strNESTPaymentSourceReference throws here rather than returning
                    // null or an empty string.
                    try {
                        return ((string)(this["strNESTPaymentSourceReference"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNESTPaymentSourceReference\' in table \'tblPaymentSource\' is DBNull.", e);
                    }
                }
                set {
                    this["strNESTPaymentSourceReference"] = value;
                }
            }
        }
    }
}
