/*
 * Sets up a typed DataSet containing a table of rows made of an integer key and a nullable status
 * string. The table constructor lays out the columns, the base DataTable calls the overridden
 * factory to make each row, and the row class's typed properties read and write those columns by
 * name.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstLUPayrollStatus : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblLUPayrollStatusDataTable : global::System.Data.TypedTableBase<tblLUPayrollStatusRow> {
            
            public tblLUPayrollStatusDataTable() {
                this.TableName = "tblLUPayrollStatus";
                global::System.Data.DataColumn columnlngPKLUPayrollStatus = this.Columns.Add("lngPKLUPayrollStatus", typeof(int));
                // Keys issued in memory go -1, -2, -3, so they cannot collide with positive keys
                // already held.
                columnlngPKLUPayrollStatus.AutoIncrement = true;
                columnlngPKLUPayrollStatus.AutoIncrementSeed = -1;
                columnlngPKLUPayrollStatus.AutoIncrementStep = -1;
                columnlngPKLUPayrollStatus.AllowDBNull = false;
                // Each key must be non-null and unique; a repeated key makes Rows.Add throw a
                // ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKLUPayrollStatus };
                this.Columns.Add("strPayrollStatus", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblLUPayrollStatusRow this[int index] {
                // Indexes the raw row collection, so an index outside 0 to Count-1 throws before
                // the cast.
                get {
                    return ((tblLUPayrollStatusRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row; fill strPayrollStatus and pass it to Rows.Add to put it in
            /// the table.
            /// </summary>
            public tblLUPayrollStatusRow NewtblLUPayrollStatusRow() {
                return ((tblLUPayrollStatusRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblLUPayrollStatusRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblLUPayrollStatusRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblLUPayrollStatusRow : global::System.Data.DataRow {
            
            internal tblLUPayrollStatusRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLUPayrollStatus {
                get {
                    // Unguarded cast, as the key column cannot hold DBNull.
                    return ((int)(this["lngPKLUPayrollStatus"]));
                }
                set {
                    this["lngPKLUPayrollStatus"] = value;
                }
            }
            
            public string strPayrollStatus {
                get {
                    try {
                        // DBNull fails this cast, and the InvalidCastException comes back as a
                        // StrongTypingException naming the column, with the original kept inside.
                        return ((string)(this["strPayrollStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPayrollStatus\' in table \'tblLUPayrollStatus\' is DBNull.", e);
                    }
                }
                set {
                    this["strPayrollStatus"] = value;
                }
            }
        }
    }
}
