/*
 * Holds tblUserReportPrinter rows in memory. Each row ties three int values, lngFKPrinter,
 * lngFKReport and lngFKUser, together under a negative auto-increment int key. The constructor
 * lays out the four columns and the primary key. NewRowFromBuilder makes each row a
 * tblUserReportPrinterRow, which the indexer and NewtblUserReportPrinterRow depend on when they
 * cast. The three link columns accept DBNull, and their getters turn a DBNull read into
 * StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstUserReportPrinter : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblUserReportPrinterDataTable : global::System.Data.TypedTableBase<tblUserReportPrinterRow> {
            
            public tblUserReportPrinterDataTable() {
                this.TableName = "tblUserReportPrinter";
                global::System.Data.DataColumn columnlngPKUserReportPrinter = this.Columns.Add("lngPKUserReportPrinter", typeof(int));
                columnlngPKUserReportPrinter.AutoIncrement = true;
                // Seed -1 with step -1 numbers new rows downwards: -1, then -2, then -3. Keys made
                // in memory therefore stay negative and separate from zero or positive keys loaded
                // into the table.
                columnlngPKUserReportPrinter.AutoIncrementSeed = -1;
                columnlngPKUserReportPrinter.AutoIncrementStep = -1;
                columnlngPKUserReportPrinter.AllowDBNull = false;
                // The primary key gives the table a unique constraint on lngPKUserReportPrinter,
                // so a duplicate key on Rows.Add throws ConstraintException. It also makes
                // Rows.Find usable.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKUserReportPrinter };
                this.Columns.Add("lngFKPrinter", typeof(int));
                this.Columns.Add("lngFKReport", typeof(int));
                this.Columns.Add("lngFKUser", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casting is valid because NewRowFromBuilder is the only way this table creates rows.
            /// An index outside 0 to Count-1 throws from Rows.
            /// </summary>
            public tblUserReportPrinterRow this[int index] {
                get {
                    return ((tblUserReportPrinterRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row is detached and its three link fields are DBNull. It joins the table,
            /// and is counted, only after Rows.Add.
            /// </summary>
            public tblUserReportPrinterRow NewtblUserReportPrinterRow() {
                return ((tblUserReportPrinterRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblUserReportPrinterRow(builder);
            }
            
            /// <summary>
            /// Reports the typed row class to the base table for building row arrays, matching what
            /// NewRowFromBuilder creates.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblUserReportPrinterRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblUserReportPrinterRow : global::System.Data.DataRow {
            
            internal tblUserReportPrinterRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Read without a guard, since the column refuses DBNull and receives an auto-increment
            /// value.
            /// </summary>
            public int lngPKUserReportPrinter {
                get {
                    return ((int)(this["lngPKUserReportPrinter"]));
                }
                set {
                    this["lngPKUserReportPrinter"] = value;
                }
            }
            
            /// <summary>
            /// Unboxing DBNull as int throws InvalidCastException, which is rewrapped as
            /// StrongTypingException naming the column and table. The getters for lngFKReport and
            /// lngFKUser behave the same way.
            /// </summary>
            public int lngFKPrinter {
                get {
                    try {
                        return ((int)(this["lngFKPrinter"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPrinter\' in table \'tblUserReportPrinter\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPrinter"] = value;
                }
            }
            
            public int lngFKReport {
                get {
                    try {
                        return ((int)(this["lngFKReport"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKReport\' in table \'tblUserReportPrinter\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKReport"] = value;
                }
            }
            
            public int lngFKUser {
                get {
                    try {
                        return ((int)(this["lngFKUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblUserReportPrinter\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKUser"] = value;
                }
            }
        }
    }
}
