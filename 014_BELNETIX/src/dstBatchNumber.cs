/*
 * Holds batch numbers in memory, each row pairing a negative key generated by the table with an
 * int batch number. The table constructor sets up both columns, and the overrides make the table
 * build and report tblBatchNumberRow, which the typed indexer and NewtblBatchNumberRow cast to.
 * Reading lngBatchNumber while it holds DBNull throws StrongTypingException instead of returning a
 * number.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstBatchNumber : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblBatchNumberDataTable : global::System.Data.TypedTableBase<tblBatchNumberRow> {
            
            public tblBatchNumberDataTable() {
                this.TableName = "tblBatchNumber";
                global::System.Data.DataColumn columnlngPKBatchNumber = this.Columns.Add("lngPKBatchNumber", typeof(int));
                columnlngPKBatchNumber.AutoIncrement = true;
                columnlngPKBatchNumber.AutoIncrementSeed = -1;
                // Each new row takes the next key down from -1, so three new rows get -1, -2 and
                // -3, keeping locally made keys negative.
                columnlngPKBatchNumber.AutoIncrementStep = -1;
                columnlngPKBatchNumber.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKBatchNumber };
                // The batch number has no unique or auto-increment rule, so several rows may share
                // one value, and new rows hold DBNull until it is set.
                this.Columns.Add("lngBatchNumber", typeof(int));
            }
            
            public int Count {
                get {
                    // This includes deleted rows not yet accepted, so it can exceed the number of
                    // live rows.
                    return this.Rows.Count;
                }
            }
            
            public tblBatchNumberRow this[int index] {
                get {
                    return ((tblBatchNumberRow)(this.Rows[index]));
                }
            }
            
            public tblBatchNumberRow NewtblBatchNumberRow() {
                // The row starts detached, with its key already assigned, and counts only once it
                // is added to Rows.
                return ((tblBatchNumberRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblBatchNumberRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblBatchNumberRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblBatchNumberRow : global::System.Data.DataRow {
            
            internal tblBatchNumberRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKBatchNumber {
                get {
                    return ((int)(this["lngPKBatchNumber"]));
                }
                set {
                    this["lngPKBatchNumber"] = value;
                }
            }
            
            public int lngBatchNumber {
                get {
                    try {
                        return ((int)(this["lngBatchNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // DBNull fails the int cast, so it is rethrown with a message naming the
                        // column and with the original kept inside.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngBatchNumber\' in table \'tblBatchNumber\' is DBNull.", e);
                    }
                }
                set {
                    this["lngBatchNumber"] = value;
                }
            }
        }
    }
}
