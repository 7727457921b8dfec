/*
 * Holds an in-memory table of per-user permission flags: one auto-numbered integer key and
 * thirteen boolean columns, plus a row class that exposes each column as a typed property. The
 * table constructor builds the schema and the key. NewRow goes through the NewRowFromBuilder
 * override, so every row is a tblDefaultUserManagementRow, and the indexer and
 * NewtblDefaultUserManagementRow can cast to it safely. Reading a flag that holds DBNull turns the
 * underlying InvalidCastException into a StrongTypingException that names the column and table.
 * Callers that can meet unset flags therefore need to test the row with IsNull first.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstDefaultUserManagement : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblDefaultUserManagementDataTable : global::System.Data.TypedTableBase<tblDefaultUserManagementRow> {
            
            /// <summary>
            /// The order in which columns are added here is also the order of each row's ItemArray,
            /// so any code that reads ItemArray by position depends on this sequence.
            /// </summary>
            public tblDefaultUserManagementDataTable() {
                this.TableName = "tblDefaultUserManagement";
                // With seed and step both -1, the key counts downward, so rows created in memory
                // get -1, -2, -3 and so on. The column cannot hold DBNull.
                global::System.Data.DataColumn columnlngPKDefaultUserManagement = this.Columns.Add("lngPKDefaultUserManagement", typeof(int));
                columnlngPKDefaultUserManagement.AutoIncrement = true;
                columnlngPKDefaultUserManagement.AutoIncrementSeed = -1;
                columnlngPKDefaultUserManagement.AutoIncrementStep = -1;
                columnlngPKDefaultUserManagement.AllowDBNull = false;
                // Making this column the PrimaryKey also makes it unique, so adding a second row
                // with a key value already in use throws a ConstraintException. Rows.Find looks
                // rows up by this value.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKDefaultUserManagement };
                // The flag columns keep the default AllowDBNull of true and have no default value,
                // so a new row starts with DBNull in every flag until one is assigned.
                this.Columns.Add("blnChangeEmployee", typeof(bool));
                this.Columns.Add("blnDeleteEmployee", typeof(bool));
                this.Columns.Add("blnViewEmployee", typeof(bool));
                this.Columns.Add("blnBackProcessEmployee", typeof(bool));
                this.Columns.Add("blnChangeCompany", typeof(bool));
                this.Columns.Add("blnViewCompany", typeof(bool));
                this.Columns.Add("blnCreateCompanies", typeof(bool));
                this.Columns.Add("blnSupervisor", typeof(bool));
                this.Columns.Add("blnFBI", typeof(bool));
                this.Columns.Add("blnBackupAllowed", typeof(bool));
                this.Columns.Add("blnShowReportSelection", typeof(bool));
                this.Columns.Add("blnHideBulletinMsg", typeof(bool));
                this.Columns.Add("blnAllowPayrollMode", typeof(bool));
            }
            
            /// <summary>
            /// Counts every entry in the Rows collection, including rows marked Deleted that have
            /// not yet been accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Indexes by position in Rows, not by key value. An index outside 0 to Count - 1
            /// throws.
            /// </summary>
            public tblDefaultUserManagementRow this[int index] {
                get {
                    return ((tblDefaultUserManagementRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The returned row has this schema but is detached: it is not part of the table until
            /// it is passed to Rows.Add.
            /// </summary>
            public tblDefaultUserManagementRow NewtblDefaultUserManagementRow() {
                return ((tblDefaultUserManagementRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this override whenever it builds a row, which is why every row
            /// in this table has the typed row class.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblDefaultUserManagementRow(builder);
            }
            
            /// <summary>
            /// Reports the typed row class to the base table, which uses it when it creates arrays
            /// of rows.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblDefaultUserManagementRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblDefaultUserManagementRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so code outside the assembly gets rows only through the
            /// table, never by constructing them directly.
            /// </summary>
            internal tblDefaultUserManagementRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// This getter needs no DBNull guard because the key column forbids DBNull. Any value
            /// set here must stay unique within the table.
            /// </summary>
            public int lngPKDefaultUserManagement {
                get {
                    return ((int)(this["lngPKDefaultUserManagement"]));
                }
                set {
                    this["lngPKDefaultUserManagement"] = value;
                }
            }
            
            /// <summary>
            /// DBNull cannot be cast to bool, so reading blnChangeEmployee on a row where it was
            /// never set throws a StrongTypingException, with the cast error as its inner
            /// exception, instead of returning false.
            /// </summary>
            public bool blnChangeEmployee {
                get {
                    try {
                        return ((bool)(this["blnChangeEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnChangeEmployee\' in table \'tblDefaultUserManagement\' is DBNull.", e);
                    }
                }
                // Writes through the DataRow indexer, so changes are tracked. An Unchanged row
                // becomes Modified and keeps its original value until AcceptChanges or
                // RejectChanges is called.
                set {
                    this["blnChangeEmployee"] = value;
                }
            }
            
            /// <summary>
            /// Every flag property repeats this pattern. A new column needs both its Columns.Add
            /// call and a matching property, with the same name string in each, because lookups are
            /// by name and a misspelled name throws ArgumentException at run time.
            /// </summary>
            public bool blnDeleteEmployee {
                get {
                    try {
                        return ((bool)(this["blnDeleteEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnDeleteEmployee\' in table \'tblDefaultUserManagement\' is DBNull.", e);
                    }
                }
                // The setter takes a bool, so this property cannot reset a flag to DBNull. Doing
                // that needs the row's string indexer with DBNull.Value.
                set {
                    this["blnDeleteEmployee"] = value;
                }
            }
            
            public bool blnViewEmployee {
                get {
                    try {
                        return ((bool)(this["blnViewEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnViewEmployee\' in table \'tblDefaultUserManagement\' is DBNull.", e);
                    }
                }
                set {
                    this["blnViewEmployee"] = value;
                }
            }
            
            /// <summary>
            /// The column is typed bool, so it stores either a bool or DBNull. The catch below is
            /// therefore reached only for DBNull, which is the case its message describes.
            /// </summary>
            public bool blnBackProcessEmployee {
                get {
                    try {
                        return ((bool)(this["blnBackProcessEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnBackProcessEmployee\' in table \'tblDefaultUserManagement\' is DBNull.", e);
                    }
                }
                set {
                    this["blnBackProcessEmployee"] = value;
                }
            }
            
            public bool blnChangeCompany {
                get {
                    try {
                        return ((bool)(this["blnChangeCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnChangeCompany\' in table \'tblDefaultUserManagement\' is DBNull.", e);
                    }
                }
                set {
                    this["blnChangeCompany"] = value;
                }
            }
            
            public bool blnViewCompany {
                get {
                    try {
                        return ((bool)(this["blnViewCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnViewCompany\' in table \'tblDefaultUserManagement\' is DBNull.", e);
                    }
                }
                set {
                    this["blnViewCompany"] = value;
                }
            }
            
            public bool blnCreateCompanies {
                get {
                    try {
                        return ((bool)(this["blnCreateCompanies"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnCreateCompanies\' in table \'tblDefaultUserManagement\' is DBNull.", e);
                    }
                }
                set {
                    this["blnCreateCompanies"] = value;
                }
            }
            
            public bool blnSupervisor {
                get {
                    try {
                        return ((bool)(this["blnSupervisor"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSupervisor\' in table \'tblDefaultUserManagement\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSupervisor"] = value;
                }
            }
            
            public bool blnFBI {
                get {
                    try {
                        return ((bool)(this["blnFBI"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnFBI\' in table \'tblDefaultUserManagement\' is DBNull.", e);
                    }
                }
                set {
                    this["blnFBI"] = value;
                }
            }
            
            public bool blnBackupAllowed {
                get {
                    try {
                        return ((bool)(this["blnBackupAllowed"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnBackupAllowed\' in table \'tblDefaultUserManagement\' is DBNull.", e);
                    }
                }
                set {
                    this["blnBackupAllowed"] = value;
                }
            }
            
            public bool blnShowReportSelection {
                get {
                    try {
                        return ((bool)(this["blnShowReportSelection"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnShowReportSelection\' in table \'tblDefaultUserManagement\' is DBNull.", e);
                    }
                }
                set {
                    this["blnShowReportSelection"] = value;
                }
            }
            
            /// <summary>
            /// On a fresh row from NewtblDefaultUserManagementRow, reading this or any other flag
            /// throws until a value has been assigned, because the flag columns have no default.
            /// </summary>
            public bool blnHideBulletinMsg {
                get {
                    try {
                        return ((bool)(this["blnHideBulletinMsg"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnHideBulletinMsg\' in table \'tblDefaultUserManagement\' is DBNull.", e);
                    }
                }
                set {
                    this["blnHideBulletinMsg"] = value;
                }
            }
            
            /// <summary>
            /// This is the last column added in the constructor. It follows the same rule as the
            /// other flags: a stored bool comes back as is, and DBNull leads to
            /// StrongTypingException.
            /// </summary>
            public bool blnAllowPayrollMode {
                get {
                    try {
                        return ((bool)(this["blnAllowPayrollMode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnAllowPayrollMode\' in table \'tblDefaultUserManagement\' is DBNull.", e);
                    }
                }
                set {
                    this["blnAllowPayrollMode"] = value;
                }
            }
        }
    }
}
