/*
 * Holds departments in a typed in-memory table with an auto-numbered integer key, an integer
 * company reference and a name string, plus a row class with one property per column. Rows are
 * built through the NewRowFromBuilder override, so the casts in the indexer and in
 * NewtblDepartmentRow hold. lngFKCompany and strDepartmentName may hold DBNull, and reading either
 * one then throws StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstDepartment : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblDepartmentDataTable : global::System.Data.TypedTableBase<tblDepartmentRow> {
            
            public tblDepartmentDataTable() {
                this.TableName = "tblDepartment";
                // A seed and step of -1 give rows created in memory the keys -1, -2, -3 and
                // onward. DBNull is not allowed in the key.
                global::System.Data.DataColumn columnlngPKDepartment = this.Columns.Add("lngPKDepartment", typeof(int));
                columnlngPKDepartment.AutoIncrement = true;
                columnlngPKDepartment.AutoIncrementSeed = -1;
                columnlngPKDepartment.AutoIncrementStep = -1;
                columnlngPKDepartment.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKDepartment };
                // The company and name columns allow DBNull and have no default, so a new row
                // holds DBNull in both until they are set.
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("strDepartmentName", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblDepartmentRow this[int index] {
                get {
                    return ((tblDepartmentRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row is detached. Adding it with Rows.Add fails with a ConstraintException if its
            /// key value is already in the table.
            /// </summary>
            public tblDepartmentRow NewtblDepartmentRow() {
                return ((tblDepartmentRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblDepartmentRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblDepartmentRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblDepartmentRow : global::System.Data.DataRow {
            
            internal tblDepartmentRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKDepartment {
                get {
                    return ((int)(this["lngPKDepartment"]));
                }
                set {
                    this["lngPKDepartment"] = value;
                }
            }
            
            /// <summary>
            /// An unset company value cannot become an int, so the getter raises
            /// StrongTypingException rather than returning 0.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblDepartment\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public string strDepartmentName {
                get {
                    try {
                        // An empty string is a real value, not DBNull, and is returned unchanged.
                        // Only DBNull leads to the exception below.
                        return ((string)(this["strDepartmentName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strDepartmentName\' in table \'tblDepartment\' is DBNull.", e);
                    }
                }
                set {
                    this["strDepartmentName"] = value;
                }
            }
        }
    }
}
