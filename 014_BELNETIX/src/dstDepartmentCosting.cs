/*
 * Holds rows that each link a department reference to an employee reference under their own
 * auto-numbered key, in a typed in-memory table with a typed row class. Rows are created through
 * NewRowFromBuilder, so the indexer and NewtblDepartmentCostingRow can cast to
 * tblDepartmentCostingRow. Both reference columns accept DBNull, and their getters convert that
 * case into StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstDepartmentCosting : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblDepartmentCostingDataTable : global::System.Data.TypedTableBase<tblDepartmentCostingRow> {
            
            public tblDepartmentCostingDataTable() {
                this.TableName = "tblDepartmentCosting";
                // The key starts at -1 and steps by -1, so the first three rows made in memory get
                // -1, -2 and -3. The key rejects DBNull and is the table's only unique column.
                global::System.Data.DataColumn columnlngPKDepartmentCosting = this.Columns.Add("lngPKDepartmentCosting", typeof(int));
                columnlngPKDepartmentCosting.AutoIncrement = true;
                columnlngPKDepartmentCosting.AutoIncrementSeed = -1;
                columnlngPKDepartmentCosting.AutoIncrementStep = -1;
                columnlngPKDepartmentCosting.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKDepartmentCosting };
                // Uniqueness applies to the key alone, so the same department and employee pair
                // can appear in several rows, each with its own key. Both reference columns start
                // as DBNull.
                this.Columns.Add("lngFKDepartment", typeof(int));
                this.Columns.Add("lngFKEmployee", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Indexes by position. For example, after two rows are added to an empty table,
            /// this[0] and this[1] return them in Rows order and this[2] throws.
            /// </summary>
            public tblDepartmentCostingRow this[int index] {
                get {
                    return ((tblDepartmentCostingRow)(this.Rows[index]));
                }
            }
            
            public tblDepartmentCostingRow NewtblDepartmentCostingRow() {
                return ((tblDepartmentCostingRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Called by the base table for every row it builds, so no row of another class can
            /// enter this table.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblDepartmentCostingRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblDepartmentCostingRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblDepartmentCostingRow : global::System.Data.DataRow {
            
            internal tblDepartmentCostingRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKDepartmentCosting {
                get {
                    return ((int)(this["lngPKDepartmentCosting"]));
                }
                set {
                    this["lngPKDepartmentCosting"] = value;
                }
            }
            
            public int lngFKDepartment {
                get {
                    try {
                        // A row whose department reference was never set holds DBNull, and the
                        // failed int cast is rethrown as StrongTypingException.
                        return ((int)(this["lngFKDepartment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKDepartment\' in table \'tblDepartmentCosting\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKDepartment"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblDepartmentCosting\' is DBNull.", e);
                    }
                }
                set {
                    // Stores through the name-based DataRow indexer, which marks an Unchanged row
                    // as Modified.
                    this["lngFKEmployee"] = value;
                }
            }
        }
    }
}
