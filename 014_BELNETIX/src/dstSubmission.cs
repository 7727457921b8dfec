/*
 * Provides the tblSubmission table of dstSubmission with an auto-numbered integer key and a
 * nullable integer lngFKCompany, plus a typed row that reads and writes both by column name. The
 * table overrides NewRowFromBuilder and GetRowType so that the rows it creates are
 * tblSubmissionRow objects. That is what lets NewtblSubmissionRow and the indexer cast the base
 * DataRow results.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstSubmission : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblSubmissionDataTable : global::System.Data.TypedTableBase<tblSubmissionRow> {
            
            public tblSubmissionDataTable() {
                this.TableName = "tblSubmission";
                // Add returns the created column, which is kept locally so it can be configured
                // and then placed in PrimaryKey.
                global::System.Data.DataColumn columnlngPKSubmission = this.Columns.Add("lngPKSubmission", typeof(int));
                // Generated keys run -1, -2, -3 and so on for successive new rows.
                columnlngPKSubmission.AutoIncrement = true;
                columnlngPKSubmission.AutoIncrementSeed = -1;
                columnlngPKSubmission.AutoIncrementStep = -1;
                columnlngPKSubmission.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKSubmission };
                this.Columns.Add("lngFKCompany", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblSubmissionRow this[int index] {
                get {
                    return ((tblSubmissionRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The cast succeeds because NewRow builds the row through NewRowFromBuilder below.
            /// </summary>
            public tblSubmissionRow NewtblSubmissionRow() {
                return ((tblSubmissionRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblSubmissionRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblSubmissionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblSubmissionRow : global::System.Data.DataRow {
            
            internal tblSubmissionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKSubmission {
                get {
                    return ((int)(this["lngPKSubmission"]));
                }
                set {
                    this["lngPKSubmission"] = value;
                }
            }
            
            /// <summary>
            /// If the company link is DBNull, the int cast throws, and the catch rethrows it as a
            /// StrongTypingException with the original exception as its inner exception.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblSubmission\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
        }
    }
}
