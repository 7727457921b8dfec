/*
 * Provides a typed DataSet with a table whose rows hold an integer key and a nullable string. Its
 * constructor creates both columns and the primary key, the base DataTable creates rows by calling
 * the overridden factory, and the row class reads and writes the columns through typed properties
 * addressed by column name.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstLUPayFrequency : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblLUPayFrequencyDataTable : global::System.Data.TypedTableBase<tblLUPayFrequencyRow> {
            
            public tblLUPayFrequencyDataTable() {
                this.TableName = "tblLUPayFrequency";
                global::System.Data.DataColumn columnlngPKLUPayFrequency = this.Columns.Add("lngPKLUPayFrequency", typeof(int));
                // Rows created in memory get keys -1, -2, -3 in turn, keeping them apart from
                // positive keys already in the table.
                columnlngPKLUPayFrequency.AutoIncrement = true;
                columnlngPKLUPayFrequency.AutoIncrementSeed = -1;
                columnlngPKLUPayFrequency.AutoIncrementStep = -1;
                columnlngPKLUPayFrequency.AllowDBNull = false;
                // Refusing nulls and then making the column the primary key means each key is
                // present and unique; a duplicate throws a ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKLUPayFrequency };
                this.Columns.Add("strPayFrequency", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblLUPayFrequencyRow this[int index] {
                get {
                    // An out-of-range index throws from the row collection before the cast.
                    return ((tblLUPayFrequencyRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row is detached and not yet in Rows; add it with Rows.Add after setting its
            /// values.
            /// </summary>
            public tblLUPayFrequencyRow NewtblLUPayFrequencyRow() {
                return ((tblLUPayFrequencyRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblLUPayFrequencyRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblLUPayFrequencyRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblLUPayFrequencyRow : global::System.Data.DataRow {
            
            internal tblLUPayFrequencyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLUPayFrequency {
                get {
                    return ((int)(this["lngPKLUPayFrequency"]));
                }
                set {
                    // Setting a key that another row in the table already uses throws a
                    // ConstraintException.
                    this["lngPKLUPayFrequency"] = value;
                }
            }
            
            public string strPayFrequency {
                get {
                    try {
                        // Casting DBNull to string throws; the catch reports it as a
                        // StrongTypingException naming this column, with the original as inner
                        // exception.
                        return ((string)(this["strPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPayFrequency\' in table \'tblLUPayFrequency\' is DBNull.", e);
                    }
                }
                set {
                    this["strPayFrequency"] = value;
                }
            }
        }
    }
}
