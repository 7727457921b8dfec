/*
 * Keeps rows of tblCompanyFourWeek in memory: an integer key, a company reference, a week number
 * and three dates. The table constructor fixes the columns and the key. NewtblCompanyFourWeekRow
 * goes through the base NewRow, which calls NewRowFromBuilder, so rows the table creates are
 * tblCompanyFourWeekRow and the indexer's cast holds. A new row counts in Count only after the
 * caller adds it to Rows. The row getters turn a DBNull cell into a StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstCompanyFourWeek : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblCompanyFourWeekDataTable : global::System.Data.TypedTableBase<tblCompanyFourWeekRow> {
            
            public tblCompanyFourWeekDataTable() {
                this.TableName = "tblCompanyFourWeek";
                // Seed -1 and step -1 give new rows the keys -1, -2, -3 in turn, so these keys
                // stay negative and cannot equal a positive key loaded into the column.
                global::System.Data.DataColumn columnlngPKCompanyFourWeek = this.Columns.Add("lngPKCompanyFourWeek", typeof(int));
                columnlngPKCompanyFourWeek.AutoIncrement = true;
                columnlngPKCompanyFourWeek.AutoIncrementSeed = -1;
                columnlngPKCompanyFourWeek.AutoIncrementStep = -1;
                columnlngPKCompanyFourWeek.AllowDBNull = false;
                // Setting PrimaryKey makes the column unique, so adding a second row with a key
                // already present throws a ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKCompanyFourWeek };
                // The other columns keep AllowDBNull true and have no default, so each holds
                // DBNull in a new row until set. No range or date order is checked.
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngWeekNumber", typeof(int));
                this.Columns.Add("dtmWeekStartDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmWeekEndDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmPayDate", typeof(global::System.DateTime));
            }
            
            /// <summary>
            /// Counts all of Rows, including rows marked deleted but not yet accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblCompanyFourWeekRow this[int index] {
                get {
                    return ((tblCompanyFourWeekRow)(this.Rows[index]));
                }
            }
            
            public tblCompanyFourWeekRow NewtblCompanyFourWeekRow() {
                // The row comes back detached, with its next negative key already filled in. It is
                // not counted or indexed until it is passed to Rows.Add.
                return ((tblCompanyFourWeekRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // The base table calls this for the rows it builds, whether through NewRow or
                // while loading data.
                return new tblCompanyFourWeekRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblCompanyFourWeekRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblCompanyFourWeekRow : global::System.Data.DataRow {
            
            internal tblCompanyFourWeekRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKCompanyFourWeek {
                get {
                    // Read without a guard, because the column disallows DBNull and each new row
                    // receives an auto-increment value.
                    return ((int)(this["lngPKCompanyFourWeek"]));
                }
                set {
                    this["lngPKCompanyFourWeek"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        // A DBNull cell fails the int cast. The catch rethrows it as a
                        // StrongTypingException naming the column, with the cast error kept as the
                        // inner exception.
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblCompanyFourWeek\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngWeekNumber {
                get {
                    try {
                        return ((int)(this["lngWeekNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWeekNumber\' in table \'tblCompanyFourWeek\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWeekNumber"] = value;
                }
            }
            
            public global::System.DateTime dtmWeekStartDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmWeekStartDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmWeekStartDate\' in table \'tblCompanyFourWeek\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmWeekStartDate"] = value;
                }
            }
            
            public global::System.DateTime dtmWeekEndDate {
                get {
                    try {
                        // Nothing compares this with dtmWeekStartDate, so an end before the start
                        // is stored and returned as it is.
                        return ((global::System.DateTime)(this["dtmWeekEndDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmWeekEndDate\' in table \'tblCompanyFourWeek\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmWeekEndDate"] = value;
                }
            }
            
            public global::System.DateTime dtmPayDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmPayDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmPayDate\' in table \'tblCompanyFourWeek\' is DBNull.", e);
                    }
                }
                set {
                    // On an attached row that has been accepted, this marks the row Modified and
                    // keeps the prior value as its original version.
                    this["dtmPayDate"] = value;
                }
            }
        }
    }
}
