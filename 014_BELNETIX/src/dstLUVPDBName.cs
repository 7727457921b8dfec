/*
 * Stores rows that pair an int key with a strVPDBName string in memory and offers typed access to
 * them. The table's constructor fixes the column set and makes the int column a self-numbering
 * primary key. The typed factory, NewRowFromBuilder and GetRowType all refer to tblLUVPDBNameRow,
 * so any row the base table builds has that type. The string column allows DBNull, and the getter
 * turns a failed read into StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstLUVPDBName : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblLUVPDBNameDataTable : global::System.Data.TypedTableBase<tblLUVPDBNameRow> {
            
            public tblLUVPDBNameDataTable() {
                this.TableName = "tblLUVPDBName";
                // Generated keys start at -1 and step down by 1, so the third new row gets -3. The
                // primary key also forbids null and duplicate keys.
                global::System.Data.DataColumn columnlngPKLUVPDBName = this.Columns.Add("lngPKLUVPDBName", typeof(int));
                columnlngPKLUVPDBName.AutoIncrement = true;
                columnlngPKLUVPDBName.AutoIncrementSeed = -1;
                columnlngPKLUVPDBName.AutoIncrementStep = -1;
                columnlngPKLUVPDBName.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKLUVPDBName };
                this.Columns.Add("strVPDBName", typeof(string));
            }
            
            /// <summary>
            /// Equal to Rows.Count, so it includes only attached rows.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// An index outside 0 to Count - 1 throws before the cast.
            /// </summary>
            public tblLUVPDBNameRow this[int index] {
                get {
                    return ((tblLUVPDBNameRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row; the key constraint is applied only once the row is added to
            /// Rows.
            /// </summary>
            public tblLUVPDBNameRow NewtblLUVPDBNameRow() {
                return ((tblLUVPDBNameRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblLUVPDBNameRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblLUVPDBNameRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblLUVPDBNameRow : global::System.Data.DataRow {
            
            internal tblLUVPDBNameRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLUVPDBName {
                get {
                    // The key column disallows DBNull, so this cast has no guard.
                    return ((int)(this["lngPKLUVPDBName"]));
                }
                set {
                    // On an attached row, assigning a key another row already uses throws.
                    this["lngPKLUVPDBName"] = value;
                }
            }
            
            public string strVPDBName {
                get {
                    try {
                        // An unset strVPDBName is DBNull; the string cast fails and is rethrown as
                        // StrongTypingException with the original exception kept as the cause.
                        return ((string)(this["strVPDBName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strVPDBName\' in table \'tblLUVPDBName\' is DBNull.", e);
                    }
                }
                set {
                    this["strVPDBName"] = value;
                }
            }
        }
    }
}
