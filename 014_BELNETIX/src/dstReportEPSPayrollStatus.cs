/*
 * Caches tblReportEPSPayrollStatus rows in a typed DataSet. Each row holds an auto-numbered key
 * plus the int columns lngFKCompany and lngFKUser. The nested table constructor defines those
 * columns and the key. Rows created by the table come from NewRowFromBuilder as
 * tblReportEPSPayrollStatusRow objects, so the indexer and the factory method can cast to that
 * type. Reading lngFKCompany or lngFKUser while it holds DBNull raises StrongTypingException, so
 * callers check for null first.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstReportEPSPayrollStatus : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblReportEPSPayrollStatusDataTable : global::System.Data.TypedTableBase<tblReportEPSPayrollStatusRow> {
            
            /// <summary>
            /// Each new row takes the next value of a downward sequence that starts at -1: the
            /// first gets -1 and the fifth gets -5.
            /// </summary>
            public tblReportEPSPayrollStatusDataTable() {
                this.TableName = "tblReportEPSPayrollStatus";
                global::System.Data.DataColumn columnlngPKReportEPSPayrollStatus = this.Columns.Add("lngPKReportEPSPayrollStatus", typeof(int));
                columnlngPKReportEPSPayrollStatus.AutoIncrement = true;
                columnlngPKReportEPSPayrollStatus.AutoIncrementSeed = -1;
                columnlngPKReportEPSPayrollStatus.AutoIncrementStep = -1;
                columnlngPKReportEPSPayrollStatus.AllowDBNull = false;
                // Making the column the primary key gives it a unique constraint, so a repeated
                // key throws ConstraintException once both rows are in the table.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKReportEPSPayrollStatus };
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKUser", typeof(int));
            }
            
            /// <summary>
            /// This counts every entry in Rows, including deleted rows that have not yet been
            /// accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast holds for every row because of NewRowFromBuilder. Passing an index outside
            /// 0 to Count-1 throws.
            /// </summary>
            public tblReportEPSPayrollStatusRow this[int index] {
                get {
                    return ((tblReportEPSPayrollStatusRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The returned row is detached and belongs to the table only after it is added to
            /// Rows.
            /// </summary>
            public tblReportEPSPayrollStatusRow NewtblReportEPSPayrollStatusRow() {
                return ((tblReportEPSPayrollStatusRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this override for each row it creates, so all stored rows share
            /// this class.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblReportEPSPayrollStatusRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblReportEPSPayrollStatusRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblReportEPSPayrollStatusRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so rows are created through the table.
            /// </summary>
            internal tblReportEPSPayrollStatusRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The key is read without a guard because its column disallows DBNull.
            /// </summary>
            public int lngPKReportEPSPayrollStatus {
                get {
                    return ((int)(this["lngPKReportEPSPayrollStatus"]));
                }
                set {
                    this["lngPKReportEPSPayrollStatus"] = value;
                }
            }
            
            /// <summary>
            /// If the column holds DBNull, the cast throws InvalidCastException, which is rethrown
            /// as StrongTypingException with the column and table named. Use IsNull("lngFKCompany")
            /// beforehand when the value is optional.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblReportEPSPayrollStatus\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            /// <summary>
            /// An empty lngFKUser fails the same way, so reading it never yields a default of 0.
            /// </summary>
            public int lngFKUser {
                get {
                    try {
                        return ((int)(this["lngFKUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblReportEPSPayrollStatus\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKUser"] = value;
                }
            }
        }
    }
}
