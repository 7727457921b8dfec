/*
 * Holds tblUserCompany rows in memory as a typed DataTable. Each row links an int lngFKCompany to
 * an int lngFKUser and carries six bool flags under an auto-increment int key. The table class
 * builds the schema in its constructor and uses NewRowFromBuilder to make each row it creates a
 * tblUserCompanyRow, which is what lets the indexer and NewtblUserCompanyRow cast without failing.
 * Row properties read and write columns by name and turn a DBNull read into a
 * StrongTypingException. A new row must be filled and then added to Rows before Count or the
 * indexer see it.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstUserCompany : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblUserCompanyDataTable : global::System.Data.TypedTableBase<tblUserCompanyRow> {
            
            public tblUserCompanyDataTable() {
                this.TableName = "tblUserCompany";
                // The key column is the only one set to refuse DBNull. The other eight columns
                // keep the default of allowing it, which is why their getters need the DBNull
                // guard below.
                global::System.Data.DataColumn columnlngPKUserCompany = this.Columns.Add("lngPKUserCompany", typeof(int));
                columnlngPKUserCompany.AutoIncrement = true;
                // Seed -1 and step -1 make rows created in memory count down: the first gets -1,
                // the next -2, then -3. Keys made this way stay negative and apart from any zero
                // or positive key loaded into the table.
                columnlngPKUserCompany.AutoIncrementSeed = -1;
                columnlngPKUserCompany.AutoIncrementStep = -1;
                columnlngPKUserCompany.AllowDBNull = false;
                // Setting PrimaryKey puts a unique constraint on lngPKUserCompany, so adding a
                // second row with the same key throws ConstraintException. It also lets Rows.Find
                // look a row up by this key.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKUserCompany };
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKUser", typeof(int));
                this.Columns.Add("blnCompanyEdit", typeof(bool));
                this.Columns.Add("blnCompanyView", typeof(bool));
                this.Columns.Add("blnEmployeeBackProcess", typeof(bool));
                this.Columns.Add("blnEmployeeDelete", typeof(bool));
                this.Columns.Add("blnEmployeeEdit", typeof(bool));
                this.Columns.Add("blnEmployeeView", typeof(bool));
            }
            
            /// <summary>
            /// Counts only rows held in Rows. A row from NewtblUserCompanyRow is not counted until
            /// it is added, while a deleted row is still counted until its changes are accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast succeeds because NewRowFromBuilder makes each row of this table a
            /// tblUserCompanyRow. An index outside 0 to Count-1 throws from Rows.
            /// </summary>
            public tblUserCompanyRow this[int index] {
                get {
                    return ((tblUserCompanyRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row that carries this table's columns, with every non-key field
            /// still DBNull. Set its fields, then pass it to Rows.Add, or it never shows up in
            /// Count or the indexer.
            /// </summary>
            public tblUserCompanyRow NewtblUserCompanyRow() {
                return ((tblUserCompanyRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base DataTable calls this whenever it creates a row, whether through NewRow or
            /// while loading data. Overriding it is what gives each row the typed properties below.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblUserCompanyRow(builder);
            }
            
            /// <summary>
            /// Tells the base class which row type to use when it builds arrays of rows, which
            /// keeps those arrays consistent with NewRowFromBuilder.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblUserCompanyRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblUserCompanyRow : global::System.Data.DataRow {
            
            internal tblUserCompanyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Has no DBNull guard because the column refuses DBNull and auto-increments, so a row
            /// made by this table has a key to read.
            /// </summary>
            public int lngPKUserCompany {
                get {
                    return ((int)(this["lngPKUserCompany"]));
                }
                set {
                    this["lngPKUserCompany"] = value;
                }
            }
            
            /// <summary>
            /// Unboxes the stored object as int. If the field holds DBNull, the cast throws
            /// InvalidCastException, which is rethrown as StrongTypingException with the original
            /// kept as the inner exception. Every getter below follows the same pattern.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblUserCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngFKUser {
                get {
                    try {
                        return ((int)(this["lngFKUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblUserCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKUser"] = value;
                }
            }
            
            /// <summary>
            /// DBNull is not read as false here: the getter throws StrongTypingException instead. A
            /// new row whose flag was never set therefore cannot be read through this property
            /// until a value is assigned.
            /// </summary>
            public bool blnCompanyEdit {
                get {
                    try {
                        return ((bool)(this["blnCompanyEdit"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnCompanyEdit\' in table \'tblUserCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnCompanyEdit"] = value;
                }
            }
            
            public bool blnCompanyView {
                get {
                    try {
                        return ((bool)(this["blnCompanyView"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnCompanyView\' in table \'tblUserCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnCompanyView"] = value;
                }
            }
            
            public bool blnEmployeeBackProcess {
                get {
                    try {
                        return ((bool)(this["blnEmployeeBackProcess"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmployeeBackProcess\' in table \'tblUserCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmployeeBackProcess"] = value;
                }
            }
            
            public bool blnEmployeeDelete {
                get {
                    try {
                        return ((bool)(this["blnEmployeeDelete"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmployeeDelete\' in table \'tblUserCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmployeeDelete"] = value;
                }
            }
            
            public bool blnEmployeeEdit {
                get {
                    try {
                        return ((bool)(this["blnEmployeeEdit"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmployeeEdit\' in table \'tblUserCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmployeeEdit"] = value;
                }
            }
            
            public bool blnEmployeeView {
                get {
                    try {
                        return ((bool)(this["blnEmployeeView"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmployeeView\' in table \'tblUserCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmployeeView"] = value;
                }
            }
        }
    }
}
