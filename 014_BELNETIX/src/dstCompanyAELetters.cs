/*
 * Defines one in-memory table with an auto-numbered integer key and six nullable integer columns,
 * plus the typed row class that reads and writes those columns. The table builds its columns once,
 * in its constructor. The base DataTable calls back into NewRowFromBuilder whenever it makes a
 * row, so every row it creates is the typed row class. Callers get a detached row from the typed
 * factory method, set its columns and pass it to Rows.Add. Reading a column that holds DBNull
 * throws StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstCompanyAELetters : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblCompanyAELettersDataTable : global::System.Data.TypedTableBase<tblCompanyAELettersRow> {
            
            /// <summary>
            /// Columns are added in this order, so the key sits at ordinal 0. These names must
            /// match the strings the row properties index by; an unknown name makes those
            /// properties throw ArgumentException.
            /// </summary>
            public tblCompanyAELettersDataTable() {
                this.TableName = "tblCompanyAELetters";
                global::System.Data.DataColumn columnlngPKCompanyAELetters = this.Columns.Add("lngPKCompanyAELetters", typeof(int));
                // A seed of -1 and a step of -1 hand out -1, -2, -3 and so on, in the order rows
                // are created. Keys made here therefore stay below zero.
                columnlngPKCompanyAELetters.AutoIncrement = true;
                columnlngPKCompanyAELetters.AutoIncrementSeed = -1;
                columnlngPKCompanyAELetters.AutoIncrementStep = -1;
                columnlngPKCompanyAELetters.AllowDBNull = false;
                // Setting the primary key also makes the column unique. Adding a row, or changing
                // a key, to a value already in Rows throws ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKCompanyAELetters };
                // The remaining columns keep the default AllowDBNull of true, so each one starts
                // as DBNull in a new row until it is set.
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKEmpOptIn", typeof(int));
                this.Columns.Add("lngFKEmpOptOut", typeof(int));
                this.Columns.Add("lngFKGeneralAEQueries", typeof(int));
                this.Columns.Add("lngFKPensionFund", typeof(int));
                this.Columns.Add("lngFKSignatoryAELetters", typeof(int));
            }
            
            /// <summary>
            /// Reads Rows.Count, so the total includes rows marked Deleted that have not yet been
            /// accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// An index outside 0 to Count-1 throws from Rows. The cast holds because
            /// NewRowFromBuilder makes every row in this table.
            /// </summary>
            public tblCompanyAELettersRow this[int index] {
                get {
                    return ((tblCompanyAELettersRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row already has its next negative key but stays detached until it is passed to
            /// Rows.Add. If it is never added, that key value is simply skipped.
            /// </summary>
            public tblCompanyAELettersRow NewtblCompanyAELettersRow() {
                return ((tblCompanyAELettersRow)(this.NewRow()));
            }
            
            /// <summary>
            /// NewRow routes through this override, which is what makes rows from this table the
            /// typed class.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblCompanyAELettersRow(builder);
            }
            
            /// <summary>
            /// Reports the typed row class to the base table, for example when it builds arrays of
            /// rows.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblCompanyAELettersRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblCompanyAELettersRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so outside code gets rows only through the table, which
            /// supplies the builder.
            /// </summary>
            internal tblCompanyAELettersRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// There is no catch here because the column refuses DBNull and auto-increment fills
            /// it, so the cast is expected to succeed.
            /// </summary>
            public int lngPKCompanyAELetters {
                get {
                    return ((int)(this["lngPKCompanyAELetters"]));
                }
                set {
                    this["lngPKCompanyAELetters"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    // If the column holds DBNull, the int cast throws InvalidCastException. The
                    // catch rethrows it as StrongTypingException naming the column, with the
                    // original exception kept as the inner exception.
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblCompanyAELetters\' is DBNull.", e);
                    }
                }
                // Assigning stores the boxed int. To clear the column back to DBNull, assign
                // DBNull.Value through the base DataRow indexer.
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            /// <summary>
            /// Same DBNull handling as lngFKCompany; on a fresh row this getter throws until the
            /// column is set.
            /// </summary>
            public int lngFKEmpOptIn {
                get {
                    try {
                        return ((int)(this["lngFKEmpOptIn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmpOptIn\' in table \'tblCompanyAELetters\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmpOptIn"] = value;
                }
            }
            
            /// <summary>
            /// Reading an unset value throws StrongTypingException, just like the other nullable id
            /// columns.
            /// </summary>
            public int lngFKEmpOptOut {
                get {
                    try {
                        return ((int)(this["lngFKEmpOptOut"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmpOptOut\' in table \'tblCompanyAELetters\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmpOptOut"] = value;
                }
            }
            
            /// <summary>
            /// Same cast-and-rewrap pattern; the message names this column so a failure can be
            /// traced to it.
            /// </summary>
            public int lngFKGeneralAEQueries {
                get {
                    try {
                        return ((int)(this["lngFKGeneralAEQueries"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKGeneralAEQueries\' in table \'tblCompanyAELetters\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKGeneralAEQueries"] = value;
                }
            }
            
            /// <summary>
            /// Throws StrongTypingException while the value is DBNull; otherwise it returns the
            /// stored int unchanged.
            /// </summary>
            public int lngFKPensionFund {
                get {
                    try {
                        return ((int)(this["lngFKPensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPensionFund\' in table \'tblCompanyAELetters\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPensionFund"] = value;
                }
            }
            
            /// <summary>
            /// Last of the six nullable columns, with the same DBNull behaviour on read and the
            /// same plain write.
            /// </summary>
            public int lngFKSignatoryAELetters {
                get {
                    try {
                        return ((int)(this["lngFKSignatoryAELetters"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKSignatoryAELetters\' in table \'tblCompanyAELetters\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKSignatoryAELetters"] = value;
                }
            }
        }
    }
}
