/*
 * Holds tblReportMessageLink rows in memory as a typed DataSet. Each row has an auto-numbered key
 * and the int columns lngFKCompany, lngFKEmployee and lngFKUser. The table constructor builds that
 * schema. The NewRowFromBuilder override makes each row a tblReportMessageLinkRow, so the indexer
 * and factory can cast to it. Only the key is required; any of the three other columns may hold
 * DBNull, and its getter then throws StrongTypingException instead of returning a value.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstReportMessageLink : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblReportMessageLinkDataTable : global::System.Data.TypedTableBase<tblReportMessageLinkRow> {
            
            /// <summary>
            /// Seed -1 and step -1 mean the first new row gets key -1, the second -2 and the tenth
            /// -10.
            /// </summary>
            public tblReportMessageLinkDataTable() {
                this.TableName = "tblReportMessageLink";
                global::System.Data.DataColumn columnlngPKReportMessageLink = this.Columns.Add("lngPKReportMessageLink", typeof(int));
                columnlngPKReportMessageLink.AutoIncrement = true;
                columnlngPKReportMessageLink.AutoIncrementSeed = -1;
                columnlngPKReportMessageLink.AutoIncrementStep = -1;
                columnlngPKReportMessageLink.AllowDBNull = false;
                // The primary key adds a unique constraint on the column, so a repeated key throws
                // ConstraintException when its row is added, and Rows.Find can locate rows by key.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKReportMessageLink };
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKUser", typeof(int));
            }
            
            /// <summary>
            /// This returns Rows.Count, which includes rows that are deleted but not yet accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast holds because every row is made by NewRowFromBuilder. An index outside 0 to
            /// Count-1 throws.
            /// </summary>
            public tblReportMessageLinkRow this[int index] {
                get {
                    return ((tblReportMessageLinkRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row. Adding it to Rows attaches it and checks the uniqueness of
            /// its key.
            /// </summary>
            public tblReportMessageLinkRow NewtblReportMessageLinkRow() {
                return ((tblReportMessageLinkRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this override whenever it creates a row, so all stored rows
            /// share this class.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblReportMessageLinkRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblReportMessageLinkRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblReportMessageLinkRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so rows come only from the table's builder.
            /// </summary>
            internal tblReportMessageLinkRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// There is no DBNull guard because the key column disallows DBNull and is filled from
            /// the sequence.
            /// </summary>
            public int lngPKReportMessageLink {
                get {
                    return ((int)(this["lngPKReportMessageLink"]));
                }
                set {
                    this["lngPKReportMessageLink"] = value;
                }
            }
            
            /// <summary>
            /// If the column holds DBNull, the int cast throws InvalidCastException, which is
            /// rethrown as StrongTypingException naming the column and table. Test
            /// IsNull("lngFKCompany") first when the value may be missing.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblReportMessageLink\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            /// <summary>
            /// An empty lngFKEmployee throws in the same way and is never read as 0.
            /// </summary>
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblReportMessageLink\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            /// <summary>
            /// lngFKUser follows the same rule, so guard optional values with IsNull("lngFKUser").
            /// </summary>
            public int lngFKUser {
                get {
                    try {
                        return ((int)(this["lngFKUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblReportMessageLink\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKUser"] = value;
                }
            }
        }
    }
}
