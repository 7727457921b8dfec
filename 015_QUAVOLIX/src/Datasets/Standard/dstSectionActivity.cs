/*
 * Defines an in-memory table of link rows, each with an auto-numbered integer key and two nullable
 * integer columns, lngFKActivity and lngFKSection. The constructor builds the schema and primary
 * key. Rows created by the table's NewRow come from NewRowFromBuilder as tblSectionActivityRow.
 * Their properties read and write the three columns as int, and either reference property throws
 * StrongTypingException if its column holds DBNull.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstSectionActivity : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblSectionActivityDataTable : global::System.Data.TypedTableBase<tblSectionActivityRow> {
            
            /// <summary>
            /// Every instance gets its columns here, before any row can be created.
            /// </summary>
            public tblSectionActivityDataTable() {
                this.TableName = "tblSectionActivity";
                global::System.Data.DataColumn columnlngPKSectionActivity = this.Columns.Add("lngPKSectionActivity", typeof(int));
                columnlngPKSectionActivity.AutoIncrement = true;
                columnlngPKSectionActivity.AutoIncrementSeed = -1;
                // Seed -1 with step -1 numbers in-memory rows -1, -2, -3, counting downward.
                columnlngPKSectionActivity.AutoIncrementStep = -1;
                columnlngPKSectionActivity.AllowDBNull = false;
                // The primary key also enforces uniqueness, so adding a row with a duplicate key
                // throws.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKSectionActivity };
                this.Columns.Add("lngFKActivity", typeof(int));
                // Both reference columns allow DBNull, so a row may be added before either link is
                // set.
                this.Columns.Add("lngFKSection", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// NewRow calls this. Returning tblSectionActivityRow keeps every row the table creates
            /// typed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblSectionActivityRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblSectionActivityRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblSectionActivityRow : global::System.Data.DataRow {
            
            internal tblSectionActivityRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The cast has no guard; it relies on the key column refusing DBNull.
            /// </summary>
            public int lngPKSectionActivity {
                get {
                    return ((int)(this["lngPKSectionActivity"]));
                }
                set {
                    this["lngPKSectionActivity"] = value;
                }
            }
            
            public int lngFKActivity {
                get {
                    try {
                        return ((int)(this["lngFKActivity"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // A DBNull value fails the cast and is rethrown as StrongTypingException,
                        // keeping the cause.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKActivity\' in table \'tblSectionActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKActivity"] = value;
                }
            }
            
            public int lngFKSection {
                get {
                    try {
                        return ((int)(this["lngFKSection"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The DBNull handling matches lngFKActivity, with the message naming this
                        // column instead.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKSection\' in table \'tblSectionActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKSection"] = value;
                }
            }
        }
    }
}
