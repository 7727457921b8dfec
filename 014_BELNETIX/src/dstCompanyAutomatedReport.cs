/*
 * Holds one in-memory table with an auto-numbered key, four nullable integer columns and two
 * nullable boolean columns, together with the typed row class over it. The table defines its
 * columns in its constructor and, through NewRowFromBuilder, makes the base DataTable create typed
 * rows. Row properties cast the stored object to int or bool by column name. For any column other
 * than the key, a DBNull value makes the getter throw StrongTypingException instead of returning a
 * default such as 0 or false.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstCompanyAutomatedReport : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblCompanyAutomatedReportDataTable : global::System.Data.TypedTableBase<tblCompanyAutomatedReportRow> {
            
            public tblCompanyAutomatedReportDataTable() {
                this.TableName = "tblCompanyAutomatedReport";
                global::System.Data.DataColumn columnlngPKCompanyAutomatedReport = this.Columns.Add("lngPKCompanyAutomatedReport", typeof(int));
                // With a seed of -1 and a step of -1, the first new row gets -1, the second -2,
                // and so on; keys made here never reach zero.
                columnlngPKCompanyAutomatedReport.AutoIncrement = true;
                columnlngPKCompanyAutomatedReport.AutoIncrementSeed = -1;
                columnlngPKCompanyAutomatedReport.AutoIncrementStep = -1;
                columnlngPKCompanyAutomatedReport.AllowDBNull = false;
                // As the primary key, the column must be unique; a repeated value throws
                // ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKCompanyAutomatedReport };
                // These columns are nullable by default and hold DBNull in a new row until
                // assigned.
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKLUPayFrequency", typeof(int));
                // The boolean columns are nullable too, so each one has three states: true, false
                // or DBNull.
                this.Columns.Add("blnFinalReport", typeof(bool));
                this.Columns.Add("blnCheckingReport", typeof(bool));
                this.Columns.Add("lngEnumAction", typeof(int));
                // Last column added, so it sits at the highest ordinal.
                this.Columns.Add("lngenmRecipient", typeof(int));
            }
            
            /// <summary>
            /// Includes rows marked Deleted that have not yet been accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The index must lie in 0 to Count-1, or Rows throws.
            /// </summary>
            public tblCompanyAutomatedReportRow this[int index] {
                get {
                    return ((tblCompanyAutomatedReportRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Gives a detached row that already holds its negative key; it joins the table only
            /// through Rows.Add.
            /// </summary>
            public tblCompanyAutomatedReportRow NewtblCompanyAutomatedReportRow() {
                return ((tblCompanyAutomatedReportRow)(this.NewRow()));
            }
            
            /// <summary>
            /// NewRow invokes this override, so rows from this table are always the typed class.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblCompanyAutomatedReportRow(builder);
            }
            
            /// <summary>
            /// Tells the base table which row class it holds.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblCompanyAutomatedReportRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblCompanyAutomatedReportRow : global::System.Data.DataRow {
            
            internal tblCompanyAutomatedReportRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No catch is needed: the key column rejects DBNull and is auto-filled.
            /// </summary>
            public int lngPKCompanyAutomatedReport {
                get {
                    return ((int)(this["lngPKCompanyAutomatedReport"]));
                }
                set {
                    this["lngPKCompanyAutomatedReport"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    // The cast fails with InvalidCastException on DBNull; the catch rethrows it as
                    // StrongTypingException with the column name.
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblCompanyAutomatedReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            /// <summary>
            /// Same DBNull handling; reading before the column is set throws.
            /// </summary>
            public int lngFKLUPayFrequency {
                get {
                    try {
                        return ((int)(this["lngFKLUPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPayFrequency\' in table \'tblCompanyAutomatedReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPayFrequency"] = value;
                }
            }
            
            public bool blnFinalReport {
                get {
                    // An unset flag throws here rather than reading as false, so callers must set
                    // it before reading or check the base row for DBNull first.
                    try {
                        return ((bool)(this["blnFinalReport"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnFinalReport\' in table \'tblCompanyAutomatedReport\' is DBNull.", e);
                    }
                }
                set {
                    this["blnFinalReport"] = value;
                }
            }
            
            public bool blnCheckingReport {
                get {
                    // Same three-state behaviour as blnFinalReport: a DBNull value throws
                    // StrongTypingException.
                    try {
                        return ((bool)(this["blnCheckingReport"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnCheckingReport\' in table \'tblCompanyAutomatedReport\' is DBNull.", e);
                    }
                }
                set {
                    this["blnCheckingReport"] = value;
                }
            }
            
            public int lngEnumAction {
                get {
                    // Returns whatever int is stored; no range of values is checked here.
                    try {
                        return ((int)(this["lngEnumAction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngEnumAction\' in table \'tblCompanyAutomatedReport\' is DBNull.", e);
                    }
                }
                // Any int is accepted, because the column does no range check.
                set {
                    this["lngEnumAction"] = value;
                }
            }
            
            public int lngenmRecipient {
                get {
                    // Same cast-and-rewrap handling of DBNull as the other nullable columns.
                    try {
                        return ((int)(this["lngenmRecipient"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmRecipient\' in table \'tblCompanyAutomatedReport\' is DBNull.", e);
                    }
                }
                // To clear the column, assign DBNull.Value through the base DataRow indexer, since
                // this setter takes only int.
                set {
                    this["lngenmRecipient"] = value;
                }
            }
        }
    }
}
