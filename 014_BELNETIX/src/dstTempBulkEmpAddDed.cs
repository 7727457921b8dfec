/*
 * Holds an in-memory table named tblTempBulkEmpAddDed with a negative auto-numbered integer key
 * and one nullable string column, strStaffNo. The table constructor builds the schema, and the
 * protected overrides make the base DataTable create tblTempBulkEmpAddDedRow objects. The row
 * class exposes both columns as typed properties. New rows come from NewtblTempBulkEmpAddDedRow
 * and stay detached until they are added to Rows.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstTempBulkEmpAddDed : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblTempBulkEmpAddDedDataTable : global::System.Data.TypedTableBase<tblTempBulkEmpAddDedRow> {
            
            public tblTempBulkEmpAddDedDataTable() {
                this.TableName = "tblTempBulkEmpAddDed";
                global::System.Data.DataColumn columnlngPKTempBulkEmpAddDed = this.Columns.Add("lngPKTempBulkEmpAddDed", typeof(int));
                columnlngPKTempBulkEmpAddDed.AutoIncrement = true;
                // Counting down from -1 by -1, the first three rows created receive keys -1, -2
                // and -3, so no generated key is ever zero or positive.
                columnlngPKTempBulkEmpAddDed.AutoIncrementSeed = -1;
                columnlngPKTempBulkEmpAddDed.AutoIncrementStep = -1;
                columnlngPKTempBulkEmpAddDed.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKTempBulkEmpAddDed };
                // strStaffNo allows DBNull, so a row may be added without it.
                this.Columns.Add("strStaffNo", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblTempBulkEmpAddDedRow this[int index] {
                get {
                    return ((tblTempBulkEmpAddDedRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The returned row already holds its generated key and DBNull in strStaffNo; Count
            /// ignores it until it is added to Rows.
            /// </summary>
            public tblTempBulkEmpAddDedRow NewtblTempBulkEmpAddDedRow() {
                return ((tblTempBulkEmpAddDedRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblTempBulkEmpAddDedRow(builder);
            }
            
            /// <summary>
            /// Tells the base class which row type this table holds, matching the type
            /// NewRowFromBuilder creates.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblTempBulkEmpAddDedRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblTempBulkEmpAddDedRow : global::System.Data.DataRow {
            
            internal tblTempBulkEmpAddDedRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKTempBulkEmpAddDed {
                get {
                    return ((int)(this["lngPKTempBulkEmpAddDed"]));
                }
                set {
                    this["lngPKTempBulkEmpAddDed"] = value;
                }
            }
            
            public string strStaffNo {
                get {
                    try {
                        return ((string)(this["strStaffNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // DBNull is not a string, so reading an unset strStaffNo fails the cast;
                        // the catch rethrows that failure as StrongTypingException with the column
                        // and table named.
                        throw new global::System.Data.StrongTypingException("The value for column \'strStaffNo\' in table \'tblTempBulkEmpAddDed\' is DBNull.", e);
                    }
                }
                set {
                    this["strStaffNo"] = value;
                }
            }
        }
    }
}
