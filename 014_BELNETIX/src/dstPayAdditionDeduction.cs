/*
 * Keeps tblPayAdditionDeduction in memory inside a typed DataSet: an auto-numbered integer key
 * plus eight nullable integer reference columns. The table's constructor defines every column in
 * one pass. NewRowFromBuilder and GetRowType make the base DataTable build
 * tblPayAdditionDeductionRow objects, so the indexer and NewtblPayAdditionDeductionRow can cast
 * the rows it returns. Each row property maps to one column by name. Reading an unset reference
 * column throws a StrongTypingException rather than returning a default.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPayAdditionDeduction : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPayAdditionDeductionDataTable : global::System.Data.TypedTableBase<tblPayAdditionDeductionRow> {
            
            public tblPayAdditionDeductionDataTable() {
                this.TableName = "tblPayAdditionDeduction";
                // The key counts down from -1 in steps of -1, so the first three rows created get
                // -1, -2 and -3. With AllowDBNull false and the primary key set next, every row
                // must carry a distinct key.
                global::System.Data.DataColumn columnlngPKPayAdditionDeduction = this.Columns.Add("lngPKPayAdditionDeduction", typeof(int));
                columnlngPKPayAdditionDeduction.AutoIncrement = true;
                columnlngPKPayAdditionDeduction.AutoIncrementSeed = -1;
                columnlngPKPayAdditionDeduction.AutoIncrementStep = -1;
                columnlngPKPayAdditionDeduction.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPayAdditionDeduction };
                // All eight of these columns keep the default AllowDBNull of true, so any of them
                // may stay DBNull on a given row.
                this.Columns.Add("lngFKAdditionDeduction", typeof(int));
                this.Columns.Add("lngFKBankAccount", typeof(int));
                this.Columns.Add("lngFKBillingRate", typeof(int));
                this.Columns.Add("lngFKCustomer", typeof(int));
                this.Columns.Add("lngFKDepartment", typeof(int));
                this.Columns.Add("lngFKGeneralLedger", typeof(int));
                this.Columns.Add("lngFKLUPaymentMethod", typeof(int));
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Returns the row at the position with its typed class. An index below 0 or at or past
            /// Count makes the row collection throw.
            /// </summary>
            public tblPayAdditionDeductionRow this[int index] {
                get {
                    return ((tblPayAdditionDeductionRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// NewRow yields a detached row that is not yet in Rows. The caller must add it before
            /// it is counted or checked against the primary key.
            /// </summary>
            public tblPayAdditionDeductionRow NewtblPayAdditionDeductionRow() {
                return ((tblPayAdditionDeductionRow)(this.NewRow()));
            }
            
            /// <summary>
            /// NewRow calls this override to build each row, which is what makes the cast to
            /// tblPayAdditionDeductionRow valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPayAdditionDeductionRow(builder);
            }
            
            /// <summary>
            /// Tells the base DataTable which row class this table uses.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblPayAdditionDeductionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPayAdditionDeductionRow : global::System.Data.DataRow {
            
            internal tblPayAdditionDeductionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The key column refuses nulls, so no DBNull catch is needed. Writing a value that
            /// another row in the table already has violates the primary key and throws.
            /// </summary>
            public int lngPKPayAdditionDeduction {
                get {
                    return ((int)(this["lngPKPayAdditionDeduction"]));
                }
                set {
                    this["lngPKPayAdditionDeduction"] = value;
                }
            }
            
            /// <summary>
            /// Because the column is typed int, a DBNull cell is the only way the cast fails. The
            /// catch reports it as a StrongTypingException naming this column and table.
            /// </summary>
            public int lngFKAdditionDeduction {
                get {
                    try {
                        return ((int)(this["lngFKAdditionDeduction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAdditionDeduction\' in table \'tblPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                // The value is a non-nullable int, so this setter cannot put the cell back to
                // DBNull. Clearing it needs the row indexer with DBNull.Value.
                set {
                    this["lngFKAdditionDeduction"] = value;
                }
            }
            
            /// <summary>
            /// This getter reads the same way as lngFKAdditionDeduction: an unset cell throws a
            /// StrongTypingException instead of yielding zero.
            /// </summary>
            public int lngFKBankAccount {
                get {
                    try {
                        return ((int)(this["lngFKBankAccount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBankAccount\' in table \'tblPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBankAccount"] = value;
                }
            }
            
            /// <summary>
            /// This is the same DBNull-to-StrongTypingException pattern, applied to the
            /// billing-rate reference column.
            /// </summary>
            public int lngFKBillingRate {
                get {
                    try {
                        return ((int)(this["lngFKBillingRate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBillingRate\' in table \'tblPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBillingRate"] = value;
                }
            }
            
            public int lngFKCustomer {
                get {
                    try {
                        return ((int)(this["lngFKCustomer"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCustomer\' in table \'tblPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCustomer"] = value;
                }
            }
            
            public int lngFKDepartment {
                get {
                    try {
                        return ((int)(this["lngFKDepartment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKDepartment\' in table \'tblPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKDepartment"] = value;
                }
            }
            
            public int lngFKGeneralLedger {
                get {
                    try {
                        return ((int)(this["lngFKGeneralLedger"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKGeneralLedger\' in table \'tblPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKGeneralLedger"] = value;
                }
            }
            
            /// <summary>
            /// This read also throws when the cell is unset. Test it with IsNull first when the
            /// value is optional.
            /// </summary>
            public int lngFKLUPaymentMethod {
                get {
                    try {
                        return ((int)(this["lngFKLUPaymentMethod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPaymentMethod\' in table \'tblPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPaymentMethod"] = value;
                }
            }
            
            /// <summary>
            /// This getter follows the same DBNull handling as the other reference columns in this
            /// row.
            /// </summary>
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
