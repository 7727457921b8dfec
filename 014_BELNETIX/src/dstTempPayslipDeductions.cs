/*
 * Holds a typed in-memory table of rows, each linking an employee key, a pay key and a user key
 * under a locally generated integer key. The table constructor builds the schema. The table's
 * row-factory override makes every row it creates a tblTempPayslipDeductionsRow. The row class
 * reads and writes each column by name. A foreign key left as DBNull raises a
 * StrongTypingException when read instead of returning a default number. Rows start detached and
 * belong to the table only once they are added to its Rows collection.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstTempPayslipDeductions : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblTempPayslipDeductionsDataTable : global::System.Data.TypedTableBase<tblTempPayslipDeductionsRow> {
            
            /// <summary>
            /// Builds the schema in a fixed order: the key column, then the primary key over it,
            /// then three integer columns that allow DBNull. The column name strings here must
            /// match the ones used by the row properties exactly, or the row indexer throws
            /// ArgumentException.
            /// </summary>
            public tblTempPayslipDeductionsDataTable() {
                this.TableName = "tblTempPayslipDeductions";
                global::System.Data.DataColumn columnlngPKTempPayslipDeductions = this.Columns.Add("lngPKTempPayslipDeductions", typeof(int));
                // A seed and step of -1 make keys count downward, so rows created here get -1,
                // then -2, then -3, and never equal a zero or positive key.
                columnlngPKTempPayslipDeductions.AutoIncrement = true;
                columnlngPKTempPayslipDeductions.AutoIncrementSeed = -1;
                columnlngPKTempPayslipDeductions.AutoIncrementStep = -1;
                columnlngPKTempPayslipDeductions.AllowDBNull = false;
                // Setting the primary key also makes the column unique, so adding a row whose key
                // is already in the table throws a ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKTempPayslipDeductions };
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKPay", typeof(int));
                this.Columns.Add("lngFKUser", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblTempPayslipDeductionsRow this[int index] {
                get {
                    return ((tblTempPayslipDeductionsRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// NewRow goes through the NewRowFromBuilder override below, which is why this cast
            /// holds. The returned row is detached until it is passed to Rows.Add.
            /// </summary>
            public tblTempPayslipDeductionsRow NewtblTempPayslipDeductionsRow() {
                return ((tblTempPayslipDeductionsRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblTempPayslipDeductionsRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblTempPayslipDeductionsRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblTempPayslipDeductionsRow : global::System.Data.DataRow {
            
            internal tblTempPayslipDeductionsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKTempPayslipDeductions {
                get {
                    return ((int)(this["lngPKTempPayslipDeductions"]));
                }
                set {
                    this["lngPKTempPayslipDeductions"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // Unboxing DBNull.Value to int throws InvalidCastException. The catch
                        // rethrows it as a StrongTypingException naming the column and table, with
                        // the original as the inner exception. Callers can test
                        // IsNull("lngFKEmployee") on the row first.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblTempPayslipDeductions\' is DBNull.", e);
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
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblTempPayslipDeductions\' is DBNull.", e);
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
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblTempPayslipDeductions\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKUser"] = value;
                }
            }
        }
    }
}
