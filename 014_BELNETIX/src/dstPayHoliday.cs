/*
 * Provides typed in-memory storage for the single table tblPayHoliday inside a DataSet, with a
 * required auto-numbered key and one optional integer column. The constructor sets up the schema.
 * NewRowFromBuilder and GetRowType make the base DataTable hand out tblPayHolidayRow objects,
 * which the indexer and the row factory cast to. Row properties access cells by column name.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPayHoliday : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPayHolidayDataTable : global::System.Data.TypedTableBase<tblPayHolidayRow> {
            
            public tblPayHolidayDataTable() {
                this.TableName = "tblPayHoliday";
                // New keys run -1, -2, -3 and so on, counting down from the seed by the step. The
                // column refuses nulls, and the primary key set below forbids repeats.
                global::System.Data.DataColumn columnlngPKPayHoliday = this.Columns.Add("lngPKPayHoliday", typeof(int));
                columnlngPKPayHoliday.AutoIncrement = true;
                columnlngPKPayHoliday.AutoIncrementSeed = -1;
                columnlngPKPayHoliday.AutoIncrementStep = -1;
                columnlngPKPayHoliday.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPayHoliday };
                // This column keeps the default AllowDBNull of true, so a row may hold DBNull
                // here.
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPayHolidayRow this[int index] {
                get {
                    return ((tblPayHolidayRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row. It is not part of Rows, and Count ignores it, until the
            /// caller adds it.
            /// </summary>
            public tblPayHolidayRow NewtblPayHolidayRow() {
                return ((tblPayHolidayRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPayHolidayRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPayHolidayRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPayHolidayRow : global::System.Data.DataRow {
            
            internal tblPayHolidayRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No DBNull catch is needed because nulls are barred from the key column. Setting a
            /// key another row already uses throws a constraint error.
            /// </summary>
            public int lngPKPayHoliday {
                get {
                    return ((int)(this["lngPKPayHoliday"]));
                }
                set {
                    this["lngPKPayHoliday"] = value;
                }
            }
            
            /// <summary>
            /// The cast can fail only when the cell is DBNull, since the column is typed int. The
            /// catch rethrows that case with the column and table named.
            /// </summary>
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPayHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
