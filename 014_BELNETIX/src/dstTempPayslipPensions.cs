/*
 * Keeps a typed in-memory table of rows that tie together an employee key, a pay key and a user
 * key, each row under its own generated integer key. The constructor defines the columns and
 * primary key. The base table calls the row-factory override whenever it needs a row, so rows come
 * back as tblTempPayslipPensionsRow. The row properties cast each cell to int. Null foreign keys
 * surface as StrongTypingException on read rather than as zero.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstTempPayslipPensions : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblTempPayslipPensionsDataTable : global::System.Data.TypedTableBase<tblTempPayslipPensionsRow> {
            
            public tblTempPayslipPensionsDataTable() {
                this.TableName = "tblTempPayslipPensions";
                // The key column is the only one made non-null and auto-numbered; the three
                // columns added after the primary key accept DBNull.
                global::System.Data.DataColumn columnlngPKTempPayslipPensions = this.Columns.Add("lngPKTempPayslipPensions", typeof(int));
                columnlngPKTempPayslipPensions.AutoIncrement = true;
                // Counting down from -1 in steps of -1 gives new rows the keys -1, -2, -3 in turn,
                // all below zero.
                columnlngPKTempPayslipPensions.AutoIncrementSeed = -1;
                columnlngPKTempPayslipPensions.AutoIncrementStep = -1;
                columnlngPKTempPayslipPensions.AllowDBNull = false;
                // With this primary key, Rows.Find can look rows up by key, and a second row with
                // the same key is rejected with a ConstraintException when added.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKTempPayslipPensions };
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKPay", typeof(int));
                this.Columns.Add("lngFKUser", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblTempPayslipPensionsRow this[int index] {
                get {
                    return ((tblTempPayslipPensionsRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The cast relies on NewRowFromBuilder returning the typed row. The row is not in the
            /// table until Rows.Add is called with it.
            /// </summary>
            public tblTempPayslipPensionsRow NewtblTempPayslipPensionsRow() {
                return ((tblTempPayslipPensionsRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base DataTable calls this each time it creates a row, so every row held by this
            /// table has the typed properties below.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblTempPayslipPensionsRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblTempPayslipPensionsRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblTempPayslipPensionsRow : global::System.Data.DataRow {
            
            internal tblTempPayslipPensionsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKTempPayslipPensions {
                get {
                    // No DBNull guard here because the column was created with AllowDBNull false.
                    return ((int)(this["lngPKTempPayslipPensions"]));
                }
                set {
                    this["lngPKTempPayslipPensions"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // A cell holding DBNull fails the int unboxing. That InvalidCastException
                        // is wrapped in a StrongTypingException that names the column and table.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblTempPayslipPensions\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblTempPayslipPensions\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
            
            public int lngFKUser {
                get {
                    try {
                        return ((int)(this["lngFKUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblTempPayslipPensions\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKUser"] = value;
                }
            }
        }
    }
}
