/*
 * Defines an in-memory table of ledger rows keyed by an integer column, and gives typed access to
 * those rows. The table constructor builds the schema. NewRow goes through the NewRowFromBuilder
 * and GetRowType overrides, so every row is a tblGeneralLedgerRow, which lets Count, the indexer
 * and the row properties cast without checks. Row properties read and write values by column name.
 * The key column rejects nulls. The company and description columns may hold DBNull, and reading
 * them in that state throws StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstGeneralLedger : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblGeneralLedgerDataTable : global::System.Data.TypedTableBase<tblGeneralLedgerRow> {
            
            public tblGeneralLedgerDataTable() {
                this.TableName = "tblGeneralLedger";
                // The key column has seed -1 and step -1, so rows added without an explicit key
                // are numbered downward: -1, then -2, then -3.
                global::System.Data.DataColumn columnlngPKGeneralLedger = this.Columns.Add("lngPKGeneralLedger", typeof(int));
                columnlngPKGeneralLedger.AutoIncrement = true;
                columnlngPKGeneralLedger.AutoIncrementSeed = -1;
                columnlngPKGeneralLedger.AutoIncrementStep = -1;
                columnlngPKGeneralLedger.AllowDBNull = false;
                // Setting the primary key adds a unique constraint, so adding a row whose key is
                // already in the table throws instead of storing a duplicate.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKGeneralLedger };
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("strGLDescription", typeof(string));
            }
            
            public int Count {
                get {
                    // Rows whose deletion has not yet been accepted stay in Rows, so they are
                    // still included in this count.
                    return this.Rows.Count;
                }
            }
            
            public tblGeneralLedgerRow this[int index] {
                get {
                    // The cast holds because NewRowFromBuilder creates every row as a
                    // tblGeneralLedgerRow; an index outside 0 to Count - 1 throws from Rows.
                    return ((tblGeneralLedgerRow)(this.Rows[index]));
                }
            }
            
            public tblGeneralLedgerRow NewtblGeneralLedgerRow() {
                // The row returned is detached and joins the table only once it is passed to
                // Rows.Add.
                return ((tblGeneralLedgerRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblGeneralLedgerRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblGeneralLedgerRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblGeneralLedgerRow : global::System.Data.DataRow {
            
            internal tblGeneralLedgerRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKGeneralLedger {
                get {
                    // There is no DBNull guard here because the key column disallows nulls and
                    // receives an auto-increment value.
                    return ((int)(this["lngPKGeneralLedger"]));
                }
                set {
                    this["lngPKGeneralLedger"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        // A DBNull value fails the int cast, and the catch rethrows that
                        // InvalidCastException as a StrongTypingException that names the column
                        // and table.
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblGeneralLedger\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public string strGLDescription {
                get {
                    try {
                        // Reading a null description throws rather than returning null, so callers
                        // that allow an empty value must check the column for DBNull first.
                        return ((string)(this["strGLDescription"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strGLDescription\' in table \'tblGeneralLedger\' is DBNull.", e);
                    }
                }
                set {
                    this["strGLDescription"] = value;
                }
            }
        }
    }
}
