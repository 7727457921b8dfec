/*
 * Declares a typed DataSet around one table that pairs an auto-numbered int key with eight
 * nullable int columns, and a row class that gives each column an int property. The table
 * constructor builds the schema once. NewtblEmployeeAdditionDeductionRow goes through the base
 * NewRow, and the base then calls the NewRowFromBuilder override, so every row is the typed row
 * class and the indexer cast holds. Keys count down from -1. Getters for the eight nullable
 * columns turn a DBNull read into StrongTypingException, while setters accept only int values.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstEmployeeAdditionDeduction : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblEmployeeAdditionDeductionDataTable : global::System.Data.TypedTableBase<tblEmployeeAdditionDeductionRow> {
            
            public tblEmployeeAdditionDeductionDataTable() {
                this.TableName = "tblEmployeeAdditionDeduction";
                global::System.Data.DataColumn columnlngPKEmployeeAdditionDeduction = this.Columns.Add("lngPKEmployeeAdditionDeduction", typeof(int));
                // Seed -1 with step -1 makes added rows take keys -1, -2, -3 and so on. Since the
                // column is the primary key and refuses null, each row has a distinct non-null
                // key.
                columnlngPKEmployeeAdditionDeduction.AutoIncrement = true;
                columnlngPKEmployeeAdditionDeduction.AutoIncrementSeed = -1;
                columnlngPKEmployeeAdditionDeduction.AutoIncrementStep = -1;
                columnlngPKEmployeeAdditionDeduction.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKEmployeeAdditionDeduction };
                // None of these eight columns sets AllowDBNull, so they all accept null and are
                // DBNull in a new row until assigned.
                this.Columns.Add("lngFKAdditionDeduction", typeof(int));
                this.Columns.Add("lngFKBankAccount", typeof(int));
                this.Columns.Add("lngFKBillingRate", typeof(int));
                this.Columns.Add("lngFKCustomer", typeof(int));
                this.Columns.Add("lngFKDepartment", typeof(int));
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKGeneralLedger", typeof(int));
                this.Columns.Add("lngFKLUPaymentMethod", typeof(int));
            }
            
            public int Count {
                get {
                    // Counts only the rows in Rows. A row from NewtblEmployeeAdditionDeductionRow
                    // adds to this count only after Rows.Add.
                    return this.Rows.Count;
                }
            }
            
            public tblEmployeeAdditionDeductionRow this[int index] {
                get {
                    // The cast is valid because every row is built by NewRowFromBuilder. An index
                    // equal to Count or below zero throws from Rows.
                    return ((tblEmployeeAdditionDeductionRow)(this.Rows[index]));
                }
            }
            
            public tblEmployeeAdditionDeductionRow NewtblEmployeeAdditionDeductionRow() {
                // The row comes back detached with every non-key column DBNull. Set the needed
                // columns, then call Rows.Add, where the key constraint is checked.
                return ((tblEmployeeAdditionDeductionRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // The base table calls this for each new row. Returning the typed class is what
                // keeps the typed indexer and NewtblEmployeeAdditionDeductionRow casts safe.
                return new tblEmployeeAdditionDeductionRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                // Reports the same row class that NewRowFromBuilder builds.
                return typeof(tblEmployeeAdditionDeductionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblEmployeeAdditionDeductionRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Rows are created only inside the assembly, through the table's NewRow.
            /// </summary>
            internal tblEmployeeAdditionDeductionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKEmployeeAdditionDeduction {
                get {
                    // The key getter has no DBNull handling because the column refuses null.
                    return ((int)(this["lngPKEmployeeAdditionDeduction"]));
                }
                set {
                    this["lngPKEmployeeAdditionDeduction"] = value;
                }
            }
            
            public int lngFKAdditionDeduction {
                get {
                    try {
                        // A DBNull value fails the int cast. The catch rethrows it as
                        // StrongTypingException naming this column and table, keeping the original
                        // error as the inner exception.
                        return ((int)(this["lngFKAdditionDeduction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAdditionDeduction\' in table \'tblEmployeeAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKAdditionDeduction"] = value;
                }
            }
            
            public int lngFKBankAccount {
                get {
                    try {
                        // Each column is checked on its own. A row with only lngFKEmployee set
                        // still throws here, because this column stays DBNull.
                        return ((int)(this["lngFKBankAccount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBankAccount\' in table \'tblEmployeeAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBankAccount"] = value;
                }
            }
            
            public int lngFKBillingRate {
                get {
                    try {
                        // The same DBNull rule applies, and the setter offers no way back to null,
                        // so clearing the value takes the column indexer with DBNull.Value.
                        return ((int)(this["lngFKBillingRate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBillingRate\' in table \'tblEmployeeAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBillingRate"] = value;
                }
            }
            
            public int lngFKCustomer {
                get {
                    try {
                        // Reading this before assigning it throws StrongTypingException rather
                        // than returning 0.
                        return ((int)(this["lngFKCustomer"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCustomer\' in table \'tblEmployeeAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCustomer"] = value;
                }
            }
            
            public int lngFKDepartment {
                get {
                    try {
                        // An unset department value surfaces as StrongTypingException, not as a
                        // default int.
                        return ((int)(this["lngFKDepartment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKDepartment\' in table \'tblEmployeeAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKDepartment"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // This column is nullable like the others here, so a row added without it
                        // set throws on read.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblEmployeeAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngFKGeneralLedger {
                get {
                    try {
                        // The cast succeeds only once an int has been stored. Until then the catch
                        // turns the failure into StrongTypingException.
                        return ((int)(this["lngFKGeneralLedger"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKGeneralLedger\' in table \'tblEmployeeAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKGeneralLedger"] = value;
                }
            }
            
            public int lngFKLUPaymentMethod {
                get {
                    try {
                        // This is the last typed column, and it follows the same rule: DBNull on
                        // read throws StrongTypingException, and any int assignment replaces the
                        // stored value.
                        return ((int)(this["lngFKLUPaymentMethod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPaymentMethod\' in table \'tblEmployeeAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPaymentMethod"] = value;
                }
            }
        }
    }
}
