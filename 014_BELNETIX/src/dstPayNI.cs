/*
 * Keeps tblPayNI in memory inside a typed DataSet, with an auto-numbered integer key and two
 * nullable integer columns. The table constructor builds the schema. The NewRowFromBuilder and
 * GetRowType overrides make every row the base DataTable creates a tblPayNIRow, so the indexer and
 * NewtblPayNIRow can cast without failing. Each row property maps one column, and unset columns
 * are reported as a StrongTypingException on read.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPayNI : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPayNIDataTable : global::System.Data.TypedTableBase<tblPayNIRow> {
            
            public tblPayNIDataTable() {
                this.TableName = "tblPayNI";
                // Seed and step of -1 give new rows the keys -1, -2, -3 and so on. Nulls are
                // refused, and the primary key requires each value to be unique in the table.
                global::System.Data.DataColumn columnlngPKPayNI = this.Columns.Add("lngPKPayNI", typeof(int));
                columnlngPKPayNI.AutoIncrement = true;
                columnlngPKPayNI.AutoIncrementSeed = -1;
                columnlngPKPayNI.AutoIncrementStep = -1;
                columnlngPKPayNI.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPayNI };
                // Both this column and the next keep the default AllowDBNull of true, so either
                // may be left as DBNull.
                this.Columns.Add("lngFKLUNICode", typeof(int));
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts the row at the index. An out-of-range position makes the row collection throw.
            /// </summary>
            public tblPayNIRow this[int index] {
                get {
                    return ((tblPayNIRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row comes back detached and must be added to Rows before it is counted.
            /// </summary>
            public tblPayNIRow NewtblPayNIRow() {
                return ((tblPayNIRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPayNIRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPayNIRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPayNIRow : global::System.Data.DataRow {
            
            internal tblPayNIRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// This getter has no DBNull handling because the key column forbids nulls. A duplicate
            /// key on an attached row breaks the primary-key constraint.
            /// </summary>
            public int lngPKPayNI {
                get {
                    return ((int)(this["lngPKPayNI"]));
                }
                set {
                    this["lngPKPayNI"] = value;
                }
            }
            
            /// <summary>
            /// The column is typed int, so the cast fails only on DBNull. That case becomes a
            /// StrongTypingException naming the column and table, rather than a zero.
            /// </summary>
            public int lngFKLUNICode {
                get {
                    try {
                        return ((int)(this["lngFKLUNICode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUNICode\' in table \'tblPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUNICode"] = value;
                }
            }
            
            /// <summary>
            /// This getter handles DBNull the same way as lngFKLUNICode, so check IsNull first if
            /// the value is optional.
            /// </summary>
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
