/*
 * Holds tblUserEmployee rows in memory, each linking an int lngFKEmployee to an int lngFKUser
 * under a negative auto-increment int key. The constructor defines the three columns and the
 * primary key. NewRowFromBuilder makes each created row a tblUserEmployeeRow, so the indexer and
 * NewtblUserEmployeeRow can cast the base rows. Typed properties read columns by name, and the two
 * link columns throw StrongTypingException when read while DBNull.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstUserEmployee : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblUserEmployeeDataTable : global::System.Data.TypedTableBase<tblUserEmployeeRow> {
            
            public tblUserEmployeeDataTable() {
                this.TableName = "tblUserEmployee";
                global::System.Data.DataColumn columnlngPKUserEmployee = this.Columns.Add("lngPKUserEmployee", typeof(int));
                columnlngPKUserEmployee.AutoIncrement = true;
                // Seed and step of -1 give new rows keys -1, -2, -3 and so on. These keys stay
                // negative and do not meet zero or positive keys loaded into the table.
                columnlngPKUserEmployee.AutoIncrementSeed = -1;
                columnlngPKUserEmployee.AutoIncrementStep = -1;
                columnlngPKUserEmployee.AllowDBNull = false;
                // Making lngPKUserEmployee the primary key enforces uniqueness, so a duplicate key
                // on Rows.Add throws ConstraintException, and it enables lookups with Rows.Find.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKUserEmployee };
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKUser", typeof(int));
            }
            
            /// <summary>
            /// Reflects Rows only. A row returned by NewtblUserEmployeeRow is not counted until
            /// Rows.Add takes it.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblUserEmployeeRow this[int index] {
                get {
                    return ((tblUserEmployeeRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached typed row whose link fields are DBNull. It must be filled and
            /// added to Rows to become part of the table.
            /// </summary>
            public tblUserEmployeeRow NewtblUserEmployeeRow() {
                return ((tblUserEmployeeRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Called by the base table for each row it creates, whether new or loaded. This keeps
            /// every row in this table a tblUserEmployeeRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblUserEmployeeRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblUserEmployeeRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblUserEmployeeRow : global::System.Data.DataRow {
            
            internal tblUserEmployeeRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Unguarded cast: the column refuses DBNull and auto-increments, so a row created by
            /// this table always holds an int here.
            /// </summary>
            public int lngPKUserEmployee {
                get {
                    return ((int)(this["lngPKUserEmployee"]));
                }
                set {
                    this["lngPKUserEmployee"] = value;
                }
            }
            
            /// <summary>
            /// A DBNull value fails the unboxing cast. The InvalidCastException is rethrown as
            /// StrongTypingException, keeping the original as the inner exception.
            /// </summary>
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblUserEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngFKUser {
                get {
                    try {
                        return ((int)(this["lngFKUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblUserEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKUser"] = value;
                }
            }
        }
    }
}
