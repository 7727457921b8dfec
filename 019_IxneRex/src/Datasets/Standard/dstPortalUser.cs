/*
 * Defines a typed table of user records and a row class that exposes each column as a typed
 * property. The constructor sets the thirteen columns that the row properties name, and the
 * overridden row factory makes every row a tblPortalUserRow for the indexer and
 * NewtblPortalUserRow to cast. Each getter unboxes or casts the stored value, and a failed cast
 * becomes StrongTypingException. Each setter stores its value through the base row indexer
 * unchanged.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalUser : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalUserDataTable : global::System.Data.TypedTableBase<tblPortalUserRow> {
            
            /// <summary>
            /// Adds thirteen columns: longs, ints, a DateTime and strings. Each column allows
            /// DBNull and starts as DBNull in new rows. No key or constraint is added here, so the
            /// table itself does not reject duplicate lngWPKPortalUser or strEmailAddress values.
            /// </summary>
            public tblPortalUserDataTable() {
                this.TableName = "tblPortalUser";
                this.Columns.Add("lngWPKPortalUser", typeof(long));
                this.Columns.Add("dtmCreated", typeof(global::System.DateTime));
                this.Columns.Add("lngEmailConfirmed", typeof(int));
                this.Columns.Add("lngenmContactType", typeof(int));
                this.Columns.Add("lngenmRole", typeof(int));
                this.Columns.Add("lngWFKPortalRegistration", typeof(long));
                this.Columns.Add("strEmailAddress", typeof(string));
                this.Columns.Add("strEmailConfirmationHash", typeof(string));
                this.Columns.Add("strForename", typeof(string));
                this.Columns.Add("strMobileNumber", typeof(string));
                this.Columns.Add("strPassword", typeof(string));
                this.Columns.Add("strSessionToken", typeof(string));
                this.Columns.Add("strSurname", typeof(string));
            }
            
            /// <summary>
            /// Counts only attached rows, because it reads the table's row collection.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast relies on NewRowFromBuilder having built every row. An out-of-range index
            /// fails in the row collection first.
            /// </summary>
            public tblPortalUserRow this[int index] {
                get {
                    return ((tblPortalUserRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Creates a detached row that has this table's columns, every one DBNull. It must be
            /// added through Rows.Add before Count or the indexer see it.
            /// </summary>
            public tblPortalUserRow NewtblPortalUserRow() {
                return ((tblPortalUserRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Every row the DataTable creates comes through here, which keeps the casts in this
            /// table's indexer and factory method valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalUserRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalUserRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalUserRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so rows are built only by the table's factory with a builder bound to this
            /// table.
            /// </summary>
            internal tblPortalUserRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Unboxes the long key column. Reading it on a row where it was never set gives
            /// StrongTypingException.
            /// </summary>
            public long lngWPKPortalUser {
                get {
                    try {
                        return ((long)(this["lngWPKPortalUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPortalUser\' in table \'tblPortalUser\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKPortalUser"] = value;
                }
            }
            
            /// <summary>
            /// DateTime is a value type, so an unset column holding DBNull cannot unbox and the
            /// catch turns the failure into StrongTypingException.
            /// </summary>
            public global::System.DateTime dtmCreated {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmCreated"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmCreated\' in table \'tblPortalUser\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmCreated"] = value;
                }
            }
            
            /// <summary>
            /// The column was added as int, and the unboxing cast needs that exact type, so the
            /// property and column types must change together.
            /// </summary>
            public int lngEmailConfirmed {
                get {
                    try {
                        return ((int)(this["lngEmailConfirmed"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngEmailConfirmed\' in table \'tblPortalUser\' is DBNull.", e);
                    }
                }
                set {
                    this["lngEmailConfirmed"] = value;
                }
            }
            
            public int lngenmContactType {
                get {
                    try {
                        return ((int)(this["lngenmContactType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmContactType\' in table \'tblPortalUser\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmContactType"] = value;
                }
            }
            
            public int lngenmRole {
                get {
                    try {
                        return ((int)(this["lngenmRole"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmRole\' in table \'tblPortalUser\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmRole"] = value;
                }
            }
            
            public long lngWFKPortalRegistration {
                get {
                    try {
                        return ((long)(this["lngWFKPortalRegistration"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalRegistration\' in table \'tblPortalUser\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalRegistration"] = value;
                }
            }
            
            /// <summary>
            /// A string column left unset holds DBNull. Casting DBNull to string throws instead of
            /// yielding null, so the caller gets StrongTypingException and never null or an empty
            /// string.
            /// </summary>
            public string strEmailAddress {
                get {
                    try {
                        return ((string)(this["strEmailAddress"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEmailAddress\' in table \'tblPortalUser\' is DBNull.", e);
                    }
                }
                set {
                    this["strEmailAddress"] = value;
                }
            }
            
            public string strEmailConfirmationHash {
                get {
                    try {
                        return ((string)(this["strEmailConfirmationHash"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEmailConfirmationHash\' in table \'tblPortalUser\' is DBNull.", e);
                    }
                }
                set {
                    this["strEmailConfirmationHash"] = value;
                }
            }
            
            public string strForename {
                get {
                    try {
                        return ((string)(this["strForename"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strForename\' in table \'tblPortalUser\' is DBNull.", e);
                    }
                }
                set {
                    this["strForename"] = value;
                }
            }
            
            public string strMobileNumber {
                get {
                    try {
                        return ((string)(this["strMobileNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strMobileNumber\' in table \'tblPortalUser\' is DBNull.", e);
                    }
                }
                set {
                    this["strMobileNumber"] = value;
                }
            }
            
            /// <summary>
            /// Reads the stored string as is, and this getter performs no transformation on it.
            /// </summary>
            public string strPassword {
                get {
                    try {
                        return ((string)(this["strPassword"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPassword\' in table \'tblPortalUser\' is DBNull.", e);
                    }
                }
                // Stores the given string through the row indexer without changing it, and the
                // getter returns it in the same form.
                set {
                    this["strPassword"] = value;
                }
            }
            
            /// <summary>
            /// Follows the same rule as the other string columns: an unset value throws
            /// StrongTypingException rather than returning null.
            /// </summary>
            public string strSessionToken {
                get {
                    try {
                        return ((string)(this["strSessionToken"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSessionToken\' in table \'tblPortalUser\' is DBNull.", e);
                    }
                }
                set {
                    this["strSessionToken"] = value;
                }
            }
            
            public string strSurname {
                get {
                    try {
                        return ((string)(this["strSurname"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSurname\' in table \'tblPortalUser\' is DBNull.", e);
                    }
                }
                // Writing on an attached, unchanged row can set its RowState to Modified, which
                // change-tracking code relies on.
                set {
                    this["strSurname"] = value;
                }
            }
        }
    }
}
