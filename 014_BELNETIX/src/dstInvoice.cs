/*
 * Holds invoice rows made of an auto-numbered integer key plus two nullable integer reference
 * columns, with typed access to each row. The table's constructor sets the schema. The
 * NewRowFromBuilder and GetRowType overrides make every row a tblInvoiceRow, which Count, the
 * indexer and NewtblInvoiceRow rely on when they cast. The getters for the company and customer
 * columns throw StrongTypingException when the stored value is DBNull.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstInvoice : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblInvoiceDataTable : global::System.Data.TypedTableBase<tblInvoiceRow> {
            
            public tblInvoiceDataTable() {
                this.TableName = "tblInvoice";
                global::System.Data.DataColumn columnlngPKInvoice = this.Columns.Add("lngPKInvoice", typeof(int));
                // Auto-increment with seed -1 and step -1 hands out -1, -2, -3 and so on to rows
                // added without an explicit key.
                columnlngPKInvoice.AutoIncrement = true;
                columnlngPKInvoice.AutoIncrementSeed = -1;
                columnlngPKInvoice.AutoIncrementStep = -1;
                columnlngPKInvoice.AllowDBNull = false;
                // The primary key adds a unique constraint, so a duplicate key value throws when
                // the row is added or changed.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKInvoice };
                this.Columns.Add("lngFKCompany", typeof(int));
                // Both reference columns keep default settings, so they allow DBNull and carry no
                // constraint in this table.
                this.Columns.Add("lngFKCustomer", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblInvoiceRow this[int index] {
                get {
                    // The cast is safe on type because NewRowFromBuilder creates every row; an
                    // index outside 0 to Count - 1 throws from Rows.
                    return ((tblInvoiceRow)(this.Rows[index]));
                }
            }
            
            public tblInvoiceRow NewtblInvoiceRow() {
                // The row returned is detached; Rows.Add attaches it and checks the key
                // constraint.
                return ((tblInvoiceRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblInvoiceRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblInvoiceRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblInvoiceRow : global::System.Data.DataRow {
            
            internal tblInvoiceRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKInvoice {
                get {
                    return ((int)(this["lngPKInvoice"]));
                }
                set {
                    this["lngPKInvoice"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        // The int cast fails on DBNull, and the catch rethrows it as a
                        // StrongTypingException that names the column and table.
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblInvoice\' is DBNull.", e);
                    }
                }
                set {
                    // Only an int can be assigned here; setting DBNull requires the row indexer
                    // with DBNull.Value.
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngFKCustomer {
                get {
                    try {
                        return ((int)(this["lngFKCustomer"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCustomer\' in table \'tblInvoice\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCustomer"] = value;
                }
            }
        }
    }
}
