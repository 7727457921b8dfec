/*
 * Holds a table whose rows carry only an auto-numbered integer key, with typed access to them. The
 * constructor defines that one column as the non-null primary key. The NewRowFromBuilder and
 * GetRowType overrides make every row a tblLUAEORow, so the indexer and NewtblLUAEORow can cast
 * without checks.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstLUAEO : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblLUAEODataTable : global::System.Data.TypedTableBase<tblLUAEORow> {
            
            public tblLUAEODataTable() {
                this.TableName = "tblLUAEO";
                global::System.Data.DataColumn columnlngPKLUAEO = this.Columns.Add("lngPKLUAEO", typeof(int));
                // With seed -1 and step -1, rows added without an explicit key receive -1, -2, -3
                // and so on.
                columnlngPKLUAEO.AutoIncrement = true;
                columnlngPKLUAEO.AutoIncrementSeed = -1;
                columnlngPKLUAEO.AutoIncrementStep = -1;
                columnlngPKLUAEO.AllowDBNull = false;
                // The primary key adds a unique constraint, so a second row with the same key
                // throws when it is added.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKLUAEO };
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblLUAEORow this[int index] {
                get {
                    return ((tblLUAEORow)(this.Rows[index]));
                }
            }
            
            public tblLUAEORow NewtblLUAEORow() {
                // The row returned is detached and joins the table only after Rows.Add.
                return ((tblLUAEORow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblLUAEORow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblLUAEORow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblLUAEORow : global::System.Data.DataRow {
            
            internal tblLUAEORow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLUAEO {
                get {
                    // There is no DBNull guard because the only column disallows nulls and is
                    // filled by auto-increment.
                    return ((int)(this["lngPKLUAEO"]));
                }
                set {
                    this["lngPKLUAEO"] = value;
                }
            }
        }
    }
}
