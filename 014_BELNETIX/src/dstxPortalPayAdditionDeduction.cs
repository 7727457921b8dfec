/*
 * Holds rows of integer references: each row is keyed by lngPKPayAdditionDeduction and carries
 * eight further int columns, among them lngFKPay. The nested table fixes the nine columns in order
 * and produces its rows through NewRowFromBuilder, so the casts in the indexer and in
 * NewvwPortalPayAdditionDeductionRow do not fail. The nested row class maps each column to an int
 * property. A getter unboxes the stored value and turns the InvalidCastException raised by DBNull
 * into StrongTypingException, and a setter writes back through the row's string indexer.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPortalPayAdditionDeduction : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalPayAdditionDeductionDataTable : global::System.Data.TypedTableBase<vwPortalPayAdditionDeductionRow> {
            
            /// <summary>
            /// Columns get ordinals in the order added, from 0 for lngPKPayAdditionDeduction to 8
            /// for lngFKPay, so code that reads by ordinal depends on this order.
            /// </summary>
            public vwPortalPayAdditionDeductionDataTable() {
                this.TableName = "vwPortalPayAdditionDeduction";
                this.Columns.Add("lngPKPayAdditionDeduction", typeof(int));
                this.Columns.Add("lngFKAdditionDeduction", typeof(int));
                this.Columns.Add("lngFKBankAccount", typeof(int));
                this.Columns.Add("lngFKBillingRate", typeof(int));
                this.Columns.Add("lngFKCustomer", typeof(int));
                this.Columns.Add("lngFKDepartment", typeof(int));
                this.Columns.Add("lngFKGeneralLedger", typeof(int));
                this.Columns.Add("lngFKLUPaymentMethod", typeof(int));
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            /// <summary>
            /// Returns Rows.Count, which covers rows added to this table, including rows marked
            /// deleted until AcceptChanges removes them, but not detached rows that have not yet
            /// been added.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// With Count 4, indexes 0 to 3 return rows and index 4 throws. A row marked deleted is
            /// still returned here, but reading its properties then throws.
            /// </summary>
            public vwPortalPayAdditionDeductionRow this[int index] {
                get {
                    return ((vwPortalPayAdditionDeductionRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Order of use: create the row here, set the int properties, then pass it to Rows.Add.
            /// Until a column is set it holds DBNull and reading its property throws.
            /// </summary>
            public vwPortalPayAdditionDeductionRow NewvwPortalPayAdditionDeductionRow() {
                return ((vwPortalPayAdditionDeductionRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The builder comes from the DataTable base; because the row constructor is internal,
            /// code outside this assembly gets rows only through the table.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalPayAdditionDeductionRow(builder);
            }
            
            /// <summary>
            /// Pairs with NewRowFromBuilder: both must name vwPortalPayAdditionDeductionRow.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalPayAdditionDeductionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalPayAdditionDeductionRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The builder ties the row to this table's nine columns.
            /// </summary>
            internal vwPortalPayAdditionDeductionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPayAdditionDeduction {
                get {
                    try {
                        // An unbox to int: it succeeds because the column type is int, and for
                        // DBNull it throws, which the catch reports by column and table.
                        return ((int)(this["lngPKPayAdditionDeduction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPayAdditionDeduction\' in table \'vwPortalPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                // Stores the int through the string indexer; on a row already in the table this
                // raises ColumnChanging and ColumnChanged and moves an Unchanged row to Modified.
                set {
                    this["lngPKPayAdditionDeduction"] = value;
                }
            }
            
            public int lngFKAdditionDeduction {
                get {
                    try {
                        return ((int)(this["lngFKAdditionDeduction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAdditionDeduction\' in table \'vwPortalPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKAdditionDeduction"] = value;
                }
            }
            
            /// <summary>
            /// An int property cannot hold a missing value: to clear it, write DBNull.Value through
            /// the row indexer, and read it back only after IsNull("lngFKBankAccount") is false.
            /// </summary>
            public int lngFKBankAccount {
                get {
                    try {
                        return ((int)(this["lngFKBankAccount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBankAccount\' in table \'vwPortalPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBankAccount"] = value;
                }
            }
            
            public int lngFKBillingRate {
                get {
                    try {
                        return ((int)(this["lngFKBillingRate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBillingRate\' in table \'vwPortalPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBillingRate"] = value;
                }
            }
            
            /// <summary>
            /// No constraint on this column checks the value, so any int, 0 or negative included,
            /// is stored as given.
            /// </summary>
            public int lngFKCustomer {
                get {
                    try {
                        return ((int)(this["lngFKCustomer"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCustomer\' in table \'vwPortalPayAdditionDeduction\' is DBNull.", e);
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
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKDepartment\' in table \'vwPortalPayAdditionDeduction\' is DBNull.", e);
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
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKGeneralLedger\' in table \'vwPortalPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKGeneralLedger"] = value;
                }
            }
            
            /// <summary>
            /// A value that was never set surfaces as StrongTypingException naming
            /// lngFKLUPaymentMethod, which points to the unset column.
            /// </summary>
            public int lngFKLUPaymentMethod {
                get {
                    try {
                        return ((int)(this["lngFKLUPaymentMethod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPaymentMethod\' in table \'vwPortalPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPaymentMethod"] = value;
                }
            }
            
            /// <summary>
            /// The table constructor sets no relation or constraint on lngFKPay, so nothing here
            /// checks that it matches a row elsewhere.
            /// </summary>
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'vwPortalPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
