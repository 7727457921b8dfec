/*
 * Holds an in-memory table named tblTempHolMaint with a negative auto-numbered integer key and one
 * nullable string column, strStaffNo. The constructor defines the columns, and the overrides make
 * the base DataTable create tblTempHolMaintRow objects. The row class gives typed access to both
 * columns. Rows from NewtblTempHolMaintRow stay detached until they are added to Rows.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstTempHolMaint : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblTempHolMaintDataTable : global::System.Data.TypedTableBase<tblTempHolMaintRow> {
            
            public tblTempHolMaintDataTable() {
                this.TableName = "tblTempHolMaint";
                global::System.Data.DataColumn columnlngPKTempHolMaint = this.Columns.Add("lngPKTempHolMaint", typeof(int));
                columnlngPKTempHolMaint.AutoIncrement = true;
                columnlngPKTempHolMaint.AutoIncrementSeed = -1;
                // Seed -1 with step -1 gives successive rows keys -1, -2, -3, so every generated
                // key is negative and unique.
                columnlngPKTempHolMaint.AutoIncrementStep = -1;
                columnlngPKTempHolMaint.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKTempHolMaint };
                // strStaffNo keeps the default AllowDBNull of true, so it may be left unset.
                this.Columns.Add("strStaffNo", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast holds because NewRowFromBuilder creates each row; an index outside 0 to
            /// Count-1 throws from Rows.
            /// </summary>
            public tblTempHolMaintRow this[int index] {
                get {
                    return ((tblTempHolMaintRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row that already carries its generated key; it counts toward
            /// Count only after it is added to Rows.
            /// </summary>
            public tblTempHolMaintRow NewtblTempHolMaintRow() {
                return ((tblTempHolMaintRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblTempHolMaintRow(builder);
            }
            
            /// <summary>
            /// Reports the row type to the base class, matching NewRowFromBuilder.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblTempHolMaintRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblTempHolMaintRow : global::System.Data.DataRow {
            
            internal tblTempHolMaintRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No DBNull guard is needed because the key column rejects DBNull.
            /// </summary>
            public int lngPKTempHolMaint {
                get {
                    return ((int)(this["lngPKTempHolMaint"]));
                }
                set {
                    this["lngPKTempHolMaint"] = value;
                }
            }
            
            public string strStaffNo {
                get {
                    try {
                        return ((string)(this["strStaffNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // DBNull in an unset strStaffNo fails the string cast; the catch rethrows
                        // it as StrongTypingException naming the column and table.
                        throw new global::System.Data.StrongTypingException("The value for column \'strStaffNo\' in table \'tblTempHolMaint\' is DBNull.", e);
                    }
                }
                set {
                    this["strStaffNo"] = value;
                }
            }
        }
    }
}
