/*
 * Keeps department rows in memory as a typed ADO.NET table. The constructor defines three columns,
 * and the NewRowFromBuilder and GetRowType overrides make the DataTable build
 * vwPortalDepartmentRow objects instead of plain DataRow. Each row property casts one column's
 * stored object to its .NET type. A caller takes a detached row from NewvwPortalDepartmentRow,
 * sets its properties and adds it with Rows.Add; reading a property whose column still holds
 * DBNull throws StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPortalDepartment : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalDepartmentDataTable : global::System.Data.TypedTableBase<vwPortalDepartmentRow> {
            
            /// <summary>
            /// Ordinals follow the call order: lngPKDepartment is 0, lngFKCompany 1 and
            /// strDepartmentName 2. Positional loading through ItemArray or LoadDataRow must supply
            /// values in that order. The constructor sets no primary key or constraint, so two rows
            /// may share an lngPKDepartment value.
            /// </summary>
            public vwPortalDepartmentDataTable() {
                this.TableName = "vwPortalDepartment";
                this.Columns.Add("lngPKDepartment", typeof(int));
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("strDepartmentName", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast succeeds because NewRowFromBuilder makes every row of this table a
            /// vwPortalDepartmentRow. An index outside 0 to Count - 1 makes Rows throw, so with two
            /// rows this[2] fails.
            /// </summary>
            public vwPortalDepartmentRow this[int index] {
                get {
                    return ((vwPortalDepartmentRow)(this.Rows[index]));
                }
            }
            
            public vwPortalDepartmentRow NewvwPortalDepartmentRow() {
                return ((vwPortalDepartmentRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalDepartmentRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalDepartmentRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalDepartmentRow : global::System.Data.DataRow {
            
            internal vwPortalDepartmentRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKDepartment {
                get {
                    try {
                        // Columns allow DBNull by default, and the column converts or rejects
                        // values of other types on write, so DBNull is the one stored value this
                        // cast cannot unbox. The InvalidCastException becomes the InnerException.
                        // Check IsNull("lngPKDepartment") first when the value may be unset.
                        return ((int)(this["lngPKDepartment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKDepartment\' in table \'vwPortalDepartment\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKDepartment"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'vwPortalDepartment\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public string strDepartmentName {
                get {
                    try {
                        // An empty string is a stored value and reads back without error; only
                        // DBNull reaches the catch.
                        return ((string)(this["strDepartmentName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strDepartmentName\' in table \'vwPortalDepartment\' is DBNull.", e);
                    }
                }
                set {
                    this["strDepartmentName"] = value;
                }
            }
        }
    }
}
