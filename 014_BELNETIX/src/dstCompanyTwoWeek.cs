/*
 * Defines an in-memory typed table for tblCompanyTwoWeek rows, each tying a company key to a pay
 * date, a week start date, a week end date and a week number. The table constructor lays out the
 * columns and the primary key. NewRow goes through NewRowFromBuilder, so every row the table
 * creates is a tblCompanyTwoWeekRow. The row properties read and write the underlying column
 * values by name, with casts.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstCompanyTwoWeek : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblCompanyTwoWeekDataTable : global::System.Data.TypedTableBase<tblCompanyTwoWeekRow> {
            
            public tblCompanyTwoWeekDataTable() {
                this.TableName = "tblCompanyTwoWeek";
                global::System.Data.DataColumn columnlngPKCompanyTwoWeek = this.Columns.Add("lngPKCompanyTwoWeek", typeof(int));
                // A seed and step of -1 give rows created here the keys -1, -2, -3 and so on.
                // AllowDBNull false and the primary key require each row to hold a distinct,
                // non-null value.
                columnlngPKCompanyTwoWeek.AutoIncrement = true;
                columnlngPKCompanyTwoWeek.AutoIncrementSeed = -1;
                columnlngPKCompanyTwoWeek.AutoIncrementStep = -1;
                columnlngPKCompanyTwoWeek.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKCompanyTwoWeek };
                // The remaining columns keep the default AllowDBNull, so they may hold DBNull,
                // which the row getters turn into an exception.
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("dtmPayDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmWeekEndDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmWeekStartDate", typeof(global::System.DateTime));
                this.Columns.Add("lngWeekNumber", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts the row at that position; an index outside 0 to Count - 1 throws from Rows.
            /// </summary>
            public tblCompanyTwoWeekRow this[int index] {
                get {
                    return ((tblCompanyTwoWeekRow)(this.Rows[index]));
                }
            }
            
            public tblCompanyTwoWeekRow NewtblCompanyTwoWeekRow() {
                // The returned row is detached; it belongs to the table's Rows only after it has
                // been added.
                return ((tblCompanyTwoWeekRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblCompanyTwoWeekRow(builder);
            }
            
            /// <summary>
            /// Together with NewRowFromBuilder, tells the DataTable which row class to create and
            /// expect.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblCompanyTwoWeekRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblCompanyTwoWeekRow : global::System.Data.DataRow {
            
            internal tblCompanyTwoWeekRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKCompanyTwoWeek {
                get {
                    // This cast is not wrapped in a try, unlike the other getters; the column is
                    // declared non-null.
                    return ((int)(this["lngPKCompanyTwoWeek"]));
                }
                set {
                    this["lngPKCompanyTwoWeek"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        // Unboxing DBNull to int throws InvalidCastException, which is rethrown as
                        // StrongTypingException naming the column, with the original as inner
                        // exception.
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblCompanyTwoWeek\' is DBNull.", e);
                    }
                }
                set {
                    // The setter takes a non-nullable int, so it cannot write DBNull back to the
                    // column.
                    this["lngFKCompany"] = value;
                }
            }
            
            public global::System.DateTime dtmPayDate {
                get {
                    try {
                        // Same pattern as lngFKCompany: a DBNull date surfaces as
                        // StrongTypingException rather than InvalidCastException.
                        return ((global::System.DateTime)(this["dtmPayDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmPayDate\' in table \'tblCompanyTwoWeek\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmPayDate"] = value;
                }
            }
            
            public global::System.DateTime dtmWeekEndDate {
                get {
                    try {
                        // The week end date follows the same rule, so callers reading a row with
                        // no end date set get an exception, not a default DateTime.
                        return ((global::System.DateTime)(this["dtmWeekEndDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmWeekEndDate\' in table \'tblCompanyTwoWeek\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmWeekEndDate"] = value;
                }
            }
            
            public global::System.DateTime dtmWeekStartDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmWeekStartDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmWeekStartDate\' in table \'tblCompanyTwoWeek\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmWeekStartDate"] = value;
                }
            }
            
            public int lngWeekNumber {
                get {
                    try {
                        // lngWeekNumber follows the same read and write rules as lngFKCompany.
                        return ((int)(this["lngWeekNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWeekNumber\' in table \'tblCompanyTwoWeek\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWeekNumber"] = value;
                }
            }
        }
    }
}
