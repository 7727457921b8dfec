/*
 * Defines a typed table of session records and its row class. The constructor adds seven columns,
 * and each row property reads or writes one of them by name. The overridden factory makes every
 * row a tblPortalUserSessionRow, which lets the indexer and NewtblPortalUserSessionRow cast
 * safely. Getters turn a failed cast, such as one on an unset DBNull column, into
 * StrongTypingException.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalUserSession : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalUserSessionDataTable : global::System.Data.TypedTableBase<tblPortalUserSessionRow> {
            
            /// <summary>
            /// Adds seven columns whose order sets their ordinals: three longs, one int and three
            /// strings. All allow DBNull and start as DBNull. No key or constraint is declared in
            /// this constructor, so duplicate session keys are not rejected here.
            /// </summary>
            public tblPortalUserSessionDataTable() {
                this.TableName = "tblPortalUserSession";
                this.Columns.Add("lngWPKPortalUserSession", typeof(long));
                this.Columns.Add("lngWFKPortalUser", typeof(long));
                this.Columns.Add("lngWFKPortalRegistration", typeof(long));
                this.Columns.Add("strEmailAddress", typeof(string));
                this.Columns.Add("lngenmStatus", typeof(int));
                this.Columns.Add("strSessionToken", typeof(string));
                this.Columns.Add("strRefreshToken", typeof(string));
            }
            
            /// <summary>
            /// Reflects the rows in the table's collection only, so rows from
            /// NewtblPortalUserSessionRow that were never added are not counted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// An index outside 0 to Count - 1 fails in the row collection before the typed cast.
            /// </summary>
            public tblPortalUserSessionRow this[int index] {
                get {
                    return ((tblPortalUserSessionRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row with every column DBNull. The caller sets the values and then
            /// calls Rows.Add, and reading a property before its value is set throws
            /// StrongTypingException.
            /// </summary>
            public tblPortalUserSessionRow NewtblPortalUserSessionRow() {
                return ((tblPortalUserSessionRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalUserSessionRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalUserSessionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalUserSessionRow : global::System.Data.DataRow {
            
            internal tblPortalUserSessionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Unboxes the long key column, and an unset key surfaces as StrongTypingException.
            /// </summary>
            public long lngWPKPortalUserSession {
                get {
                    try {
                        return ((long)(this["lngWPKPortalUserSession"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPortalUserSession\' in table \'tblPortalUserSession\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKPortalUserSession"] = value;
                }
            }
            
            public long lngWFKPortalUser {
                get {
                    try {
                        return ((long)(this["lngWFKPortalUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalUser\' in table \'tblPortalUserSession\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalUser"] = value;
                }
            }
            
            public long lngWFKPortalRegistration {
                get {
                    try {
                        return ((long)(this["lngWFKPortalRegistration"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalRegistration\' in table \'tblPortalUserSession\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalRegistration"] = value;
                }
            }
            
            public string strEmailAddress {
                get {
                    try {
                        return ((string)(this["strEmailAddress"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEmailAddress\' in table \'tblPortalUserSession\' is DBNull.", e);
                    }
                }
                set {
                    this["strEmailAddress"] = value;
                }
            }
            
            /// <summary>
            /// The column is int and unboxing needs that exact type. A row whose status was never
            /// set throws StrongTypingException here instead of returning 0.
            /// </summary>
            public int lngenmStatus {
                get {
                    try {
                        return ((int)(this["lngenmStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmStatus\' in table \'tblPortalUserSession\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmStatus"] = value;
                }
            }
            
            public string strSessionToken {
                get {
                    try {
                        return ((string)(this["strSessionToken"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSessionToken\' in table \'tblPortalUserSession\' is DBNull.", e);
                    }
                }
                set {
                    this["strSessionToken"] = value;
                }
            }
            
            /// <summary>
            /// A string column left at DBNull fails the string cast, so the caller gets
            /// StrongTypingException, not null.
            /// </summary>
            public string strRefreshToken {
                get {
                    try {
                        return ((string)(this["strRefreshToken"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strRefreshToken\' in table \'tblPortalUserSession\' is DBNull.", e);
                    }
                }
                // Writes through the row indexer, which checks the value against the column's
                // string type.
                set {
                    this["strRefreshToken"] = value;
                }
            }
        }
    }
}
