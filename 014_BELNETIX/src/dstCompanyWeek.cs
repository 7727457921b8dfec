/*
 * Defines an in-memory table of company week records, together with a typed row class that reads
 * and writes its columns by name. The constructor builds the schema: a key that the table
 * generates itself, a nullable company key, three nullable dates and a nullable week number. The
 * base DataTable makes each row through NewRowFromBuilder, so every row is a tblCompanyWeekRow,
 * and that is what lets the indexer and NewtblCompanyWeekRow cast without checking. Reading a
 * nullable column while it holds DBNull throws StrongTypingException, so callers must know a value
 * is set before they read it.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstCompanyWeek : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblCompanyWeekDataTable : global::System.Data.TypedTableBase<tblCompanyWeekRow> {
            
            /// <summary>
            /// The column names added here must match the strings that the row properties index by.
            /// Renaming only one side makes the row accessor throw ArgumentException for a column
            /// that does not belong to the table.
            /// </summary>
            public tblCompanyWeekDataTable() {
                this.TableName = "tblCompanyWeek";
                global::System.Data.DataColumn columnlngPKCompanyWeek = this.Columns.Add("lngPKCompanyWeek", typeof(int));
                columnlngPKCompanyWeek.AutoIncrement = true;
                // A seed of -1 and a step of -1 give created rows the keys -1, -2, -3 and so on.
                // Keys made locally are therefore negative and cannot clash with zero or positive
                // keys that are set on the column.
                columnlngPKCompanyWeek.AutoIncrementSeed = -1;
                columnlngPKCompanyWeek.AutoIncrementStep = -1;
                columnlngPKCompanyWeek.AllowDBNull = false;
                // Making this column the primary key also makes it unique. Adding a row, or
                // changing a key to a value another row already holds, throws ConstraintException.
                // It also lets Rows.Find look rows up by this key.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKCompanyWeek };
                // This column and the ones after it keep the default AllowDBNull of true and have
                // no DefaultValue, so each new row holds DBNull in them until they are set.
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("dtmPayDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmWeekEndDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmWeekStartDate", typeof(global::System.DateTime));
                this.Columns.Add("lngWeekNumber", typeof(int));
            }
            
            /// <summary>
            /// Reads Rows.Count directly. Rows marked Deleted but not yet accepted are still
            /// counted, and detached rows from NewtblCompanyWeekRow are not counted until they are
            /// added.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast always holds because NewRowFromBuilder creates every row of this table. An
            /// index outside 0 to Count-1 throws from the Rows collection.
            /// </summary>
            public tblCompanyWeekRow this[int index] {
                get {
                    return ((tblCompanyWeekRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row whose generated key is already filled in and whose other
            /// columns are DBNull. The row joins the table only when it is passed to Rows.Add.
            /// </summary>
            public tblCompanyWeekRow NewtblCompanyWeekRow() {
                return ((tblCompanyWeekRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base DataTable calls this whenever it needs a row, which is why every row in
            /// this table is a tblCompanyWeekRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblCompanyWeekRow(builder);
            }
            
            /// <summary>
            /// Tells the base table which row class to use, so the arrays of rows it builds are
            /// typed as tblCompanyWeekRow.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblCompanyWeekRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblCompanyWeekRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so rows come only from the table's builder and are
            /// always bound to this schema.
            /// </summary>
            internal tblCompanyWeekRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The key column disallows DBNull, so this getter has no DBNull guard, unlike the
            /// other properties.
            /// </summary>
            public int lngPKCompanyWeek {
                get {
                    return ((int)(this["lngPKCompanyWeek"]));
                }
                set {
                    this["lngPKCompanyWeek"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    // Unboxing DBNull to int throws InvalidCastException. The catch below rethrows
                    // it as StrongTypingException, naming the column and table that were empty.
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblCompanyWeek\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            /// <summary>
            /// Follows the same DBNull rule as lngFKCompany: reading an unset date throws instead
            /// of returning a default DateTime.
            /// </summary>
            public global::System.DateTime dtmPayDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmPayDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmPayDate\' in table \'tblCompanyWeek\' is DBNull.", e);
                    }
                }
                // The setter takes a non-nullable DateTime, so this property cannot put the column
                // back to DBNull.
                set {
                    this["dtmPayDate"] = value;
                }
            }
            
            public global::System.DateTime dtmWeekEndDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmWeekEndDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmWeekEndDate\' in table \'tblCompanyWeek\' is DBNull.", e);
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
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmWeekStartDate\' in table \'tblCompanyWeek\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmWeekStartDate"] = value;
                }
            }
            
            /// <summary>
            /// Stored as a plain int with no range check, so zero and negative week numbers are
            /// accepted.
            /// </summary>
            public int lngWeekNumber {
                get {
                    try {
                        return ((int)(this["lngWeekNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWeekNumber\' in table \'tblCompanyWeek\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWeekNumber"] = value;
                }
            }
        }
    }
}
