/*
 * Defines an in-memory table of resource-schedule rows, each with an auto-numbered integer key and
 * one nullable integer column, lngFKUser. The constructor creates both columns and marks the key
 * as primary key. The table's NewRow hands back tblResourceScheduleRow objects built by
 * NewRowFromBuilder. Reading lngFKUser on a row where it is unset throws StrongTypingException
 * instead of returning a number.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstResourceSchedule : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblResourceScheduleDataTable : global::System.Data.TypedTableBase<tblResourceScheduleRow> {
            
            public tblResourceScheduleDataTable() {
                this.TableName = "tblResourceSchedule";
                global::System.Data.DataColumn columnlngPKResourceSchedule = this.Columns.Add("lngPKResourceSchedule", typeof(int));
                columnlngPKResourceSchedule.AutoIncrement = true;
                // Keys assigned in memory count down from -1: the first row is -1, the second -2,
                // the third -3.
                columnlngPKResourceSchedule.AutoIncrementSeed = -1;
                columnlngPKResourceSchedule.AutoIncrementStep = -1;
                columnlngPKResourceSchedule.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKResourceSchedule };
                // The column is nullable with no default, so new rows start with DBNull here.
                this.Columns.Add("lngFKUser", typeof(int));
            }
            
            /// <summary>
            /// Counts all entries in Rows, including those marked Deleted that are not yet
            /// accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblResourceScheduleRow(builder);
            }
            
            /// <summary>
            /// Reports to the base table the same row type that NewRowFromBuilder creates.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblResourceScheduleRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblResourceScheduleRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Being internal, this constructor is reached only through the table's row builder,
            /// not by direct construction from outside.
            /// </summary>
            internal tblResourceScheduleRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKResourceSchedule {
                get {
                    return ((int)(this["lngPKResourceSchedule"]));
                }
                set {
                    this["lngPKResourceSchedule"] = value;
                }
            }
            
            public int lngFKUser {
                get {
                    try {
                        return ((int)(this["lngFKUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // A DBNull value breaks the int cast; the exception is rethrown as
                        // StrongTypingException with the cause attached.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblResourceSchedule\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKUser"] = value;
                }
            }
        }
    }
}
