/*
 * Defines a typed in-memory table for account rows and a row class that reads and writes its four
 * columns by name. The table constructor builds the schema: an auto-numbered integer primary key,
 * two integer columns and one string column. The base table calls NewRowFromBuilder whenever it
 * creates a row, as NewRow does, so the rows it hands out are tblAccountRow objects. Their
 * properties unbox the stored object to the column's type. A non-key column that holds DBNull
 * throws a StrongTypingException, so callers test it with IsNull before reading.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstAccount : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblAccountDataTable : global::System.Data.TypedTableBase<tblAccountRow> {
            
            public tblAccountDataTable() {
                this.TableName = "tblAccount";
                global::System.Data.DataColumn columnlngPKAccount = this.Columns.Add("lngPKAccount", typeof(int));
                // New rows get keys -1, -2, -3 and so on, counting down. Being negative, these
                // cannot clash with any zero or positive key already loaded into the table.
                columnlngPKAccount.AutoIncrement = true;
                columnlngPKAccount.AutoIncrementSeed = -1;
                columnlngPKAccount.AutoIncrementStep = -1;
                columnlngPKAccount.AllowDBNull = false;
                // Making the key the primary key adds a unique constraint. While constraints are
                // enforced, setting lngPKAccount to a value another row already holds throws a
                // ConstraintException, and Rows.Find can look rows up by the key.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKAccount };
                this.Columns.Add("lngFKCredential", typeof(int));
                this.Columns.Add("lngenmAccountType", typeof(int));
                this.Columns.Add("strIdentifier", typeof(string));
            }
            
            /// <summary>
            /// Returns Rows.Count, which includes rows marked Deleted until changes are accepted,
            /// so it can be larger than the number of live rows.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Returning the typed row here is what makes the casts to tblAccountRow in the
            /// properties and in callers valid for rows this table creates.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblAccountRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblAccountRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblAccountRow : global::System.Data.DataRow {
            
            internal tblAccountRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKAccount {
                get {
                    return ((int)(this["lngPKAccount"]));
                }
                set {
                    this["lngPKAccount"] = value;
                }
            }
            
            public int lngFKCredential {
                get {
                    // The columns added without settings accept DBNull, and unboxing DBNull to int
                    // raises InvalidCastException; the catch rethrows it as a
                    // StrongTypingException that names the column and table.
                    try {
                        return ((int)(this["lngFKCredential"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCredential\' in table \'tblAccount\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCredential"] = value;
                }
            }
            
            public int lngenmAccountType {
                get {
                    try {
                        return ((int)(this["lngenmAccountType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmAccountType\' in table \'tblAccount\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmAccountType"] = value;
                }
            }
            
            public string strIdentifier {
                get {
                    try {
                        // An empty string is a stored value and comes back as "", while DBNull
                        // throws here, so the two states stay distinct.
                        return ((string)(this["strIdentifier"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strIdentifier\' in table \'tblAccount\' is DBNull.", e);
                    }
                }
                set {
                    this["strIdentifier"] = value;
                }
            }
        }
    }
}
