/*
 * Holds a typed in-memory table of change records. Each row carries a table name, a field name, a
 * data type name, and old and new values as text. It also holds two long keys, three integer state
 * codes, a creation time and a creating user name. The constructor fixes thirteen columns, with an
 * auto-numbered negative primary key. The row-factory override makes every row a tblTempUpdateRow.
 * Each typed getter casts its cell and turns a DBNull read into a StrongTypingException naming the
 * column. Setters write straight into the cell by column name.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstTempUpdate : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblTempUpdateDataTable : global::System.Data.TypedTableBase<tblTempUpdateRow> {
            
            public tblTempUpdateDataTable() {
                this.TableName = "tblTempUpdate";
                // Of the thirteen columns, only this one is non-null and auto-numbered; the other
                // twelve, added after the primary key, allow DBNull.
                global::System.Data.DataColumn columnlngPKTempUpdate = this.Columns.Add("lngPKTempUpdate", typeof(int));
                columnlngPKTempUpdate.AutoIncrement = true;
                columnlngPKTempUpdate.AutoIncrementSeed = -1;
                // A seed and step of -1 give new rows keys of -1, -2, -3 and so on, so locally
                // created keys stay negative.
                columnlngPKTempUpdate.AutoIncrementStep = -1;
                columnlngPKTempUpdate.AllowDBNull = false;
                // The primary key makes this column unique, so adding a row whose key already
                // exists throws ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKTempUpdate };
                // The two web key columns are Int64 while the row key is Int32. A DataColumn
                // stores values as its own type, so the (long) unboxing in the getters matches
                // what is stored.
                this.Columns.Add("lngWFKTempUpdate", typeof(long));
                this.Columns.Add("strTableName", typeof(string));
                this.Columns.Add("strFieldName", typeof(string));
                // strDataType is just another string. The table does no parsing or checking
                // between it and strOldValue or strNewValue, which stay as text.
                this.Columns.Add("strDataType", typeof(string));
                this.Columns.Add("strOldValue", typeof(string));
                this.Columns.Add("strNewValue", typeof(string));
                this.Columns.Add("lngWPKWebPrimaryKey", typeof(long));
                // These three state columns are plain integers; the table enforces no range or
                // mapping on them.
                this.Columns.Add("lngenmUpdateState", typeof(int));
                this.Columns.Add("lngenmProcessState", typeof(int));
                this.Columns.Add("lngenmRowState", typeof(int));
                // A row added without a creation time keeps DBNull here. Reading dtmCreated then
                // throws rather than returning DateTime.MinValue.
                this.Columns.Add("dtmCreated", typeof(global::System.DateTime));
                this.Columns.Add("strCreatedByUser", typeof(string));
            }
            
            /// <summary>
            /// Rows.Count includes rows marked Deleted until AcceptChanges removes them, so this
            /// count can exceed the number of live records.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Reading a column of a row in the Deleted state through these properties throws
            /// DeletedRowInaccessibleException.
            /// </summary>
            public tblTempUpdateRow this[int index] {
                get {
                    return ((tblTempUpdateRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Goes through NewRowFromBuilder, so the cast holds; the row is detached until passed
            /// to Rows.Add.
            /// </summary>
            public tblTempUpdateRow NewtblTempUpdateRow() {
                return ((tblTempUpdateRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblTempUpdateRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblTempUpdateRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblTempUpdateRow : global::System.Data.DataRow {
            
            internal tblTempUpdateRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKTempUpdate {
                get {
                    // No try/catch here because AllowDBNull is false on this column.
                    return ((int)(this["lngPKTempUpdate"]));
                }
                set {
                    this["lngPKTempUpdate"] = value;
                }
            }
            
            public long lngWFKTempUpdate {
                get {
                    try {
                        // A DBNull cell fails the long unboxing with InvalidCastException. It is
                        // rethrown as a StrongTypingException carrying the original as its inner
                        // exception.
                        return ((long)(this["lngWFKTempUpdate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKTempUpdate\' in table \'tblTempUpdate\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKTempUpdate"] = value;
                }
            }
            
            public string strTableName {
                get {
                    try {
                        // Casting DBNull.Value to string throws, so an unset table name raises
                        // StrongTypingException, while an empty string is returned as-is.
                        return ((string)(this["strTableName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strTableName\' in table \'tblTempUpdate\' is DBNull.", e);
                    }
                }
                set {
                    this["strTableName"] = value;
                }
            }
            
            public string strFieldName {
                get {
                    try {
                        return ((string)(this["strFieldName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strFieldName\' in table \'tblTempUpdate\' is DBNull.", e);
                    }
                }
                set {
                    this["strFieldName"] = value;
                }
            }
            
            public string strDataType {
                get {
                    try {
                        return ((string)(this["strDataType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strDataType\' in table \'tblTempUpdate\' is DBNull.", e);
                    }
                }
                set {
                    this["strDataType"] = value;
                }
            }
            
            public string strOldValue {
                get {
                    try {
                        // The old value comes back exactly as stored text; no conversion by
                        // strDataType happens here.
                        return ((string)(this["strOldValue"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strOldValue\' in table \'tblTempUpdate\' is DBNull.", e);
                    }
                }
                set {
                    this["strOldValue"] = value;
                }
            }
            
            public string strNewValue {
                get {
                    try {
                        return ((string)(this["strNewValue"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNewValue\' in table \'tblTempUpdate\' is DBNull.", e);
                    }
                }
                set {
                    this["strNewValue"] = value;
                }
            }
            
            public long lngWPKWebPrimaryKey {
                get {
                    try {
                        // Same DBNull-to-StrongTypingException wrapping as lngWFKTempUpdate,
                        // applied to the second long key.
                        return ((long)(this["lngWPKWebPrimaryKey"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKWebPrimaryKey\' in table \'tblTempUpdate\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKWebPrimaryKey"] = value;
                }
            }
            
            public int lngenmUpdateState {
                get {
                    try {
                        // The state code is returned as a raw int; an unset cell throws instead of
                        // reading as zero.
                        return ((int)(this["lngenmUpdateState"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmUpdateState\' in table \'tblTempUpdate\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmUpdateState"] = value;
                }
            }
            
            public int lngenmProcessState {
                get {
                    try {
                        return ((int)(this["lngenmProcessState"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmProcessState\' in table \'tblTempUpdate\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmProcessState"] = value;
                }
            }
            
            public int lngenmRowState {
                get {
                    try {
                        return ((int)(this["lngenmRowState"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmRowState\' in table \'tblTempUpdate\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmRowState"] = value;
                }
            }
            
            public global::System.DateTime dtmCreated {
                get {
                    try {
                        // Unboxing DBNull to DateTime fails, so an unset creation time surfaces as
                        // StrongTypingException; callers can test IsNull("dtmCreated") first.
                        return ((global::System.DateTime)(this["dtmCreated"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmCreated\' in table \'tblTempUpdate\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmCreated"] = value;
                }
            }
            
            public string strCreatedByUser {
                get {
                    try {
                        // An unset user name throws here rather than returning null.
                        return ((string)(this["strCreatedByUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCreatedByUser\' in table \'tblTempUpdate\' is DBNull.", e);
                    }
                }
                set {
                    this["strCreatedByUser"] = value;
                }
            }
        }
    }
}
