/*
 * Holds an in-memory table named tblReportPayAnomaly with a negative auto-numbered integer key and
 * one nullable integer column, plus a typed row class that reads and writes those two columns by
 * name. The table overrides row creation so the rows it makes are tblReportPayAnomalyRow objects,
 * which is what lets the indexer and NewtblReportPayAnomalyRow cast without failing. A row is made
 * with NewtblReportPayAnomalyRow, filled in, and then added to Rows before it counts toward Count.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstReportPayAnomaly : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblReportPayAnomalyDataTable : global::System.Data.TypedTableBase<tblReportPayAnomalyRow> {
            
            /// <summary>
            /// Builds the schema. The key column counts down from -1, so the first three added rows
            /// get -1, -2 and -3. Setting PrimaryKey means a second row with an equal key is
            /// refused with a ConstraintException.
            /// </summary>
            public tblReportPayAnomalyDataTable() {
                this.TableName = "tblReportPayAnomaly";
                global::System.Data.DataColumn columnlngPKReportPayAnomaly = this.Columns.Add("lngPKReportPayAnomaly", typeof(int));
                columnlngPKReportPayAnomaly.AutoIncrement = true;
                columnlngPKReportPayAnomaly.AutoIncrementSeed = -1;
                columnlngPKReportPayAnomaly.AutoIncrementStep = -1;
                columnlngPKReportPayAnomaly.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKReportPayAnomaly };
                // This column keeps the default settings, so it accepts DBNull, and a new row
                // holds DBNull here until a value is set.
                this.Columns.Add("lngFKUser", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblReportPayAnomalyRow this[int index] {
                get {
                    // An index outside 0 to Count - 1 throws from Rows instead of returning null.
                    return ((tblReportPayAnomalyRow)(this.Rows[index]));
                }
            }
            
            public tblReportPayAnomalyRow NewtblReportPayAnomalyRow() {
                return ((tblReportPayAnomalyRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblReportPayAnomalyRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblReportPayAnomalyRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblReportPayAnomalyRow : global::System.Data.DataRow {
            
            internal tblReportPayAnomalyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKReportPayAnomaly {
                get {
                    return ((int)(this["lngPKReportPayAnomaly"]));
                }
                set {
                    this["lngPKReportPayAnomaly"] = value;
                }
            }
            
            /// <summary>
            /// If lngFKUser holds DBNull, the int cast throws InvalidCastException, which is
            /// rethrown as a StrongTypingException naming the column and table. The setter takes
            /// only an int, so this property cannot store DBNull.
            /// </summary>
            public int lngFKUser {
                get {
                    try {
                        return ((int)(this["lngFKUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblReportPayAnomaly\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKUser"] = value;
                }
            }
        }
    }
}
