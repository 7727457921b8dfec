/*
 * Keeps tblQPortalTransaction rows in memory. The constructor defines an int primary key counting
 * down from -1, two int columns, lngenmWebAPIMethod and lngenmTransactionLocation, and four string
 * columns: strStatus, strErrorCode, strErrorMessage and strToken. All six non-key columns allow
 * DBNull. Rows are made by NewtblQPortalTransactionRow, whose base NewRow calls back into
 * NewRowFromBuilder to build a tblQPortalTransactionRow. Each typed property reads and writes one
 * column by name, and reading any empty non-key column throws StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstQPortalTransaction : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblQPortalTransactionDataTable : global::System.Data.TypedTableBase<tblQPortalTransactionRow> {
            
            public tblQPortalTransactionDataTable() {
                this.TableName = "tblQPortalTransaction";
                global::System.Data.DataColumn columnlngPKQPortalTransaction = this.Columns.Add("lngPKQPortalTransaction", typeof(int));
                // The sequence runs -1, -2, -3 for successive new rows, so a freshly made key is
                // always below zero unless a positive value is assigned explicitly.
                columnlngPKQPortalTransaction.AutoIncrement = true;
                columnlngPKQPortalTransaction.AutoIncrementSeed = -1;
                columnlngPKQPortalTransaction.AutoIncrementStep = -1;
                columnlngPKQPortalTransaction.AllowDBNull = false;
                // Setting the primary key makes the key column unique within the table. A clash
                // throws ConstraintException and leaves the existing row in place.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKQPortalTransaction };
                // The two int columns hold whatever int the caller stores. The table applies no
                // check that the value is within any set of choices.
                this.Columns.Add("lngenmWebAPIMethod", typeof(int));
                this.Columns.Add("lngenmTransactionLocation", typeof(int));
                // The four string columns have no length limit set here and start as DBNull in a
                // new row.
                this.Columns.Add("strStatus", typeof(string));
                this.Columns.Add("strErrorCode", typeof(string));
                this.Columns.Add("strErrorMessage", typeof(string));
                this.Columns.Add("strToken", typeof(string));
            }
            
            public int Count {
                get {
                    // Rows marked Deleted stay in Rows until AcceptChanges, so they are included
                    // in this count.
                    return this.Rows.Count;
                }
            }
            
            public tblQPortalTransactionRow this[int index] {
                get {
                    // Throws IndexOutOfRangeException for a position outside the collection. Any
                    // row returned is already a tblQPortalTransactionRow, because
                    // NewRowFromBuilder creates them all.
                    return ((tblQPortalTransactionRow)(this.Rows[index]));
                }
            }
            
            public tblQPortalTransactionRow NewtblQPortalTransactionRow() {
                // The new row is not in the table yet. Set its columns, then pass it to Rows.Add
                // so the key's uniqueness is checked.
                return ((tblQPortalTransactionRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // Called by the base DataTable each time it needs a row object, for new rows and
                // for rows loaded into the table.
                return new tblQPortalTransactionRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                // Reports to the base DataTable the row class built by NewRowFromBuilder.
                return typeof(tblQPortalTransactionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblQPortalTransactionRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so rows are made through the table's NewRow path, which supplies the
            /// builder.
            /// </summary>
            internal tblQPortalTransactionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKQPortalTransaction {
                get {
                    // The key column disallows DBNull, so this cast has no catch and yields the
                    // key for any row held by the table.
                    return ((int)(this["lngPKQPortalTransaction"]));
                }
                set {
                    this["lngPKQPortalTransaction"] = value;
                }
            }
            
            public int lngenmWebAPIMethod {
                get {
                    try {
                        return ((int)(this["lngenmWebAPIMethod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // A DBNull in the column makes the int cast throw InvalidCastException.
                        // The exception is replaced by StrongTypingException naming the column and
                        // table, with the original as its inner exception.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmWebAPIMethod\' in table \'tblQPortalTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmWebAPIMethod"] = value;
                }
            }
            
            public int lngenmTransactionLocation {
                get {
                    try {
                        return ((int)(this["lngenmTransactionLocation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmTransactionLocation\' in table \'tblQPortalTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmTransactionLocation"] = value;
                }
            }
            
            public string strStatus {
                get {
                    try {
                        return ((string)(this["strStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // For string columns the failure comes from casting DBNull to string. Use
                        // IsNull("strStatus") to tell an empty status from a real one.
                        throw new global::System.Data.StrongTypingException("The value for column \'strStatus\' in table \'tblQPortalTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["strStatus"] = value;
                }
            }
            
            public string strErrorCode {
                get {
                    try {
                        return ((string)(this["strErrorCode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strErrorCode\' in table \'tblQPortalTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["strErrorCode"] = value;
                }
            }
            
            public string strErrorMessage {
                get {
                    try {
                        return ((string)(this["strErrorMessage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strErrorMessage\' in table \'tblQPortalTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["strErrorMessage"] = value;
                }
            }
            
            public string strToken {
                get {
                    try {
                        return ((string)(this["strToken"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strToken\' in table \'tblQPortalTransaction\' is DBNull.", e);
                    }
                }
                set {
                    // Stores the value under the column named strToken. Any later read of strToken
                    // returns this value until it is changed.
                    this["strToken"] = value;
                }
            }
        }
    }
}
