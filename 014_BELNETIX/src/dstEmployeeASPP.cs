/*
 * Declares a typed DataSet whose nested table keeps an int key and two more int columns, with a
 * row class that turns column access into int properties. The table constructor fixes the column
 * names, types and key. Rows are created by NewtblEmployeeASPPRow through the base NewRow, which
 * calls NewRowFromBuilder, so indexer casts to tblEmployeeASPPRow succeed. Keys are handed out
 * downward from -1, and unset non-key columns hold DBNull, which makes their getters throw.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstEmployeeASPP : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblEmployeeASPPDataTable : global::System.Data.TypedTableBase<tblEmployeeASPPRow> {
            
            public tblEmployeeASPPDataTable() {
                this.TableName = "tblEmployeeASPP";
                global::System.Data.DataColumn columnlngPKEmployeeASPP = this.Columns.Add("lngPKEmployeeASPP", typeof(int));
                // Auto-increment with seed -1 and step -1 numbers new rows -1, -2, -3 and so on.
                // Null is refused and the PrimaryKey line makes the value unique within the table.
                columnlngPKEmployeeASPP.AutoIncrement = true;
                columnlngPKEmployeeASPP.AutoIncrementSeed = -1;
                columnlngPKEmployeeASPP.AutoIncrementStep = -1;
                columnlngPKEmployeeASPP.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKEmployeeASPP };
                // Without an AllowDBNull setting these columns accept null and start as DBNull.
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKRTILog", typeof(int));
            }
            
            public int Count {
                get {
                    // Returns the number of rows in Rows, so detached rows from
                    // NewtblEmployeeASPPRow are not included.
                    return this.Rows.Count;
                }
            }
            
            public tblEmployeeASPPRow this[int index] {
                get {
                    return ((tblEmployeeASPPRow)(this.Rows[index]));
                }
            }
            
            public tblEmployeeASPPRow NewtblEmployeeASPPRow() {
                return ((tblEmployeeASPPRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // Building rows here is what lets the typed indexer and NewtblEmployeeASPPRow cast
                // without failing.
                return new tblEmployeeASPPRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                // Gives the base table the row class that this table creates.
                return typeof(tblEmployeeASPPRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblEmployeeASPPRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Being internal, this constructor lets only code in this assembly, in practice the
            /// table, create rows.
            /// </summary>
            internal tblEmployeeASPPRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKEmployeeASPP {
                get {
                    // A direct cast with no catch, relying on the key column never holding DBNull.
                    return ((int)(this["lngPKEmployeeASPP"]));
                }
                set {
                    this["lngPKEmployeeASPP"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // If the row never had this column set, the value is DBNull, the cast
                        // throws InvalidCastException, and that is wrapped as
                        // StrongTypingException.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblEmployeeASPP\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngFKRTILog {
                get {
                    try {
                        // For a row created with only lngFKEmployee assigned, reading this
                        // property throws StrongTypingException, because the column is still
                        // DBNull.
                        return ((int)(this["lngFKRTILog"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKRTILog\' in table \'tblEmployeeASPP\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKRTILog"] = value;
                }
            }
        }
    }
}
