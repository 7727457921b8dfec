/*
 * Defines a typed table that links an account to a bureau, one row per pairing, plus the row class
 * that reads and writes its three integer columns. The constructor sets up an auto-numbered
 * primary key and two link columns. The base table builds rows through NewRowFromBuilder, so rows
 * come back as tblAccountBureauRow. Nothing in this code stops the same account and bureau pair
 * from appearing in more than one row, because only the key column is unique.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstAccountBureau : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblAccountBureauDataTable : global::System.Data.TypedTableBase<tblAccountBureauRow> {
            
            public tblAccountBureauDataTable() {
                this.TableName = "tblAccountBureau";
                global::System.Data.DataColumn columnlngPKAccountBureau = this.Columns.Add("lngPKAccountBureau", typeof(int));
                // The seed and step of -1 give new rows the keys -1, -2, and so on, as in the
                // other typed tables here, keeping them apart from non-negative keys.
                columnlngPKAccountBureau.AutoIncrement = true;
                columnlngPKAccountBureau.AutoIncrementSeed = -1;
                columnlngPKAccountBureau.AutoIncrementStep = -1;
                columnlngPKAccountBureau.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKAccountBureau };
                this.Columns.Add("lngFKAccount", typeof(int));
                this.Columns.Add("lngFKBureau", typeof(int));
            }
            
            /// <summary>
            /// Counts all rows in the collection, deleted ones included until AcceptChanges removes
            /// them.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblAccountBureauRow(builder);
            }
            
            /// <summary>
            /// Tells the base table which class its rows are, so typed row arrays it builds hold
            /// tblAccountBureauRow.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblAccountBureauRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblAccountBureauRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so code in other assemblies obtains rows through the
            /// table's NewRow rather than constructing them.
            /// </summary>
            internal tblAccountBureauRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKAccountBureau {
                get {
                    // No try/catch here: the key column disallows DBNull and auto-increments, so
                    // it holds an int once the row exists.
                    return ((int)(this["lngPKAccountBureau"]));
                }
                set {
                    this["lngPKAccountBureau"] = value;
                }
            }
            
            public int lngFKAccount {
                get {
                    try {
                        return ((int)(this["lngFKAccount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAccount\' in table \'tblAccountBureau\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKAccount"] = value;
                }
            }
            
            public int lngFKBureau {
                get {
                    // Neither link column has AllowDBNull turned off, so a row can be added with
                    // one side unset; reading that side throws StrongTypingException.
                    try {
                        return ((int)(this["lngFKBureau"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBureau\' in table \'tblAccountBureau\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBureau"] = value;
                }
            }
        }
    }
}
