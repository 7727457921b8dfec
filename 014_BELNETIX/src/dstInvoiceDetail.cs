/*
 * Holds invoice line rows under an auto-numbered integer key, with a description, a double amount
 * and several integer reference columns, and gives typed access to them. The constructor builds
 * the schema. NewRow goes through NewRowFromBuilder and GetRowType so every row is a
 * tblInvoiceDetailRow, which the indexer and NewtblInvoiceDetailRow cast to. Only the key column
 * is constrained. The eight other columns accept DBNull, and each getter turns a DBNull read into
 * StrongTypingException. Setters write straight through the row indexer by column name.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstInvoiceDetail : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblInvoiceDetailDataTable : global::System.Data.TypedTableBase<tblInvoiceDetailRow> {
            
            public tblInvoiceDetailDataTable() {
                this.TableName = "tblInvoiceDetail";
                global::System.Data.DataColumn columnlngPKInvoiceDetail = this.Columns.Add("lngPKInvoiceDetail", typeof(int));
                // The key counts down: rows added without a key receive -1, then -2, then -3.
                columnlngPKInvoiceDetail.AutoIncrement = true;
                columnlngPKInvoiceDetail.AutoIncrementSeed = -1;
                columnlngPKInvoiceDetail.AutoIncrementStep = -1;
                columnlngPKInvoiceDetail.AllowDBNull = false;
                // The primary key adds a unique constraint, so adding or changing a row to an
                // existing key throws.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKInvoiceDetail };
                this.Columns.Add("lngFKInvoice", typeof(int));
                this.Columns.Add("strDescription", typeof(string));
                // The amount is stored as a double, so its getter casts to double and throws if
                // the column holds anything other than a boxed double.
                this.Columns.Add("dblAmount", typeof(double));
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKAdditionDeduction", typeof(int));
                this.Columns.Add("lngFKBillingRate", typeof(int));
                this.Columns.Add("lngFKPayAdditionDeduction", typeof(int));
                // lngPayPeriod is a plain nullable int column, like the foreign-key columns added
                // before it.
                this.Columns.Add("lngPayPeriod", typeof(int));
            }
            
            public int Count {
                get {
                    // Rows whose deletion has not yet been accepted are still held in Rows and are
                    // included in this count.
                    return this.Rows.Count;
                }
            }
            
            public tblInvoiceDetailRow this[int index] {
                get {
                    // An index outside 0 to Count - 1 throws from Rows; the cast itself holds
                    // because NewRowFromBuilder creates every row.
                    return ((tblInvoiceDetailRow)(this.Rows[index]));
                }
            }
            
            public tblInvoiceDetailRow NewtblInvoiceDetailRow() {
                // The returned row is detached and only joins the table, with its key checked,
                // after Rows.Add.
                return ((tblInvoiceDetailRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // DataTable.NewRow calls this override to construct rows, which is what makes the
                // typed casts elsewhere valid.
                return new tblInvoiceDetailRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                // Lets DataTable know that the row type is tblInvoiceDetailRow, for example when
                // it builds arrays of rows.
                return typeof(tblInvoiceDetailRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblInvoiceDetailRow : global::System.Data.DataRow {
            
            internal tblInvoiceDetailRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKInvoiceDetail {
                get {
                    // There is no DBNull guard because the key column disallows nulls and is
                    // filled by auto-increment.
                    return ((int)(this["lngPKInvoiceDetail"]));
                }
                set {
                    this["lngPKInvoiceDetail"] = value;
                }
            }
            
            public int lngFKInvoice {
                get {
                    try {
                        // The int cast fails on DBNull, and the catch rethrows it as a
                        // StrongTypingException naming the column and table.
                        return ((int)(this["lngFKInvoice"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKInvoice\' in table \'tblInvoiceDetail\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKInvoice"] = value;
                }
            }
            
            public string strDescription {
                get {
                    try {
                        // A null description is reported as a StrongTypingException rather than as
                        // a null string, so callers check for DBNull first.
                        return ((string)(this["strDescription"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strDescription\' in table \'tblInvoiceDetail\' is DBNull.", e);
                    }
                }
                set {
                    this["strDescription"] = value;
                }
            }
            
            public double dblAmount {
                get {
                    try {
                        // An unset amount raises StrongTypingException instead of reading as 0.0.
                        return ((double)(this["dblAmount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblAmount\' in table \'tblInvoiceDetail\' is DBNull.", e);
                    }
                }
                set {
                    // The setter takes a double, so it cannot clear the amount; that needs
                    // this["dblAmount"] = DBNull.Value.
                    this["dblAmount"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblInvoiceDetail\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngFKAdditionDeduction {
                get {
                    try {
                        return ((int)(this["lngFKAdditionDeduction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAdditionDeduction\' in table \'tblInvoiceDetail\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKAdditionDeduction"] = value;
                }
            }
            
            public int lngFKBillingRate {
                get {
                    try {
                        return ((int)(this["lngFKBillingRate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBillingRate\' in table \'tblInvoiceDetail\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBillingRate"] = value;
                }
            }
            
            public int lngFKPayAdditionDeduction {
                get {
                    try {
                        return ((int)(this["lngFKPayAdditionDeduction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPayAdditionDeduction\' in table \'tblInvoiceDetail\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPayAdditionDeduction"] = value;
                }
            }
            
            public int lngPayPeriod {
                get {
                    try {
                        // Follows the same rule as the other int columns: a stored DBNull throws
                        // StrongTypingException.
                        return ((int)(this["lngPayPeriod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPayPeriod\' in table \'tblInvoiceDetail\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPayPeriod"] = value;
                }
            }
        }
    }
}
