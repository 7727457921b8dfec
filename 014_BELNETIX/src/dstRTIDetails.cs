/*
 * Keeps tblRTIDetails rows in memory: an int primary key counting down from -1 and one int column,
 * lngFKRTILog, that may be DBNull. New rows come from NewtblRTIDetailsRow, which goes through the
 * base NewRow and NewRowFromBuilder to produce a tblRTIDetailsRow. The indexer and lngFKRTILog
 * read those rows back with casts.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstRTIDetails : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblRTIDetailsDataTable : global::System.Data.TypedTableBase<tblRTIDetailsRow> {
            
            public tblRTIDetailsDataTable() {
                this.TableName = "tblRTIDetails";
                global::System.Data.DataColumn columnlngPKRTIDetails = this.Columns.Add("lngPKRTIDetails", typeof(int));
                columnlngPKRTIDetails.AutoIncrement = true;
                // With both values -1, successive new rows get keys -1, -2, -3, and so on.
                columnlngPKRTIDetails.AutoIncrementSeed = -1;
                columnlngPKRTIDetails.AutoIncrementStep = -1;
                columnlngPKRTIDetails.AllowDBNull = false;
                // The primary key makes lngPKRTIDetails unique, and adding a second row with an
                // existing key throws ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKRTIDetails };
                // Allows DBNull by default, so a new row starts with no value here.
                this.Columns.Add("lngFKRTILog", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblRTIDetailsRow this[int index] {
                get {
                    // Throws IndexOutOfRangeException past the last row. The cast is valid since
                    // this table only builds tblRTIDetailsRow objects.
                    return ((tblRTIDetailsRow)(this.Rows[index]));
                }
            }
            
            public tblRTIDetailsRow NewtblRTIDetailsRow() {
                // The row is detached until it is handed to Rows.Add.
                return ((tblRTIDetailsRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblRTIDetailsRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblRTIDetailsRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblRTIDetailsRow : global::System.Data.DataRow {
            
            internal tblRTIDetailsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKRTIDetails {
                get {
                    return ((int)(this["lngPKRTIDetails"]));
                }
                set {
                    this["lngPKRTIDetails"] = value;
                }
            }
            
            public int lngFKRTILog {
                get {
                    try {
                        return ((int)(this["lngFKRTILog"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // Reading lngFKRTILog while it holds DBNull fails the int cast. The
                        // failure is reported as StrongTypingException with the original
                        // InvalidCastException inside.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKRTILog\' in table \'tblRTIDetails\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKRTILog"] = value;
                }
            }
        }
    }
}
