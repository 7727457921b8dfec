/*
 * Keeps tblReportDeptDivLoc rows in memory as a typed DataSet that pairs an auto-numbered key with
 * the int columns lngFKCompany and lngFKReport. The nested table's constructor lays out that
 * schema. Because the table overrides NewRowFromBuilder, each row it creates is a
 * tblReportDeptDivLocRow whose properties read and write those columns by name. Only the key
 * refuses DBNull; the other two columns may be empty, and their getters then throw instead of
 * returning a default.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstReportDeptDivLoc : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblReportDeptDivLocDataTable : global::System.Data.TypedTableBase<tblReportDeptDivLocRow> {
            
            /// <summary>
            /// A seed and step of -1 give the first three new rows the keys -1, -2 and -3, counting
            /// downward.
            /// </summary>
            public tblReportDeptDivLocDataTable() {
                this.TableName = "tblReportDeptDivLoc";
                global::System.Data.DataColumn columnlngPKReportDeptDivLoc = this.Columns.Add("lngPKReportDeptDivLoc", typeof(int));
                columnlngPKReportDeptDivLoc.AutoIncrement = true;
                columnlngPKReportDeptDivLoc.AutoIncrementSeed = -1;
                columnlngPKReportDeptDivLoc.AutoIncrementStep = -1;
                columnlngPKReportDeptDivLoc.AllowDBNull = false;
                // Setting PrimaryKey adds a unique constraint on the key, and Rows.Find relies on
                // it for key lookups.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKReportDeptDivLoc };
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKReport", typeof(int));
            }
            
            /// <summary>
            /// This is the same as Rows.Count, so rows that are deleted but not yet accepted are
            /// included.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast cannot fail, since NewRowFromBuilder builds every row as this type. An
            /// index of Count or above throws.
            /// </summary>
            public tblReportDeptDivLocRow this[int index] {
                get {
                    return ((tblReportDeptDivLocRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row is detached until it is added to Rows, and adding it is when the
            /// uniqueness of its key is checked.
            /// </summary>
            public tblReportDeptDivLocRow NewtblReportDeptDivLocRow() {
                return ((tblReportDeptDivLocRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this to create each row, which keeps the typed casts in this
            /// class valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblReportDeptDivLocRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblReportDeptDivLocRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblReportDeptDivLocRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so only the table's builder creates these rows.
            /// </summary>
            internal tblReportDeptDivLocRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// There is no DBNull guard because the key column has AllowDBNull false and takes its
            /// value from the sequence.
            /// </summary>
            public int lngPKReportDeptDivLoc {
                get {
                    return ((int)(this["lngPKReportDeptDivLoc"]));
                }
                set {
                    this["lngPKReportDeptDivLoc"] = value;
                }
            }
            
            /// <summary>
            /// For DBNull the int cast throws InvalidCastException, which is rethrown as
            /// StrongTypingException. Test IsNull("lngFKCompany") first if the column may be empty.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblReportDeptDivLoc\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            /// <summary>
            /// This follows the same rule: an empty lngFKReport throws instead of returning 0.
            /// </summary>
            public int lngFKReport {
                get {
                    try {
                        return ((int)(this["lngFKReport"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKReport\' in table \'tblReportDeptDivLoc\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKReport"] = value;
                }
            }
        }
    }
}
