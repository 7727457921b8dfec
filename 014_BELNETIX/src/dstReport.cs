/*
 * Holds report rows in memory as a typed DataSet. Its nested table and row classes give int and
 * string properties in place of raw column access. The tblReportDataTable constructor builds the
 * whole schema: an auto-numbered key followed by three columns that may be empty. The table makes
 * every row through NewRowFromBuilder, so each stored row is a tblReportRow. The row properties
 * then read and write the named columns through the DataRow indexer.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstReport : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblReportDataTable : global::System.Data.TypedTableBase<tblReportRow> {
            
            /// <summary>
            /// With a seed and step of -1, new rows are numbered -1, -2, -3 and so on, so the keys
            /// made here are negative. Setting PrimaryKey also makes the column unique, so a second
            /// row that repeats an existing key is rejected with a ConstraintException.
            /// </summary>
            public tblReportDataTable() {
                this.TableName = "tblReport";
                global::System.Data.DataColumn columnlngPKReport = this.Columns.Add("lngPKReport", typeof(int));
                columnlngPKReport.AutoIncrement = true;
                columnlngPKReport.AutoIncrementSeed = -1;
                columnlngPKReport.AutoIncrementStep = -1;
                columnlngPKReport.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKReport };
                // These columns keep the default AllowDBNull of true, so a row may hold DBNull in
                // any of them.
                this.Columns.Add("lngFKReportMessage", typeof(int));
                this.Columns.Add("lngReportNumber", typeof(int));
                this.Columns.Add("strReportName", typeof(string));
            }
            
            /// <summary>
            /// This is the same as Rows.Count, so rows marked deleted but not yet accepted are
            /// still counted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast holds because NewRowFromBuilder creates every row as a tblReportRow. An
            /// index outside 0 to Count-1 throws.
            /// </summary>
            public tblReportRow this[int index] {
                get {
                    return ((tblReportRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row that already has the table's schema. The row joins the table
            /// only when it is added to Rows, and that is when its key is checked for uniqueness.
            /// </summary>
            public tblReportRow NewtblReportRow() {
                return ((tblReportRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this whenever it needs a row, which is why the typed casts in
            /// this class succeed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblReportRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblReportRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblReportRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so rows come only from the table's builder.
            /// </summary>
            internal tblReportRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// There is no try block here because the key column refuses DBNull and is filled from
            /// the auto-increment sequence.
            /// </summary>
            public int lngPKReport {
                get {
                    return ((int)(this["lngPKReport"]));
                }
                set {
                    this["lngPKReport"] = value;
                }
            }
            
            /// <summary>
            /// A DBNull value makes the int cast throw InvalidCastException, which is rethrown as
            /// StrongTypingException naming the column and table. Call IsNull("lngFKReportMessage")
            /// first when the value may be missing.
            /// </summary>
            public int lngFKReportMessage {
                get {
                    try {
                        return ((int)(this["lngFKReportMessage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKReportMessage\' in table \'tblReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKReportMessage"] = value;
                }
            }
            
            public int lngReportNumber {
                get {
                    try {
                        return ((int)(this["lngReportNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngReportNumber\' in table \'tblReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngReportNumber"] = value;
                }
            }
            
            /// <summary>
            /// DBNull fails the string cast too, so an empty name raises StrongTypingException
            /// rather than returning null.
            /// </summary>
            public string strReportName {
                get {
                    try {
                        return ((string)(this["strReportName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strReportName\' in table \'tblReport\' is DBNull.", e);
                    }
                }
                set {
                    this["strReportName"] = value;
                }
            }
        }
    }
}
