/*
 * Keeps an in-memory table of rows, each pairing a generated integer key with one nullable integer
 * column, with typed access built on the standard DataSet classes. The nested table defines its
 * schema in its constructor. Its row-factory override makes every row it creates a
 * tblEmployeeBFRow, which is why the indexer and NewtblEmployeeBFRow can cast without failing. A
 * row from NewtblEmployeeBFRow is detached until the caller adds it to Rows.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstEmployeeBF : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblEmployeeBFDataTable : global::System.Data.TypedTableBase<tblEmployeeBFRow> {
            
            public tblEmployeeBFDataTable() {
                this.TableName = "tblEmployeeBF";
                // With seed -1 and step -1, new rows get keys -1, -2, -3 in the order they are
                // created, so keys made locally are always negative.
                global::System.Data.DataColumn columnlngPKEmployeeBF = this.Columns.Add("lngPKEmployeeBF", typeof(int));
                columnlngPKEmployeeBF.AutoIncrement = true;
                columnlngPKEmployeeBF.AutoIncrementSeed = -1;
                columnlngPKEmployeeBF.AutoIncrementStep = -1;
                columnlngPKEmployeeBF.AllowDBNull = false;
                // As the primary key, this column must be unique: adding a row, or changing a key,
                // so that two rows share a key value throws ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKEmployeeBF };
                this.Columns.Add("lngFKEmployee", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblEmployeeBFRow this[int index] {
                get {
                    return ((tblEmployeeBFRow)(this.Rows[index]));
                }
            }
            
            public tblEmployeeBFRow NewtblEmployeeBFRow() {
                return ((tblEmployeeBFRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base NewRow calls this. Without it NewRow would return a plain DataRow, and the
            /// cast in NewtblEmployeeBFRow would throw InvalidCastException.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblEmployeeBFRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblEmployeeBFRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblEmployeeBFRow : global::System.Data.DataRow {
            
            internal tblEmployeeBFRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKEmployeeBF {
                get {
                    return ((int)(this["lngPKEmployeeBF"]));
                }
                set {
                    this["lngPKEmployeeBF"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // The column allows DBNull, and casting DBNull to int throws
                        // InvalidCastException, which is rethrown as StrongTypingException. Call
                        // IsNull("lngFKEmployee") before reading a row that may not have the value
                        // set.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblEmployeeBF\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
        }
    }
}
