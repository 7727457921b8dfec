/*
 * Holds one in-memory table of per-row settings under an auto-numbered key: a nullable integer id,
 * two nullable flags and a nullable integer value, plus the typed row class that exposes them. The
 * constructor sets up the columns, and NewRowFromBuilder makes the base DataTable create typed
 * rows. Callers take a detached row from the factory method, set it and add it to Rows. A getter
 * on any column except the key throws StrongTypingException while its value is DBNull, so unset
 * flags do not read as false.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstCompanyExtension : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblCompanyExtensionDataTable : global::System.Data.TypedTableBase<tblCompanyExtensionRow> {
            
            public tblCompanyExtensionDataTable() {
                this.TableName = "tblCompanyExtension";
                global::System.Data.DataColumn columnlngPKCompanyExtension = this.Columns.Add("lngPKCompanyExtension", typeof(int));
                columnlngPKCompanyExtension.AutoIncrement = true;
                // Seed and step of -1 give -1 to the first new row and -2 to the second, so keys
                // made here stay negative.
                columnlngPKCompanyExtension.AutoIncrementSeed = -1;
                columnlngPKCompanyExtension.AutoIncrementStep = -1;
                columnlngPKCompanyExtension.AllowDBNull = false;
                // As primary key, the column is unique; adding a duplicate throws
                // ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKCompanyExtension };
                this.Columns.Add("lngFKCompany", typeof(int));
                // Both flags are nullable and start as DBNull, which gives each of them three
                // states: true, false or unset.
                this.Columns.Add("blnBACSListDates", typeof(bool));
                this.Columns.Add("blnShowRetainedHolidayPay", typeof(bool));
                // Nullable int column; a new row holds DBNull here until it is assigned.
                this.Columns.Add("lngCostings", typeof(int));
            }
            
            /// <summary>
            /// Rows marked Deleted but not yet accepted are included in this count.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Rows throws for any index outside 0 to Count-1.
            /// </summary>
            public tblCompanyExtensionRow this[int index] {
                get {
                    return ((tblCompanyExtensionRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row already has its next negative key but is detached until it is passed to
            /// Rows.Add.
            /// </summary>
            public tblCompanyExtensionRow NewtblCompanyExtensionRow() {
                return ((tblCompanyExtensionRow)(this.NewRow()));
            }
            
            /// <summary>
            /// NewRow relies on this override to produce the typed row.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblCompanyExtensionRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblCompanyExtensionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblCompanyExtensionRow : global::System.Data.DataRow {
            
            internal tblCompanyExtensionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// This getter has no catch because the key column refuses DBNull and auto-increment
            /// fills it.
            /// </summary>
            public int lngPKCompanyExtension {
                get {
                    return ((int)(this["lngPKCompanyExtension"]));
                }
                set {
                    this["lngPKCompanyExtension"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    // On DBNull the int cast throws InvalidCastException, which is rethrown as
                    // StrongTypingException with the column name and the original as the inner
                    // exception.
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblCompanyExtension\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public bool blnBACSListDates {
                get {
                    // An unset flag throws here instead of returning false; check the base row for
                    // DBNull first when the flag may be unset.
                    try {
                        return ((bool)(this["blnBACSListDates"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnBACSListDates\' in table \'tblCompanyExtension\' is DBNull.", e);
                    }
                }
                set {
                    this["blnBACSListDates"] = value;
                }
            }
            
            public bool blnShowRetainedHolidayPay {
                get {
                    // Same three-state flag as blnBACSListDates, with the same throw on DBNull.
                    try {
                        return ((bool)(this["blnShowRetainedHolidayPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnShowRetainedHolidayPay\' in table \'tblCompanyExtension\' is DBNull.", e);
                    }
                }
                set {
                    this["blnShowRetainedHolidayPay"] = value;
                }
            }
            
            public int lngCostings {
                get {
                    try {
                        // Returns the stored int; no range of values is enforced anywhere in this
                        // table.
                        return ((int)(this["lngCostings"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngCostings\' in table \'tblCompanyExtension\' is DBNull.", e);
                    }
                }
                // Any int is accepted; clearing the column requires DBNull.Value through the base
                // DataRow indexer.
                set {
                    this["lngCostings"] = value;
                }
            }
        }
    }
}
