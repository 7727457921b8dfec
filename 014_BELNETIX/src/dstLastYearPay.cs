/*
 * Holds rows that link an employee id with a pay frequency id under their own generated key, in
 * memory and through typed properties. The constructor creates three int columns, of which only
 * the first is the primary key. The two link columns are plain nullable ints: nothing in the table
 * ties them to other tables or makes them unique, so many rows may share an employee. New rows
 * come from NewtblLastYearPayRow, which relies on the NewRowFromBuilder override for its cast.
 * Reading either link column while it is DBNull throws StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstLastYearPay : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblLastYearPayDataTable : global::System.Data.TypedTableBase<tblLastYearPayRow> {
            
            public tblLastYearPayDataTable() {
                this.TableName = "tblLastYearPay";
                // Keys made in memory count down from -1 (-1, -2, -3), so they stay apart from any
                // non-negative key set by hand. This column is the only key, and the table refuses
                // duplicate or null values in it.
                global::System.Data.DataColumn columnlngPKLastYearPay = this.Columns.Add("lngPKLastYearPay", typeof(int));
                columnlngPKLastYearPay.AutoIncrement = true;
                columnlngPKLastYearPay.AutoIncrementSeed = -1;
                columnlngPKLastYearPay.AutoIncrementStep = -1;
                columnlngPKLastYearPay.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKLastYearPay };
                // Both link columns allow DBNull and repeated values; the table checks neither
                // against any other table.
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKLUPayFrequency", typeof(int));
            }
            
            /// <summary>
            /// Counts only rows that have been added to the table.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// With Count at 2, only indexes 0 and 1 are valid; anything else throws.
            /// </summary>
            public tblLastYearPayRow this[int index] {
                get {
                    return ((tblLastYearPayRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row comes back detached, and adding it to Rows is what puts it under the primary
            /// key check.
            /// </summary>
            public tblLastYearPayRow NewtblLastYearPayRow() {
                return ((tblLastYearPayRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblLastYearPayRow(builder);
            }
            
            /// <summary>
            /// Reports the same row class that NewRowFromBuilder builds.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblLastYearPayRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblLastYearPayRow : global::System.Data.DataRow {
            
            internal tblLastYearPayRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLastYearPay {
                get {
                    // No DBNull guard is needed because the key column is non-nullable.
                    return ((int)(this["lngPKLastYearPay"]));
                }
                set {
                    // A key already held by another attached row causes a constraint error.
                    this["lngPKLastYearPay"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // An unset employee link holds DBNull, which cannot be unboxed to int, so
                        // the InvalidCastException becomes StrongTypingException.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblLastYearPay\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngFKLUPayFrequency {
                get {
                    try {
                        // Same rule as lngFKEmployee: a DBNull pay frequency makes the read throw,
                        // so callers must set a value before reading it.
                        return ((int)(this["lngFKLUPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPayFrequency\' in table \'tblLastYearPay\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPayFrequency"] = value;
                }
            }
        }
    }
}
