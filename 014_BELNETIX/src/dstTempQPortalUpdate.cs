/*
 * Keeps a typed in-memory list of table names, one string per row, each under a generated negative
 * integer key. The constructor fixes the two columns and the primary key. The row-factory override
 * and GetRowType make the table build tblTempQPortalUpdateRow objects. The row's strTableName
 * property throws StrongTypingException when its cell is DBNull.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstTempQPortalUpdate : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblTempQPortalUpdateDataTable : global::System.Data.TypedTableBase<tblTempQPortalUpdateRow> {
            
            public tblTempQPortalUpdateDataTable() {
                this.TableName = "tblTempQPortalUpdate";
                // Only this key column is auto-numbered and non-null; strTableName, added after
                // the primary key, may hold DBNull.
                global::System.Data.DataColumn columnlngPKTempQPortalUpdate = this.Columns.Add("lngPKTempQPortalUpdate", typeof(int));
                columnlngPKTempQPortalUpdate.AutoIncrement = true;
                // Starting at -1 and stepping by -1 means the first new row gets -1 and the second
                // -2.
                columnlngPKTempQPortalUpdate.AutoIncrementSeed = -1;
                columnlngPKTempQPortalUpdate.AutoIncrementStep = -1;
                columnlngPKTempQPortalUpdate.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKTempQPortalUpdate };
                this.Columns.Add("strTableName", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblTempQPortalUpdateRow this[int index] {
                get {
                    return ((tblTempQPortalUpdateRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The cast depends on the override below; the new row is detached until added with
            /// Rows.Add.
            /// </summary>
            public tblTempQPortalUpdateRow NewtblTempQPortalUpdateRow() {
                return ((tblTempQPortalUpdateRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblTempQPortalUpdateRow(builder);
            }
            
            /// <summary>
            /// Tells the base table which row class it produces, matching the type returned by
            /// NewRowFromBuilder.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblTempQPortalUpdateRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblTempQPortalUpdateRow : global::System.Data.DataRow {
            
            internal tblTempQPortalUpdateRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKTempQPortalUpdate {
                get {
                    return ((int)(this["lngPKTempQPortalUpdate"]));
                }
                set {
                    this["lngPKTempQPortalUpdate"] = value;
                }
            }
            
            public string strTableName {
                get {
                    try {
                        // Only a DBNull cell throws here: casting DBNull.Value to string raises
                        // InvalidCastException, which is rethrown as StrongTypingException. An
                        // empty string is returned unchanged.
                        return ((string)(this["strTableName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strTableName\' in table \'tblTempQPortalUpdate\' is DBNull.", e);
                    }
                }
                set {
                    this["strTableName"] = value;
                }
            }
        }
    }
}
