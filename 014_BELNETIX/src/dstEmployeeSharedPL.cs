/*
 * Defines the table tblEmployeeSharedPL inside the dstEmployeeSharedPL DataSet, together with a
 * typed row class that maps each column to an int or DateTime property. The constructor builds a
 * non-null, auto-numbered key plus five nullable columns. NewRowFromBuilder and GetRowType tell
 * the DataTable base class to build and report tblEmployeeSharedPLRow, so the indexer and
 * NewtblEmployeeSharedPLRow can cast what Rows and NewRow return. Every non-key getter turns a
 * DBNull into a StrongTypingException, so callers check IsNull before reading columns that may be
 * empty.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstEmployeeSharedPL : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblEmployeeSharedPLDataTable : global::System.Data.TypedTableBase<tblEmployeeSharedPLRow> {
            
            /// <summary>
            /// The key takes -1, -2, -3 and so on as rows are created, rejects nulls and must be
            /// unique once PrimaryKey is set. The other five columns (three int, two DateTime) keep
            /// the defaults, so a new row holds DBNull in each until set. No constraint links
            /// dtmLeaveStartDate to dtmLeaveStopDate, so either can be set alone, and in any order.
            /// </summary>
            public tblEmployeeSharedPLDataTable() {
                this.TableName = "tblEmployeeSharedPL";
                global::System.Data.DataColumn columnlngPKEmployeeSharedPL = this.Columns.Add("lngPKEmployeeSharedPL", typeof(int));
                columnlngPKEmployeeSharedPL.AutoIncrement = true;
                columnlngPKEmployeeSharedPL.AutoIncrementSeed = -1;
                columnlngPKEmployeeSharedPL.AutoIncrementStep = -1;
                columnlngPKEmployeeSharedPL.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKEmployeeSharedPL };
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKPartnerDetails", typeof(int));
                this.Columns.Add("lngFKRTILog", typeof(int));
                this.Columns.Add("dtmLeaveStartDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmLeaveStopDate", typeof(global::System.DateTime));
            }
            
            /// <summary>
            /// Rows marked deleted remain in Rows until AcceptChanges, so they are included in this
            /// count.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast cannot fail, because every row in this table is built by NewRowFromBuilder.
            /// An index outside 0 to Count - 1 throws from Rows.
            /// </summary>
            public tblEmployeeSharedPLRow this[int index] {
                get {
                    return ((tblEmployeeSharedPLRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row is detached until passed to Rows.Add. Until then, the key uniqueness check
            /// does not apply to it.
            /// </summary>
            public tblEmployeeSharedPLRow NewtblEmployeeSharedPLRow() {
                return ((tblEmployeeSharedPLRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblEmployeeSharedPLRow(builder);
            }
            
            /// <summary>
            /// Must name the same class that NewRowFromBuilder creates, because the base class uses
            /// it when it needs the row type.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblEmployeeSharedPLRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblEmployeeSharedPLRow : global::System.Data.DataRow {
            
            internal tblEmployeeSharedPLRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No try/catch is needed here, since the column rejects nulls and auto-numbering fills
            /// it for each new row. Setting a value already used by another row in the table throws
            /// ConstraintException.
            /// </summary>
            public int lngPKEmployeeSharedPL {
                get {
                    return ((int)(this["lngPKEmployeeSharedPL"]));
                }
                set {
                    this["lngPKEmployeeSharedPL"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblEmployeeSharedPL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngFKPartnerDetails {
                get {
                    try {
                        // As in every nullable getter here, DBNull fails the cast and is reported
                        // as a StrongTypingException with the InvalidCastException inside.
                        return ((int)(this["lngFKPartnerDetails"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPartnerDetails\' in table \'tblEmployeeSharedPL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPartnerDetails"] = value;
                }
            }
            
            public int lngFKRTILog {
                get {
                    try {
                        return ((int)(this["lngFKRTILog"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKRTILog\' in table \'tblEmployeeSharedPL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKRTILog"] = value;
                }
            }
            
            public global::System.DateTime dtmLeaveStartDate {
                get {
                    try {
                        // Unboxing DBNull.Value to DateTime throws InvalidCastException, which
                        // becomes a StrongTypingException. An unset start date therefore cannot be
                        // read as DateTime.MinValue.
                        return ((global::System.DateTime)(this["dtmLeaveStartDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmLeaveStartDate\' in table \'tblEmployeeSharedPL\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmLeaveStartDate"] = value;
                }
            }
            
            public global::System.DateTime dtmLeaveStopDate {
                get {
                    try {
                        // Behaves like dtmLeaveStartDate: a missing stop date throws rather than
                        // returning a default, so test IsNull("dtmLeaveStopDate") first.
                        return ((global::System.DateTime)(this["dtmLeaveStopDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmLeaveStopDate\' in table \'tblEmployeeSharedPL\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmLeaveStopDate"] = value;
                }
            }
        }
    }
}
