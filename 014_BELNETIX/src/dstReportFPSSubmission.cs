/*
 * Holds tblReportFPSSubmission rows in memory as a typed DataSet, with an auto-numbered key and
 * the int columns lngFKCompany and lngFKUser. The table constructor fixes that layout.
 * NewRowFromBuilder makes every row a tblReportFPSSubmissionRow, and the typed indexer and factory
 * depend on that for their casts. The row properties map one to one onto the columns, and the two
 * non-key getters turn a DBNull value into a StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstReportFPSSubmission : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblReportFPSSubmissionDataTable : global::System.Data.TypedTableBase<tblReportFPSSubmissionRow> {
            
            /// <summary>
            /// Seed -1 with step -1 numbers new rows -1, -2, -3 and onward, so every key made here
            /// is below zero.
            /// </summary>
            public tblReportFPSSubmissionDataTable() {
                this.TableName = "tblReportFPSSubmission";
                global::System.Data.DataColumn columnlngPKReportFPSSubmission = this.Columns.Add("lngPKReportFPSSubmission", typeof(int));
                columnlngPKReportFPSSubmission.AutoIncrement = true;
                columnlngPKReportFPSSubmission.AutoIncrementSeed = -1;
                columnlngPKReportFPSSubmission.AutoIncrementStep = -1;
                columnlngPKReportFPSSubmission.AllowDBNull = false;
                // The primary key makes the column unique, and a duplicate key is refused when the
                // row is added.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKReportFPSSubmission };
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKUser", typeof(int));
            }
            
            /// <summary>
            /// This returns Rows.Count, which still includes rows marked deleted until their
            /// changes are accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Each row is a tblReportFPSSubmissionRow because of the override below. An index at
            /// or beyond Count throws.
            /// </summary>
            public tblReportFPSSubmissionRow this[int index] {
                get {
                    return ((tblReportFPSSubmissionRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row comes back detached and is kept only if the caller adds it to Rows, when its
            /// key is checked.
            /// </summary>
            public tblReportFPSSubmissionRow NewtblReportFPSSubmissionRow() {
                return ((tblReportFPSSubmissionRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table uses this whenever it creates a row, which keeps every row in the
            /// typed class.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblReportFPSSubmissionRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblReportFPSSubmissionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblReportFPSSubmissionRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so the table's builder is the only source of rows.
            /// </summary>
            internal tblReportFPSSubmissionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// There is no try block because the key can never be DBNull under AllowDBNull false.
            /// </summary>
            public int lngPKReportFPSSubmission {
                get {
                    return ((int)(this["lngPKReportFPSSubmission"]));
                }
                set {
                    this["lngPKReportFPSSubmission"] = value;
                }
            }
            
            /// <summary>
            /// Casting DBNull to int throws InvalidCastException, which is rethrown as
            /// StrongTypingException naming the column and table. Check IsNull("lngFKCompany")
            /// first if the column may be empty.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblReportFPSSubmission\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            /// <summary>
            /// This rule also holds for lngFKUser: a missing value throws and is not read as 0.
            /// </summary>
            public int lngFKUser {
                get {
                    try {
                        return ((int)(this["lngFKUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblReportFPSSubmission\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKUser"] = value;
                }
            }
        }
    }
}
