/*
 * Holds location rows as a typed DataSet. The nested table fixes a schema of three columns, and
 * the nested row class turns each column into a typed property. The table builds each row through
 * its NewRowFromBuilder hook, so every row can be cast to the row class. A caller makes a row with
 * NewvwPortalLocationRow, sets its properties and then adds it to Rows. Reading a column that
 * still holds DBNull throws StrongTypingException instead of returning a default.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPortalLocation : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalLocationDataTable : global::System.Data.TypedTableBase<vwPortalLocationRow> {
            
            /// <summary>
            /// These column names must equal the strings the row properties use, because the
            /// properties look columns up by name and an unknown name throws. No defaults are set,
            /// so a fresh row holds DBNull in all three columns.
            /// </summary>
            public vwPortalLocationDataTable() {
                this.TableName = "vwPortalLocation";
                this.Columns.Add("lngPKLocation", typeof(int));
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("strLocationName", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// With three rows the valid indexes are 0, 1 and 2, and index 3 throws from Rows. The
            /// cast holds because NewRowFromBuilder builds every row of this table.
            /// </summary>
            public vwPortalLocationRow this[int index] {
                get {
                    return ((vwPortalLocationRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row returned is detached: it has the table's columns but is not in Rows until it
            /// is passed to Rows.Add on this table.
            /// </summary>
            public vwPortalLocationRow NewvwPortalLocationRow() {
                return ((vwPortalLocationRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalLocationRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalLocationRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalLocationRow : global::System.Data.DataRow {
            
            internal vwPortalLocationRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLocation {
                get {
                    // A column that was never set holds DBNull, and this cast then throws
                    // InvalidCastException, which is rethrown below with the column named and the
                    // first exception kept as inner.
                    try {
                        return ((int)(this["lngPKLocation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKLocation\' in table \'vwPortalLocation\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKLocation"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'vwPortalLocation\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public string strLocationName {
                get {
                    try {
                        // An unset name throws here rather than returning null, so check
                        // IsNull("strLocationName") first when it may be missing.
                        return ((string)(this["strLocationName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strLocationName\' in table \'vwPortalLocation\' is DBNull.", e);
                    }
                }
                set {
                    this["strLocationName"] = value;
                }
            }
        }
    }
}
