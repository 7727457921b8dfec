/*
 * Defines an in-memory table of user-competency rows, each with an auto-numbered integer key and
 * two nullable integer columns, lngFKActivityType and lngFKUser. The constructor sets up the
 * columns and primary key. The table's NewRow creates tblUserCompetencyRow objects via
 * NewRowFromBuilder. Their int properties access columns by name, and reading either reference
 * while it is unset throws StrongTypingException.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstUserCompetency : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblUserCompetencyDataTable : global::System.Data.TypedTableBase<tblUserCompetencyRow> {
            
            /// <summary>
            /// The schema is built when the table is constructed, so each instance has all three
            /// columns before any row is added.
            /// </summary>
            public tblUserCompetencyDataTable() {
                this.TableName = "tblUserCompetency";
                global::System.Data.DataColumn columnlngPKUserCompetency = this.Columns.Add("lngPKUserCompetency", typeof(int));
                columnlngPKUserCompetency.AutoIncrement = true;
                columnlngPKUserCompetency.AutoIncrementSeed = -1;
                // Rows created in memory get keys counting down from -1: first -1, then -2, then
                // -3.
                columnlngPKUserCompetency.AutoIncrementStep = -1;
                columnlngPKUserCompetency.AllowDBNull = false;
                // Setting the primary key makes the column unique, so a duplicate key value is
                // rejected on add.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKUserCompetency };
                this.Columns.Add("lngFKActivityType", typeof(int));
                // Both reference columns allow DBNull and begin as DBNull on a new row.
                this.Columns.Add("lngFKUser", typeof(int));
            }
            
            /// <summary>
            /// Includes rows marked Deleted in the count until their changes are accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblUserCompetencyRow(builder);
            }
            
            /// <summary>
            /// Names the row type for the base table, matching what NewRowFromBuilder returns.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblUserCompetencyRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblUserCompetencyRow : global::System.Data.DataRow {
            
            internal tblUserCompetencyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No DBNull guard is needed, because the key is auto-filled and cannot be DBNull.
            /// </summary>
            public int lngPKUserCompetency {
                get {
                    return ((int)(this["lngPKUserCompetency"]));
                }
                set {
                    this["lngPKUserCompetency"] = value;
                }
            }
            
            public int lngFKActivityType {
                get {
                    try {
                        return ((int)(this["lngFKActivityType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // A failed cast from DBNull becomes a StrongTypingException that names
                        // this column and table.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKActivityType\' in table \'tblUserCompetency\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKActivityType"] = value;
                }
            }
            
            public int lngFKUser {
                get {
                    try {
                        return ((int)(this["lngFKUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblUserCompetency\' is DBNull.", e);
                    }
                }
                // The setter accepts only int, so it cannot reset the column to DBNull.
                set {
                    this["lngFKUser"] = value;
                }
            }
        }
    }
}
