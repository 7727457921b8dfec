/*
 * Holds audit links in memory, one row per link, pairing a company key and an employee key under a
 * negative key that the table generates itself. The table constructor lays out the columns, and
 * the table's overrides make every row it creates a tblAuditRow, so the row properties can read
 * columns by name and cast them to int. Rows come from NewtblAuditRow and stay detached until
 * added to Rows. Reading an unset foreign key raises StrongTypingException rather than returning a
 * default.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstAudit : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblAuditDataTable : global::System.Data.TypedTableBase<tblAuditRow> {
            
            public tblAuditDataTable() {
                this.TableName = "tblAudit";
                global::System.Data.DataColumn columnlngPKAudit = this.Columns.Add("lngPKAudit", typeof(int));
                columnlngPKAudit.AutoIncrement = true;
                // A seed and step of -1 give new rows the keys -1, -2, -3 and so on, so keys
                // created here stay negative and apart from any positive key already loaded.
                columnlngPKAudit.AutoIncrementSeed = -1;
                columnlngPKAudit.AutoIncrementStep = -1;
                columnlngPKAudit.AllowDBNull = false;
                // As the primary key, the column must be unique and non-null, and adding a row
                // whose key repeats one already in the table throws ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKAudit };
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKEmployee", typeof(int));
            }
            
            public int Count {
                get {
                    // This counts every entry in Rows, including rows marked deleted that have not
                    // yet been accepted.
                    return this.Rows.Count;
                }
            }
            
            public tblAuditRow this[int index] {
                get {
                    return ((tblAuditRow)(this.Rows[index]));
                }
            }
            
            public tblAuditRow NewtblAuditRow() {
                // NewRow builds the row through NewRowFromBuilder below, which is why this cast
                // holds. The row is detached and appears in Count or the indexer only after it is
                // added to Rows.
                return ((tblAuditRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblAuditRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblAuditRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblAuditRow : global::System.Data.DataRow {
            
            internal tblAuditRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKAudit {
                get {
                    return ((int)(this["lngPKAudit"]));
                }
                set {
                    this["lngPKAudit"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // DBNull cannot be cast to int, so an unset column lands here and is
                        // rethrown with the column and table named and the original kept as the
                        // inner exception.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblAudit\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblAudit\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
        }
    }
}
