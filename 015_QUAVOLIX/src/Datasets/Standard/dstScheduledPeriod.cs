/*
 * Defines an in-memory table of scheduled-period rows, each with an auto-numbered integer key and
 * one nullable integer column, lngFKResourceSchedule. The constructor lays out the schema.
 * NewRowFromBuilder makes every row created through the table a tblScheduledPeriodRow. That row's
 * properties cast column values to int and raise StrongTypingException for an unset reference.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstScheduledPeriod : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblScheduledPeriodDataTable : global::System.Data.TypedTableBase<tblScheduledPeriodRow> {
            
            public tblScheduledPeriodDataTable() {
                this.TableName = "tblScheduledPeriod";
                global::System.Data.DataColumn columnlngPKScheduledPeriod = this.Columns.Add("lngPKScheduledPeriod", typeof(int));
                columnlngPKScheduledPeriod.AutoIncrement = true;
                // The seed and step of -1 give in-memory rows the keys -1, -2, -3 in the order
                // they are created.
                columnlngPKScheduledPeriod.AutoIncrementSeed = -1;
                columnlngPKScheduledPeriod.AutoIncrementStep = -1;
                columnlngPKScheduledPeriod.AllowDBNull = false;
                // This primary key makes the column unique, so two rows cannot share a key value
                // once both are added.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKScheduledPeriod };
                // This column accepts DBNull and starts as DBNull on each new row.
                this.Columns.Add("lngFKResourceSchedule", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Called by NewRow to construct rows. Returning the typed class makes casting the
            /// result to tblScheduledPeriodRow valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblScheduledPeriodRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblScheduledPeriodRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblScheduledPeriodRow : global::System.Data.DataRow {
            
            internal tblScheduledPeriodRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// There is no DBNull handling, because the key column is auto-filled and disallows
            /// DBNull.
            /// </summary>
            public int lngPKScheduledPeriod {
                get {
                    return ((int)(this["lngPKScheduledPeriod"]));
                }
                set {
                    this["lngPKScheduledPeriod"] = value;
                }
            }
            
            public int lngFKResourceSchedule {
                get {
                    try {
                        return ((int)(this["lngFKResourceSchedule"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The int cast throws on DBNull; the exception is wrapped so the message
                        // names this column and table.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKResourceSchedule\' in table \'tblScheduledPeriod\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKResourceSchedule"] = value;
                }
            }
        }
    }
}
