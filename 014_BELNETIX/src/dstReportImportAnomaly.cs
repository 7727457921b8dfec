/*
 * Keeps tblReportImportAnomaly rows in memory as a typed DataSet. Each row has an auto-numbered
 * key and one int column, lngFKUser, which may be empty. The table constructor defines both
 * columns. NewRowFromBuilder makes every row a tblReportImportAnomalyRow, which the indexer and
 * the factory cast to. Reading lngFKUser while it is DBNull throws StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstReportImportAnomaly : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblReportImportAnomalyDataTable : global::System.Data.TypedTableBase<tblReportImportAnomalyRow> {
            
            /// <summary>
            /// Keys made here follow a seed and step of -1, so the rows get -1, then -2, then -3.
            /// </summary>
            public tblReportImportAnomalyDataTable() {
                this.TableName = "tblReportImportAnomaly";
                global::System.Data.DataColumn columnlngPKReportImportAnomaly = this.Columns.Add("lngPKReportImportAnomaly", typeof(int));
                columnlngPKReportImportAnomaly.AutoIncrement = true;
                columnlngPKReportImportAnomaly.AutoIncrementSeed = -1;
                columnlngPKReportImportAnomaly.AutoIncrementStep = -1;
                columnlngPKReportImportAnomaly.AllowDBNull = false;
                // The primary key adds a unique constraint, so a duplicate key throws
                // ConstraintException when its row joins the table.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKReportImportAnomaly };
                this.Columns.Add("lngFKUser", typeof(int));
            }
            
            /// <summary>
            /// This is Rows.Count, so it includes rows marked deleted until their changes are
            /// accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast is valid because the override below creates every row. An index of Count or
            /// more throws.
            /// </summary>
            public tblReportImportAnomalyRow this[int index] {
                get {
                    return ((tblReportImportAnomalyRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row that is only stored once the caller adds it to Rows.
            /// </summary>
            public tblReportImportAnomalyRow NewtblReportImportAnomalyRow() {
                return ((tblReportImportAnomalyRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this to create each row, which keeps every row in the typed
            /// class.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblReportImportAnomalyRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblReportImportAnomalyRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblReportImportAnomalyRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so rows come only from the table's builder.
            /// </summary>
            internal tblReportImportAnomalyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// There is no guard because the key column refuses DBNull.
            /// </summary>
            public int lngPKReportImportAnomaly {
                get {
                    return ((int)(this["lngPKReportImportAnomaly"]));
                }
                set {
                    this["lngPKReportImportAnomaly"] = value;
                }
            }
            
            /// <summary>
            /// DBNull fails the int cast with InvalidCastException, which is rethrown as
            /// StrongTypingException. Call IsNull("lngFKUser") first if the value is optional.
            /// </summary>
            public int lngFKUser {
                get {
                    try {
                        return ((int)(this["lngFKUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblReportImportAnomaly\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKUser"] = value;
                }
            }
        }
    }
}
