/*
 * Keeps tblRTILog rows in memory. Each row has an int primary key counting down from -1 and six
 * int columns: lngFKCompany, lngFKDepartment, lngFKDivision, lngFKEmployee, lngFKLUPayFrequency
 * and lngFKLocation, each allowing DBNull. The constructor fixes that column order.
 * NewtblRTILogRow returns detached rows that the base builds through NewRowFromBuilder, and the
 * indexer casts stored rows back to tblRTILogRow. Every non-key getter converts a DBNull read into
 * StrongTypingException, so partly filled rows must be read with IsNull checks.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstRTILog : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblRTILogDataTable : global::System.Data.TypedTableBase<tblRTILogRow> {
            
            public tblRTILogDataTable() {
                this.TableName = "tblRTILog";
                global::System.Data.DataColumn columnlngPKRTILog = this.Columns.Add("lngPKRTILog", typeof(int));
                columnlngPKRTILog.AutoIncrement = true;
                // Keys for new rows are -1, -2, -3 in order of creation. The sequence keeps going
                // down for as long as rows are added.
                columnlngPKRTILog.AutoIncrementSeed = -1;
                columnlngPKRTILog.AutoIncrementStep = -1;
                columnlngPKRTILog.AllowDBNull = false;
                // Uniqueness of lngPKRTILog is enforced from this point, and inserting a duplicate
                // throws ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKRTILog };
                // The six int columns are added in this order, which also sets their column
                // positions, and none of them rejects DBNull.
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKDepartment", typeof(int));
                this.Columns.Add("lngFKDivision", typeof(int));
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKLUPayFrequency", typeof(int));
                this.Columns.Add("lngFKLocation", typeof(int));
            }
            
            public int Count {
                // The count includes rows still marked Deleted until AcceptChanges removes them
                // from Rows.
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblRTILogRow this[int index] {
                get {
                    return ((tblRTILogRow)(this.Rows[index]));
                }
            }
            
            public tblRTILogRow NewtblRTILogRow() {
                // NewRow assigns the next auto-increment key and uses NewRowFromBuilder to
                // construct the row. The row must still be added with Rows.Add.
                return ((tblRTILogRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // Every row this table creates passes through here, so every entry in Rows is a
                // tblRTILogRow.
                return new tblRTILogRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblRTILogRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblRTILogRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Only reachable through the table's row factory, which supplies the DataRowBuilder.
            /// </summary>
            internal tblRTILogRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKRTILog {
                get {
                    // The key column does not allow DBNull, so a row inside the table always holds
                    // an int here and no catch is needed.
                    return ((int)(this["lngPKRTILog"]));
                }
                set {
                    // Changing the key of a row already in the table to a value another row holds
                    // throws ConstraintException.
                    this["lngPKRTILog"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // A DBNull value makes the int cast throw. The exception is rethrown as
                        // StrongTypingException that names lngFKCompany and tblRTILog.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblRTILog\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngFKDepartment {
                get {
                    try {
                        return ((int)(this["lngFKDepartment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKDepartment\' in table \'tblRTILog\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKDepartment"] = value;
                }
            }
            
            public int lngFKDivision {
                get {
                    try {
                        return ((int)(this["lngFKDivision"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKDivision\' in table \'tblRTILog\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKDivision"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblRTILog\' is DBNull.", e);
                    }
                }
                set {
                    // Stores the int under lngFKEmployee and replaces any DBNull there, so later
                    // reads of this property succeed.
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngFKLUPayFrequency {
                get {
                    try {
                        return ((int)(this["lngFKLUPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPayFrequency\' in table \'tblRTILog\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPayFrequency"] = value;
                }
            }
            
            public int lngFKLocation {
                get {
                    try {
                        return ((int)(this["lngFKLocation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLocation\' in table \'tblRTILog\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLocation"] = value;
                }
            }
        }
    }
}
