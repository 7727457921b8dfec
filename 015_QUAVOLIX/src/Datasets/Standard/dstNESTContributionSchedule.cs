/*
 * Holds the typed table and row classes for contribution-schedule records: an auto-numbered key,
 * three int link columns for beneficiary, company and payment source, and a schedule reference
 * string. The constructor defines the schema, and DataTable calls NewRowFromBuilder so the rows it
 * creates are tblNESTContributionScheduleRow objects. Their properties read and write columns by
 * name, and a DBNull read from any non-key column becomes StrongTypingException.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstNESTContributionSchedule : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblNESTContributionScheduleDataTable : global::System.Data.TypedTableBase<tblNESTContributionScheduleRow> {
            
            /// <summary>
            /// Runs once per table instance. Each column name here must match the string used by
            /// the matching row property, or that property throws ArgumentException when used.
            /// </summary>
            public tblNESTContributionScheduleDataTable() {
                this.TableName = "tblNESTContributionSchedule";
                global::System.Data.DataColumn columnlngPKNESTContributionSchedule = this.Columns.Add("lngPKNESTContributionSchedule", typeof(int));
                columnlngPKNESTContributionSchedule.AutoIncrement = true;
                columnlngPKNESTContributionSchedule.AutoIncrementSeed = -1;
                // Seed -1 and step -1 number new rows -1, -2, -3 in the order they are created.
                columnlngPKNESTContributionSchedule.AutoIncrementStep = -1;
                columnlngPKNESTContributionSchedule.AllowDBNull = false;
                // The primary key rejects a second row with an existing key by throwing
                // ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKNESTContributionSchedule };
                // The link columns allow DBNull and have no uniqueness rule, so several schedules
                // may share the same beneficiary, company and payment source.
                this.Columns.Add("lngFKBeneficiary", typeof(int));
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKPaymentSource", typeof(int));
                // No uniqueness constraint here, so two rows may carry the same schedule
                // reference.
                this.Columns.Add("strScheduleReference", typeof(string));
            }
            
            /// <summary>
            /// Counts all rows in Rows, including those marked Deleted until AcceptChanges.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Makes NewRow return tblNESTContributionScheduleRow objects, so callers can cast the
            /// result.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblNESTContributionScheduleRow(builder);
            }
            
            /// <summary>
            /// DataTable uses this when building typed row arrays, such as Select results.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblNESTContributionScheduleRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblNESTContributionScheduleRow : global::System.Data.DataRow {
            
            internal tblNESTContributionScheduleRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No DBNull handling is needed: the key is non-null and filled when the row is
            /// created.
            /// </summary>
            public int lngPKNESTContributionSchedule {
                get {
                    return ((int)(this["lngPKNESTContributionSchedule"]));
                }
                set {
                    this["lngPKNESTContributionSchedule"] = value;
                }
            }
            
            public int lngFKBeneficiary {
                get {
                    try {
                        return ((int)(this["lngFKBeneficiary"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBeneficiary\' in table \'tblNESTContributionSchedule\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBeneficiary"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblNESTContributionSchedule\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            /// <summary>
            /// A DBNull value throws StrongTypingException on read. Only int values can be set, so
            /// the column cannot be cleared through this property.
            /// </summary>
            public int lngFKPaymentSource {
                get {
                    try {
                        return ((int)(this["lngFKPaymentSource"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPaymentSource\' in table \'tblNESTContributionSchedule\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPaymentSource"] = value;
                }
            }
            
            /// <summary>
            /// Reading a DBNull reference throws StrongTypingException. The setter stores the given
            /// string unchanged.
            /// </summary>
            public string strScheduleReference {
                get {
                    try {
                        return ((string)(this["strScheduleReference"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strScheduleReference\' in table \'tblNESTContributionSchedule\' is DBNull.", e);
                    }
                }
                set {
                    this["strScheduleReference"] = value;
                }
            }
        }
    }
}
