/*
 * Defines an in-memory table of portal-setting rows, each with an auto-numbered integer key and
 * two nullable integer columns, lngFKAEContact and lngFKCredential. The constructor builds the
 * schema. The table's NewRow routes through NewRowFromBuilder, so each new row is a
 * tblPortalSettingRow. Its int properties read columns by name, and each reference property throws
 * StrongTypingException when its column is DBNull.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalSetting : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalSettingDataTable : global::System.Data.TypedTableBase<tblPortalSettingRow> {
            
            public tblPortalSettingDataTable() {
                this.TableName = "tblPortalSetting";
                global::System.Data.DataColumn columnlngPKPortalSetting = this.Columns.Add("lngPKPortalSetting", typeof(int));
                columnlngPKPortalSetting.AutoIncrement = true;
                // The seed and step are both -1, so the first row created in memory is keyed -1
                // and the next -2.
                columnlngPKPortalSetting.AutoIncrementSeed = -1;
                columnlngPKPortalSetting.AutoIncrementStep = -1;
                columnlngPKPortalSetting.AllowDBNull = false;
                // The primary key makes this column unique as well, so adding a row whose key is
                // already present throws.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPortalSetting };
                this.Columns.Add("lngFKAEContact", typeof(int));
                // Neither reference column forbids DBNull, so a row can be added with one or both
                // unset.
                this.Columns.Add("lngFKCredential", typeof(int));
            }
            
            /// <summary>
            /// Returns Rows.Count, which includes rows marked Deleted until their changes are
            /// accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// NewRow calls this to construct rows. Returning tblPortalSettingRow keeps every
            /// created row typed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalSettingRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalSettingRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalSettingRow : global::System.Data.DataRow {
            
            internal tblPortalSettingRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The cast is unguarded; it relies on the key column never holding DBNull.
            /// </summary>
            public int lngPKPortalSetting {
                get {
                    return ((int)(this["lngPKPortalSetting"]));
                }
                set {
                    this["lngPKPortalSetting"] = value;
                }
            }
            
            public int lngFKAEContact {
                get {
                    try {
                        return ((int)(this["lngFKAEContact"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The cast fails on DBNull, and the failure is rethrown with a message
                        // naming this column and the table.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAEContact\' in table \'tblPortalSetting\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKAEContact"] = value;
                }
            }
            
            public int lngFKCredential {
                get {
                    try {
                        return ((int)(this["lngFKCredential"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // Same DBNull handling as lngFKAEContact, reported under this column's
                        // name.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCredential\' in table \'tblPortalSetting\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCredential"] = value;
                }
            }
        }
    }
}
