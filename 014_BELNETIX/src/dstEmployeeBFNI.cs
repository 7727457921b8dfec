/*
 * Keeps an in-memory table of rows, each with a generated integer key and two nullable integer
 * columns, with typed access built on the standard DataSet classes. The nested table defines its
 * schema in its constructor. NewRowFromBuilder makes every row it produces a tblEmployeeBFNIRow,
 * which lets the indexer and NewtblEmployeeBFNIRow cast the base results. Rows stay detached until
 * they are added to Rows, and every column except the key may hold DBNull.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstEmployeeBFNI : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblEmployeeBFNIDataTable : global::System.Data.TypedTableBase<tblEmployeeBFNIRow> {
            
            public tblEmployeeBFNIDataTable() {
                this.TableName = "tblEmployeeBFNI";
                // Seed -1 and step -1 number new rows -1, -2, -3 and so on. For example, the third
                // row created gets -3, so keys made here never collide with positive ones.
                global::System.Data.DataColumn columnlngPKEmployeeBFNI = this.Columns.Add("lngPKEmployeeBFNI", typeof(int));
                columnlngPKEmployeeBFNI.AutoIncrement = true;
                columnlngPKEmployeeBFNI.AutoIncrementSeed = -1;
                columnlngPKEmployeeBFNI.AutoIncrementStep = -1;
                columnlngPKEmployeeBFNI.AllowDBNull = false;
                // Setting the primary key adds a uniqueness rule: a second row with an existing
                // key value is rejected with ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKEmployeeBFNI };
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKLUNICode", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblEmployeeBFNIRow this[int index] {
                get {
                    return ((tblEmployeeBFNIRow)(this.Rows[index]));
                }
            }
            
            public tblEmployeeBFNIRow NewtblEmployeeBFNIRow() {
                return ((tblEmployeeBFNIRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base NewRow calls this factory. Returning the typed row here is what keeps the
            /// casts in the indexer and NewtblEmployeeBFNIRow from throwing InvalidCastException.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblEmployeeBFNIRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblEmployeeBFNIRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblEmployeeBFNIRow : global::System.Data.DataRow {
            
            internal tblEmployeeBFNIRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No try/catch is needed here because the key column has AllowDBNull false, so a row
            /// held in the table always has an int in it.
            /// </summary>
            public int lngPKEmployeeBFNI {
                get {
                    return ((int)(this["lngPKEmployeeBFNI"]));
                }
                set {
                    this["lngPKEmployeeBFNI"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // A new row starts with DBNull here, so reading it before it is set throws
                        // StrongTypingException, with the original InvalidCastException kept as
                        // the inner exception.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblEmployeeBFNI\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngFKLUNICode {
                get {
                    try {
                        // The same DBNull rule as lngFKEmployee applies. Each column is set
                        // separately, so a row can have one of the two filled and the other still
                        // DBNull.
                        return ((int)(this["lngFKLUNICode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUNICode\' in table \'tblEmployeeBFNI\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUNICode"] = value;
                }
            }
        }
    }
}
