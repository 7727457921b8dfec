/*
 * Keeps rows in memory that pair an int lngFKCompany with an int lngNextInvoiceNumber under an int
 * key. The table constructor sets up the columns and key. NewtblNextInvoiceNumberRow supplies
 * detached rows to fill and pass to Rows.Add, and the row properties read and write each column by
 * name with an int cast.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstNextInvoiceNumber : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblNextInvoiceNumberDataTable : global::System.Data.TypedTableBase<tblNextInvoiceNumberRow> {
            
            /// <summary>
            /// The key counts down from -1, so new rows receive -1, -2, -3. Because it is the
            /// primary key, it rejects repeats with a ConstraintException.
            /// </summary>
            public tblNextInvoiceNumberDataTable() {
                this.TableName = "tblNextInvoiceNumber";
                global::System.Data.DataColumn columnlngPKNextInvoiceNumber = this.Columns.Add("lngPKNextInvoiceNumber", typeof(int));
                columnlngPKNextInvoiceNumber.AutoIncrement = true;
                columnlngPKNextInvoiceNumber.AutoIncrementSeed = -1;
                columnlngPKNextInvoiceNumber.AutoIncrementStep = -1;
                columnlngPKNextInvoiceNumber.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKNextInvoiceNumber };
                // Only the key is unique, so nothing stops two rows from carrying the same
                // lngFKCompany.
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngNextInvoiceNumber", typeof(int));
            }
            
            /// <summary>
            /// Includes rows marked Deleted until changes are accepted, since it reads Rows.Count.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Throws IndexOutOfRangeException for an index outside 0 to Count - 1.
            /// </summary>
            public tblNextInvoiceNumberRow this[int index] {
                get {
                    return ((tblNextInvoiceNumberRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The returned row is detached: it has its key but is not counted until it is added
            /// with Rows.Add.
            /// </summary>
            public tblNextInvoiceNumberRow NewtblNextInvoiceNumberRow() {
                return ((tblNextInvoiceNumberRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblNextInvoiceNumberRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblNextInvoiceNumberRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblNextInvoiceNumberRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal constructor, so rows reach callers only through the table's NewRow path.
            /// </summary>
            internal tblNextInvoiceNumberRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No DBNull guard, since the key column disallows DBNull.
            /// </summary>
            public int lngPKNextInvoiceNumber {
                get {
                    return ((int)(this["lngPKNextInvoiceNumber"]));
                }
                set {
                    this["lngPKNextInvoiceNumber"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblNextInvoiceNumber\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            /// <summary>
            /// Only reads or stores the value; nothing here advances it. A new row holds DBNull, so
            /// reading before setting throws StrongTypingException.
            /// </summary>
            public int lngNextInvoiceNumber {
                get {
                    try {
                        return ((int)(this["lngNextInvoiceNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngNextInvoiceNumber\' in table \'tblNextInvoiceNumber\' is DBNull.", e);
                    }
                }
                set {
                    this["lngNextInvoiceNumber"] = value;
                }
            }
        }
    }
}
