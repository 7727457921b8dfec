/*
 * Keeps an in-memory table of dated records for one integer-keyed entity, with an absence-type
 * code and four double amounts, using typed access built on the standard DataSet classes. The
 * nested table defines all columns in its constructor. Only the key is non-nullable; the rest
 * start as DBNull in a new row. The table's row-factory override makes every row a
 * tblEmployeeHolidayRow, which the indexer and NewtblEmployeeHolidayRow depend on for their casts.
 * Typed getters for the nullable columns turn a DBNull read into StrongTypingException, so callers
 * must check IsNull before reading any column they have not set.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstEmployeeHoliday : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblEmployeeHolidayDataTable : global::System.Data.TypedTableBase<tblEmployeeHolidayRow> {
            
            public tblEmployeeHolidayDataTable() {
                this.TableName = "tblEmployeeHoliday";
                // Seed -1 and step -1 mean the first new row gets key -1, the next -2, and so on,
                // which keeps locally created keys negative.
                global::System.Data.DataColumn columnlngPKEmployeeHoliday = this.Columns.Add("lngPKEmployeeHoliday", typeof(int));
                columnlngPKEmployeeHoliday.AutoIncrement = true;
                columnlngPKEmployeeHoliday.AutoIncrementSeed = -1;
                columnlngPKEmployeeHoliday.AutoIncrementStep = -1;
                columnlngPKEmployeeHoliday.AllowDBNull = false;
                // As the primary key, this column rejects duplicates: adding a row whose key is
                // already present throws ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKEmployeeHoliday };
                // These columns are added with default settings, so they accept DBNull and a newly
                // created row holds DBNull in each of them until it is assigned.
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngenmAbsenceType", typeof(int));
                this.Columns.Add("dtmStartDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmEndDate", typeof(global::System.DateTime));
                this.Columns.Add("dblHolidayTaken", typeof(double));
                this.Columns.Add("dblHolidayHoursTaken", typeof(double));
                this.Columns.Add("dblHolidayPayCreditsTaken", typeof(double));
                this.Columns.Add("dblActualHolidayPayCreditsTaken", typeof(double));
            }
            
            /// <summary>
            /// This equals Rows.Count, so rows marked Deleted still count until AcceptChanges
            /// removes them from the collection.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Valid indexes run from 0 to Count - 1. An index outside that range makes the Rows
            /// collection throw IndexOutOfRangeException.
            /// </summary>
            public tblEmployeeHolidayRow this[int index] {
                get {
                    return ((tblEmployeeHolidayRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The returned row is detached. It does not appear in Count or the indexer until the
            /// caller passes it to Rows.Add.
            /// </summary>
            public tblEmployeeHolidayRow NewtblEmployeeHolidayRow() {
                return ((tblEmployeeHolidayRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this whenever it creates a row. Returning the typed class here
            /// keeps every cast to tblEmployeeHolidayRow from failing.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblEmployeeHolidayRow(builder);
            }
            
            /// <summary>
            /// This reports the typed row class to the base DataTable, which uses it when it builds
            /// row arrays, so those arrays hold tblEmployeeHolidayRow instances.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblEmployeeHolidayRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblEmployeeHolidayRow : global::System.Data.DataRow {
            
            internal tblEmployeeHolidayRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The getter has no DBNull handling because the key column has AllowDBNull false.
            /// Setting a value already used by another row in the table throws ConstraintException.
            /// </summary>
            public int lngPKEmployeeHoliday {
                get {
                    return ((int)(this["lngPKEmployeeHoliday"]));
                }
                set {
                    this["lngPKEmployeeHoliday"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // Reading this while it is DBNull fails the int cast, and the catch below
                        // rethrows it as StrongTypingException.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblEmployeeHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngenmAbsenceType {
                get {
                    try {
                        // The code is held as a raw int, and no range or allowed-value check is
                        // made here, so any integer is stored as given.
                        return ((int)(this["lngenmAbsenceType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmAbsenceType\' in table \'tblEmployeeHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmAbsenceType"] = value;
                }
            }
            
            public global::System.DateTime dtmStartDate {
                get {
                    try {
                        // Casting DBNull to DateTime throws InvalidCastException, which becomes
                        // StrongTypingException. An unset date never reads as a default DateTime.
                        return ((global::System.DateTime)(this["dtmStartDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmStartDate\' in table \'tblEmployeeHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmStartDate"] = value;
                }
            }
            
            public global::System.DateTime dtmEndDate {
                get {
                    try {
                        // Each date is assigned on its own, so a row can have dtmStartDate set
                        // while this column is still DBNull, and reading it then throws.
                        return ((global::System.DateTime)(this["dtmEndDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmEndDate\' in table \'tblEmployeeHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmEndDate"] = value;
                }
            }
            
            public double dblHolidayTaken {
                get {
                    try {
                        // An unset amount does not read as 0: it throws StrongTypingException. A
                        // loop summing this column over Rows stops at the first row left DBNull
                        // unless it checks IsNull first.
                        return ((double)(this["dblHolidayTaken"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblHolidayTaken\' in table \'tblEmployeeHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["dblHolidayTaken"] = value;
                }
            }
            
            public double dblHolidayHoursTaken {
                get {
                    try {
                        // The same DBNull rule applies, and the value is independent of
                        // dblHolidayTaken: setting one does not set the other.
                        return ((double)(this["dblHolidayHoursTaken"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblHolidayHoursTaken\' in table \'tblEmployeeHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["dblHolidayHoursTaken"] = value;
                }
            }
            
            public double dblHolidayPayCreditsTaken {
                get {
                    try {
                        // Stored as a double with no rounding here, so the value written is the
                        // value read back.
                        return ((double)(this["dblHolidayPayCreditsTaken"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblHolidayPayCreditsTaken\' in table \'tblEmployeeHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["dblHolidayPayCreditsTaken"] = value;
                }
            }
            
            public double dblActualHolidayPayCreditsTaken {
                get {
                    try {
                        // The last typed column follows the same DBNull rule. Each row's four
                        // double amounts are assigned and checked one by one.
                        return ((double)(this["dblActualHolidayPayCreditsTaken"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblActualHolidayPayCreditsTaken\' in table \'tblEmployeeHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["dblActualHolidayPayCreditsTaken"] = value;
                }
            }
        }
    }
}
