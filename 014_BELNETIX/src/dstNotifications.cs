/*
 * Keeps rows in memory that each carry an int lngFKCompany under an int primary key. The table
 * constructor sets the schema, NewtblNotificationsRow hands out detached rows for Rows.Add, and
 * the row properties cast each column to int.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstNotifications : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblNotificationsDataTable : global::System.Data.TypedTableBase<tblNotificationsRow> {
            
            /// <summary>
            /// New rows get keys -1, -2, -3 from the countdown. The primary key lets Rows.Find
            /// locate a row and rejects a repeated key with a ConstraintException.
            /// </summary>
            public tblNotificationsDataTable() {
                this.TableName = "tblNotifications";
                global::System.Data.DataColumn columnlngPKNotifications = this.Columns.Add("lngPKNotifications", typeof(int));
                columnlngPKNotifications.AutoIncrement = true;
                columnlngPKNotifications.AutoIncrementSeed = -1;
                columnlngPKNotifications.AutoIncrementStep = -1;
                columnlngPKNotifications.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKNotifications };
                // Allows DBNull and duplicates, so a new row starts with DBNull here.
                this.Columns.Add("lngFKCompany", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts the row at the given index; outside 0 to Count - 1, the Rows collection throws
            /// IndexOutOfRangeException.
            /// </summary>
            public tblNotificationsRow this[int index] {
                get {
                    return ((tblNotificationsRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row holds its key but is not in Rows until Rows.Add is called.
            /// </summary>
            public tblNotificationsRow NewtblNotificationsRow() {
                return ((tblNotificationsRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblNotificationsRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblNotificationsRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblNotificationsRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so rows are only created through the table.
            /// </summary>
            internal tblNotificationsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Has no DBNull guard, since the key column is declared not to allow DBNull.
            /// </summary>
            public int lngPKNotifications {
                get {
                    return ((int)(this["lngPKNotifications"]));
                }
                set {
                    this["lngPKNotifications"] = value;
                }
            }
            
            /// <summary>
            /// A DBNull value makes the int cast throw, and the getter rethrows it as a
            /// StrongTypingException, so check IsNull("lngFKCompany") before reading.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblNotifications\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
        }
    }
}
