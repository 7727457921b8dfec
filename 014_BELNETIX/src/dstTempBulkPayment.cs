/*
 * Holds an in-memory table named tblTempBulkPayment with a negative auto-numbered integer key and
 * one nullable string column, strStaffNo. The constructor defines the columns, and the two
 * overrides make the base DataTable build tblTempBulkPaymentRow objects. Those row objects give
 * typed get and set access to each column. Rows made by NewtblTempBulkPaymentRow must be added to
 * Rows before the table counts or indexes them.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstTempBulkPayment : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblTempBulkPaymentDataTable : global::System.Data.TypedTableBase<tblTempBulkPaymentRow> {
            
            public tblTempBulkPaymentDataTable() {
                this.TableName = "tblTempBulkPayment";
                global::System.Data.DataColumn columnlngPKTempBulkPayment = this.Columns.Add("lngPKTempBulkPayment", typeof(int));
                columnlngPKTempBulkPayment.AutoIncrement = true;
                columnlngPKTempBulkPayment.AutoIncrementSeed = -1;
                // With seed and step both -1, keys run -1, -2, -3 as rows are created, staying
                // negative and unique within the table.
                columnlngPKTempBulkPayment.AutoIncrementStep = -1;
                // The key must always hold a value, and becoming the primary key on the next line
                // also makes it unique.
                columnlngPKTempBulkPayment.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKTempBulkPayment };
                this.Columns.Add("strStaffNo", typeof(string));
            }
            
            /// <summary>
            /// Counts only rows already added to Rows; detached rows from NewtblTempBulkPaymentRow
            /// are not included.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblTempBulkPaymentRow this[int index] {
                get {
                    return ((tblTempBulkPaymentRow)(this.Rows[index]));
                }
            }
            
            public tblTempBulkPaymentRow NewtblTempBulkPaymentRow() {
                return ((tblTempBulkPaymentRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base class uses this for every new row, so casts to tblTempBulkPaymentRow on
            /// this table's rows succeed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblTempBulkPaymentRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblTempBulkPaymentRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblTempBulkPaymentRow : global::System.Data.DataRow {
            
            internal tblTempBulkPaymentRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Read without a DBNull guard, since the key column never holds DBNull.
            /// </summary>
            public int lngPKTempBulkPayment {
                get {
                    return ((int)(this["lngPKTempBulkPayment"]));
                }
                set {
                    this["lngPKTempBulkPayment"] = value;
                }
            }
            
            public string strStaffNo {
                get {
                    try {
                        return ((string)(this["strStaffNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // An unset strStaffNo holds DBNull, which the string cast rejects; the
                        // error is rethrown as StrongTypingException naming the column.
                        throw new global::System.Data.StrongTypingException("The value for column \'strStaffNo\' in table \'tblTempBulkPayment\' is DBNull.", e);
                    }
                }
                set {
                    this["strStaffNo"] = value;
                }
            }
        }
    }
}
