/*
 * Keeps a typed in-memory table of user records. Each record has company, current section and
 * employee keys, a supervisor flag, and user, first and last names, all under a generated negative
 * integer key. The constructor fixes eight columns and the primary key. The row-factory override
 * hands out tblUserRow objects. Their properties cast each cell to its column type. Any column
 * other than the key may hold DBNull, and reading such a cell through its property throws
 * StrongTypingException rather than yielding zero, false or null.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstUser : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblUserDataTable : global::System.Data.TypedTableBase<tblUserRow> {
            
            public tblUserDataTable() {
                this.TableName = "tblUser";
                // The key column alone is auto-numbered and non-null; the seven columns added
                // after it accept DBNull.
                global::System.Data.DataColumn columnlngPKUser = this.Columns.Add("lngPKUser", typeof(int));
                columnlngPKUser.AutoIncrement = true;
                columnlngPKUser.AutoIncrementSeed = -1;
                // A seed and step of -1 mean the first new user row gets key -1, the next -2, and
                // so on downward.
                columnlngPKUser.AutoIncrementStep = -1;
                columnlngPKUser.AllowDBNull = false;
                // As primary key the column is unique, so adding a row whose key is already
                // present throws ConstraintException. Rows.Find can then locate a user by key.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKUser };
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKCurrentSection", typeof(int));
                this.Columns.Add("lngFKEmployee", typeof(int));
                // A bool column, so the flag can be true, false or DBNull; only the first two can
                // be read through blnSupervisor without an exception.
                this.Columns.Add("blnSupervisor", typeof(bool));
                this.Columns.Add("strUserName", typeof(string));
                this.Columns.Add("strFirstName", typeof(string));
                this.Columns.Add("strLastName", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts the collection entry to the typed row; an index outside 0 to Count - 1 throws
            /// from the row collection.
            /// </summary>
            public tblUserRow this[int index] {
                get {
                    return ((tblUserRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The override of NewRowFromBuilder makes this cast hold. The new row stays detached
            /// until passed to Rows.Add.
            /// </summary>
            public tblUserRow NewtblUserRow() {
                return ((tblUserRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblUserRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblUserRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblUserRow : global::System.Data.DataRow {
            
            internal tblUserRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKUser {
                get {
                    // No DBNull guard because the key column disallows nulls.
                    return ((int)(this["lngPKUser"]));
                }
                set {
                    this["lngPKUser"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        // Unboxing DBNull.Value to int throws InvalidCastException. It is rethrown
                        // as a StrongTypingException naming lngFKCompany and tblUser.
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblUser\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngFKCurrentSection {
                get {
                    try {
                        // An unset current section throws here rather than reading as zero; check
                        // IsNull("lngFKCurrentSection") before reading when the value may be
                        // missing.
                        return ((int)(this["lngFKCurrentSection"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCurrentSection\' in table \'tblUser\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCurrentSection"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblUser\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public bool blnSupervisor {
                get {
                    try {
                        // An unset supervisor flag throws instead of reading as false. Code that
                        // wants false for a missing value must test IsNull("blnSupervisor") before
                        // reading.
                        return ((bool)(this["blnSupervisor"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSupervisor\' in table \'tblUser\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSupervisor"] = value;
                }
            }
            
            public string strUserName {
                get {
                    try {
                        // Casting DBNull.Value to string fails, so a missing user name raises
                        // StrongTypingException; an empty string is returned unchanged.
                        return ((string)(this["strUserName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strUserName\' in table \'tblUser\' is DBNull.", e);
                    }
                }
                set {
                    this["strUserName"] = value;
                }
            }
            
            public string strFirstName {
                get {
                    try {
                        // Same wrapping as strUserName: only a DBNull first name throws.
                        return ((string)(this["strFirstName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strFirstName\' in table \'tblUser\' is DBNull.", e);
                    }
                }
                set {
                    this["strFirstName"] = value;
                }
            }
            
            public string strLastName {
                get {
                    try {
                        // Same wrapping as strUserName: only a DBNull last name throws.
                        return ((string)(this["strLastName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strLastName\' in table \'tblUser\' is DBNull.", e);
                    }
                }
                set {
                    this["strLastName"] = value;
                }
            }
        }
    }
}
