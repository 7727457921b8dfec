/*
 * Keeps rows in memory that each carry an int lngFKEmployee under an int primary key. The table
 * constructor defines both columns. NewtblNotificationUpdateRow gives detached rows to fill and
 * pass to Rows.Add, and the row properties map each column by name with an int cast.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstNotificationUpdate : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblNotificationUpdateDataTable : global::System.Data.TypedTableBase<tblNotificationUpdateRow> {
            
            /// <summary>
            /// A seed and step of -1 make the first new row's key -1, the next -2 and so on. The
            /// key must be unique and may not be DBNull.
            /// </summary>
            public tblNotificationUpdateDataTable() {
                this.TableName = "tblNotificationUpdate";
                global::System.Data.DataColumn columnlngPKNotificationUpdate = this.Columns.Add("lngPKNotificationUpdate", typeof(int));
                columnlngPKNotificationUpdate.AutoIncrement = true;
                columnlngPKNotificationUpdate.AutoIncrementSeed = -1;
                columnlngPKNotificationUpdate.AutoIncrementStep = -1;
                columnlngPKNotificationUpdate.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKNotificationUpdate };
                // This column allows DBNull and imposes no uniqueness, so one employee value may
                // appear in many rows.
                this.Columns.Add("lngFKEmployee", typeof(int));
            }
            
            /// <summary>
            /// Mirrors Rows.Count, including rows that are deleted but not yet accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblNotificationUpdateRow this[int index] {
                get {
                    return ((tblNotificationUpdateRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Gives a detached row with its key already assigned; the row joins the table only
            /// through Rows.Add.
            /// </summary>
            public tblNotificationUpdateRow NewtblNotificationUpdateRow() {
                return ((tblNotificationUpdateRow)(this.NewRow()));
            }
            
            /// <summary>
            /// NewRow goes through this override, which is why the cast in
            /// NewtblNotificationUpdateRow succeeds for rows it creates.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblNotificationUpdateRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblNotificationUpdateRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblNotificationUpdateRow : global::System.Data.DataRow {
            
            internal tblNotificationUpdateRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKNotificationUpdate {
                get {
                    return ((int)(this["lngPKNotificationUpdate"]));
                }
                set {
                    this["lngPKNotificationUpdate"] = value;
                }
            }
            
            /// <summary>
            /// Reading this while it holds DBNull fails the cast, and the getter rethrows that as a
            /// StrongTypingException with the original as its inner exception.
            /// </summary>
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblNotificationUpdate\' is DBNull.", e);
                    }
                }
                // Assigning a value marks an unchanged row that is already in the table as
                // Modified.
                set {
                    this["lngFKEmployee"] = value;
                }
            }
        }
    }
}
