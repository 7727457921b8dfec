/*
 * Keeps division rows in memory as a typed ADO.NET table built like the department one. The
 * constructor defines three columns, the row-factory overrides make every row a
 * vwPortalDivisionRow, and each property reads or writes one column by name with a cast to its
 * .NET type. Rows from NewvwPortalDivisionRow stay detached, and outside Count, until passed to
 * Rows.Add.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPortalDivision : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalDivisionDataTable : global::System.Data.TypedTableBase<vwPortalDivisionRow> {
            
            public vwPortalDivisionDataTable() {
                this.TableName = "vwPortalDivision";
                this.Columns.Add("lngPKDivision", typeof(int));
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("strDivisionName", typeof(string));
            }
            
            /// <summary>
            /// Includes rows in Deleted state until AcceptChanges removes them. For example, after
            /// three rows are added and accepted, deleting one still leaves Count at 3 until the
            /// next AcceptChanges.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwPortalDivisionRow this[int index] {
                get {
                    return ((vwPortalDivisionRow)(this.Rows[index]));
                }
            }
            
            public vwPortalDivisionRow NewvwPortalDivisionRow() {
                return ((vwPortalDivisionRow)(this.NewRow()));
            }
            
            /// <summary>
            /// DataTable calls this whenever it creates a row, whether through NewRow, Rows.Add
            /// with a value array or a load. That is why the casts in the indexer and in
            /// NewvwPortalDivisionRow hold.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalDivisionRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalDivisionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalDivisionRow : global::System.Data.DataRow {
            
            internal vwPortalDivisionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKDivision {
                get {
                    try {
                        // On a row in Deleted state, the base indexer throws
                        // DeletedRowInaccessibleException before this cast runs. On a detached
                        // row, the value last set is returned.
                        return ((int)(this["lngPKDivision"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKDivision\' in table \'vwPortalDivision\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKDivision"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'vwPortalDivision\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public string strDivisionName {
                get {
                    try {
                        // The column keeps the default MaxLength of -1, so strDivisionName has no
                        // length limit in memory; an empty string is a value, not DBNull.
                        return ((string)(this["strDivisionName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strDivisionName\' in table \'vwPortalDivision\' is DBNull.", e);
                    }
                }
                set {
                    this["strDivisionName"] = value;
                }
            }
        }
    }
}
