/*
 * Holds an in-memory table named tblTempP14P60NI with a negative auto-numbered integer key and
 * three nullable integer columns: lngFKCompany, lngFKEmployee and lngFKUser. The constructor
 * builds the schema, and the two overrides make the base DataTable produce tblTempP14P60NIRow
 * objects. The row class reads and writes each column through typed properties. A caller takes a
 * detached row from NewtblTempP14P60NIRow, sets its columns, and adds it to Rows before Count or
 * the indexer include it.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstTempP14P60NI : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblTempP14P60NIDataTable : global::System.Data.TypedTableBase<tblTempP14P60NIRow> {
            
            public tblTempP14P60NIDataTable() {
                this.TableName = "tblTempP14P60NI";
                global::System.Data.DataColumn columnlngPKTempP14P60NI = this.Columns.Add("lngPKTempP14P60NI", typeof(int));
                columnlngPKTempP14P60NI.AutoIncrement = true;
                columnlngPKTempP14P60NI.AutoIncrementSeed = -1;
                // Seed -1 and step -1 number new rows -1, -2, -3 and so on, so generated keys stay
                // negative and never equal a zero or positive key.
                columnlngPKTempP14P60NI.AutoIncrementStep = -1;
                columnlngPKTempP14P60NI.AllowDBNull = false;
                // As primary key the column must also be unique; the descending sequence keeps
                // generated keys distinct.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKTempP14P60NI };
                // These three columns allow DBNull by default, so a row may be added with any of
                // them unset.
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKUser", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast holds because NewRowFromBuilder builds every row here; an index outside 0
            /// to Count-1 throws from Rows.
            /// </summary>
            public tblTempP14P60NIRow this[int index] {
                get {
                    return ((tblTempP14P60NIRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row already holds its generated key and DBNull in the other three columns.
            /// </summary>
            public tblTempP14P60NIRow NewtblTempP14P60NIRow() {
                return ((tblTempP14P60NIRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base class calls this for every row it creates, including inside NewRow, which
            /// the cast in NewtblTempP14P60NIRow depends on.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblTempP14P60NIRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblTempP14P60NIRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblTempP14P60NIRow : global::System.Data.DataRow {
            
            internal tblTempP14P60NIRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Read without a DBNull guard since the key column rejects DBNull and is set on
            /// creation.
            /// </summary>
            public int lngPKTempP14P60NI {
                get {
                    return ((int)(this["lngPKTempP14P60NI"]));
                }
                set {
                    this["lngPKTempP14P60NI"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // An unset lngFKCompany holds DBNull, and casting that to int throws; the
                        // catch rethrows it as StrongTypingException naming the column, so callers
                        // must check for DBNull before reading.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblTempP14P60NI\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // Same rule as lngFKCompany: reading an unset lngFKEmployee raises
                        // StrongTypingException.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblTempP14P60NI\' is DBNull.", e);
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
                        // An unset lngFKUser also raises StrongTypingException instead of
                        // returning a number.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblTempP14P60NI\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKUser"] = value;
                }
            }
        }
    }
}
