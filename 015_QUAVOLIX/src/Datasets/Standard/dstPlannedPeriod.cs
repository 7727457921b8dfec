/*
 * Defines an in-memory table of planned-period rows, each with an auto-numbered integer key and
 * one nullable integer column, lngFKPlannedResource. The constructor builds the columns and the
 * primary key. Rows come from the table through NewRowFromBuilder as tblPlannedPeriodRow. That row
 * class exposes both columns as int properties, and reading an unset lngFKPlannedResource throws
 * StrongTypingException.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPlannedPeriod : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPlannedPeriodDataTable : global::System.Data.TypedTableBase<tblPlannedPeriodRow> {
            
            public tblPlannedPeriodDataTable() {
                this.TableName = "tblPlannedPeriod";
                global::System.Data.DataColumn columnlngPKPlannedPeriod = this.Columns.Add("lngPKPlannedPeriod", typeof(int));
                columnlngPKPlannedPeriod.AutoIncrement = true;
                // Both values are -1, so in-memory rows are numbered -1, -2, -3 as they are
                // created.
                columnlngPKPlannedPeriod.AutoIncrementSeed = -1;
                columnlngPKPlannedPeriod.AutoIncrementStep = -1;
                columnlngPKPlannedPeriod.AllowDBNull = false;
                // The primary key enforces uniqueness, so a duplicate key value is rejected when
                // the row is added.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPlannedPeriod };
                this.Columns.Add("lngFKPlannedResource", typeof(int));
            }
            
            /// <summary>
            /// Counts every entry in Rows, including rows marked Deleted that have not yet been
            /// accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPlannedPeriodRow(builder);
            }
            
            /// <summary>
            /// Tells the base table which row type it holds, matching the class returned by
            /// NewRowFromBuilder.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblPlannedPeriodRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPlannedPeriodRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so outside code gets rows only through the table's
            /// NewRow, which supplies the builder.
            /// </summary>
            internal tblPlannedPeriodRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPlannedPeriod {
                get {
                    return ((int)(this["lngPKPlannedPeriod"]));
                }
                set {
                    this["lngPKPlannedPeriod"] = value;
                }
            }
            
            public int lngFKPlannedResource {
                get {
                    try {
                        return ((int)(this["lngFKPlannedResource"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The int cast fails on DBNull; the exception is rethrown as
                        // StrongTypingException, keeping the cause.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPlannedResource\' in table \'tblPlannedPeriod\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPlannedResource"] = value;
                }
            }
        }
    }
}
