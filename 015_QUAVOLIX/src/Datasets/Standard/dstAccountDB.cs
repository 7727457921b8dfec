/*
 * Defines a typed table whose rows carry an auto-numbered key and one link to an account, and the
 * row class that reads and writes them. The constructor builds the two-column schema, and
 * NewRowFromBuilder makes the base table create tblAccountDBRow objects. The link column accepts
 * DBNull; its getter turns the resulting cast failure into a StrongTypingException.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstAccountDB : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblAccountDBDataTable : global::System.Data.TypedTableBase<tblAccountDBRow> {
            
            public tblAccountDBDataTable() {
                this.TableName = "tblAccountDB";
                global::System.Data.DataColumn columnlngPKAccountDB = this.Columns.Add("lngPKAccountDB", typeof(int));
                // New keys run -1, -2, -3 so they cannot collide with zero or positive keys
                // already in the table.
                columnlngPKAccountDB.AutoIncrement = true;
                columnlngPKAccountDB.AutoIncrementSeed = -1;
                columnlngPKAccountDB.AutoIncrementStep = -1;
                columnlngPKAccountDB.AllowDBNull = false;
                // The primary key makes lngPKAccountDB unique within the table and usable with
                // Rows.Find.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKAccountDB };
                this.Columns.Add("lngFKAccount", typeof(int));
            }
            
            /// <summary>
            /// The total includes deleted rows not yet accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblAccountDBRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblAccountDBRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblAccountDBRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal so rows are created by the table, which passes its builder here, and not
            /// constructed directly by outside code.
            /// </summary>
            internal tblAccountDBRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKAccountDB {
                get {
                    return ((int)(this["lngPKAccountDB"]));
                }
                set {
                    this["lngPKAccountDB"] = value;
                }
            }
            
            public int lngFKAccount {
                get {
                    // Returns the stored int; DBNull in this column surfaces as
                    // StrongTypingException, not as zero.
                    try {
                        return ((int)(this["lngFKAccount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAccount\' in table \'tblAccountDB\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKAccount"] = value;
                }
            }
        }
    }
}
