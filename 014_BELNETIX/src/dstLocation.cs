/*
 * Keeps location rows in memory, each with a generated int key, a company id and a location name,
 * and gives typed access to them. The table constructor lays out the three columns and makes only
 * the first the primary key. Because lngFKCompany is neither unique nor constrained, several
 * locations can name the same company id. The row factory, the NewRowFromBuilder override and
 * GetRowType make the base table build tblLocationRow objects. Both non-key getters throw
 * StrongTypingException when their column is DBNull.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstLocation : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblLocationDataTable : global::System.Data.TypedTableBase<tblLocationRow> {
            
            public tblLocationDataTable() {
                this.TableName = "tblLocation";
                // Seed -1 and step -1 give generated keys -1, -2, -3 and so on. As the primary
                // key, the column rejects a missing key or one already used by another row.
                global::System.Data.DataColumn columnlngPKLocation = this.Columns.Add("lngPKLocation", typeof(int));
                columnlngPKLocation.AutoIncrement = true;
                columnlngPKLocation.AutoIncrementSeed = -1;
                columnlngPKLocation.AutoIncrementStep = -1;
                columnlngPKLocation.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKLocation };
                // lngFKCompany and strLocationName allow DBNull and repeated values, and a new row
                // starts with both unset.
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("strLocationName", typeof(string));
            }
            
            /// <summary>
            /// Does not include rows that were built but never added.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts Rows[index]; an index outside 0 to Count - 1 throws.
            /// </summary>
            public tblLocationRow this[int index] {
                get {
                    return ((tblLocationRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The returned row is not yet in Rows, so the primary key check runs only when it is
            /// added.
            /// </summary>
            public tblLocationRow NewtblLocationRow() {
                return ((tblLocationRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblLocationRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblLocationRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblLocationRow : global::System.Data.DataRow {
            
            internal tblLocationRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLocation {
                get {
                    // The key column forbids DBNull, so this read needs no exception handling.
                    return ((int)(this["lngPKLocation"]));
                }
                set {
                    // On an attached row, a key another row already holds is rejected.
                    this["lngPKLocation"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        // A row whose company id was never set holds DBNull; unboxing fails and
                        // the error is rethrown as StrongTypingException.
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblLocation\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public string strLocationName {
                get {
                    try {
                        // An empty string is a valid value and reads back normally; only DBNull
                        // makes this read throw.
                        return ((string)(this["strLocationName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strLocationName\' in table \'tblLocation\' is DBNull.", e);
                    }
                }
                set {
                    this["strLocationName"] = value;
                }
            }
        }
    }
}
