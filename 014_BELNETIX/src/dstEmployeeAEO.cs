/*
 * Defines a typed DataSet holding one table of three int columns, where each column of a row is
 * read and written as an int property. The table constructor builds the schema. Every row comes
 * through NewRow and the NewRowFromBuilder override, so each row in the table is a
 * tblEmployeeAEORow. Reading a nullable column that still holds DBNull throws
 * StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstEmployeeAEO : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblEmployeeAEODataTable : global::System.Data.TypedTableBase<tblEmployeeAEORow> {
            
            public tblEmployeeAEODataTable() {
                this.TableName = "tblEmployeeAEO";
                global::System.Data.DataColumn columnlngPKEmployeeAEO = this.Columns.Add("lngPKEmployeeAEO", typeof(int));
                // With seed and step both -1, rows get keys -1, -2, -3 in turn, so keys made here
                // stay negative. Because the column is the primary key, a duplicate value fails
                // when the row is added.
                columnlngPKEmployeeAEO.AutoIncrement = true;
                columnlngPKEmployeeAEO.AutoIncrementSeed = -1;
                columnlngPKEmployeeAEO.AutoIncrementStep = -1;
                columnlngPKEmployeeAEO.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKEmployeeAEO };
                // These two columns allow DBNull by default, so a new row holds DBNull in them
                // until they are set.
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKLUAEO", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblEmployeeAEORow this[int index] {
                get {
                    // The cast holds because NewRowFromBuilder builds every row as this type. An
                    // index outside 0 to Count-1 throws from Rows.
                    return ((tblEmployeeAEORow)(this.Rows[index]));
                }
            }
            
            public tblEmployeeAEORow NewtblEmployeeAEORow() {
                // The returned row is detached and is not counted until it is passed to Rows.Add.
                return ((tblEmployeeAEORow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblEmployeeAEORow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblEmployeeAEORow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblEmployeeAEORow : global::System.Data.DataRow {
            
            internal tblEmployeeAEORow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKEmployeeAEO {
                get {
                    // There is no DBNull guard here because the column refuses null.
                    return ((int)(this["lngPKEmployeeAEO"]));
                }
                set {
                    this["lngPKEmployeeAEO"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // DBNull fails the cast, and the catch rethrows it as
                        // StrongTypingException naming the column and table. The int setter cannot
                        // store null, so clearing the value needs the column indexer with
                        // DBNull.Value.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblEmployeeAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngFKLUAEO {
                get {
                    try {
                        return ((int)(this["lngFKLUAEO"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUAEO\' in table \'tblEmployeeAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUAEO"] = value;
                }
            }
        }
    }
}
