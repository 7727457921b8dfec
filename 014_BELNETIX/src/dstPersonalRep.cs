/*
 * Defines a typed DataSet for tblPersonalRep, a table keyed by an auto-numbered integer with two
 * nullable integer columns. Rows come from NewtblPersonalRepRow, which goes through the DataTable
 * base and its NewRowFromBuilder callback. GetRowType tells the base which row class the table
 * holds, and the row properties read and write each cell by column name.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPersonalRep : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPersonalRepDataTable : global::System.Data.TypedTableBase<tblPersonalRepRow> {
            
            public tblPersonalRepDataTable() {
                this.TableName = "tblPersonalRep";
                global::System.Data.DataColumn columnlngPKPersonalRep = this.Columns.Add("lngPKPersonalRep", typeof(int));
                columnlngPKPersonalRep.AutoIncrement = true;
                columnlngPKPersonalRep.AutoIncrementSeed = -1;
                // A step of -1 continues the count downward from the seed, so three new rows hold
                // -1, -2 and -3.
                columnlngPKPersonalRep.AutoIncrementStep = -1;
                // The key is kept non-null so every row has one; the lngPKPersonalRep getter
                // relies on this.
                columnlngPKPersonalRep.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPersonalRep };
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKTitlePersonalRep", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPersonalRepRow this[int index] {
                get {
                    return ((tblPersonalRepRow)(this.Rows[index]));
                }
            }
            
            public tblPersonalRepRow NewtblPersonalRepRow() {
                return ((tblPersonalRepRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The DataTable base calls this whenever it creates a row, including from NewRow. That
            /// is what makes the casts in the indexer and in NewtblPersonalRepRow hold.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPersonalRepRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPersonalRepRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPersonalRepRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so code outside this assembly gets rows only through
            /// the table.
            /// </summary>
            internal tblPersonalRepRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPersonalRep {
                get {
                    return ((int)(this["lngPKPersonalRep"]));
                }
                // Changing the key of a row already in the table to a value another row holds
                // throws ConstraintException.
                set {
                    this["lngPKPersonalRep"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // An int cast of DBNull.Value fails, so the getter rethrows it as
                        // StrongTypingException. An empty cell has to be tested with IsNull before
                        // it is read.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblPersonalRep\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngFKTitlePersonalRep {
                get {
                    try {
                        return ((int)(this["lngFKTitlePersonalRep"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKTitlePersonalRep\' in table \'tblPersonalRep\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKTitlePersonalRep"] = value;
                }
            }
        }
    }
}
