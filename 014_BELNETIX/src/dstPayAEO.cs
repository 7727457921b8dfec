/*
 * Holds one table, tblPayAEO, in memory inside a typed DataSet and gives typed access to its rows.
 * The table builds its four integer columns once in its constructor. Its NewRowFromBuilder and
 * GetRowType overrides make the base DataTable produce tblPayAEORow objects, which is why the
 * casts in the indexer and in NewtblPayAEORow succeed. Each row property reads or writes one
 * column by name, and a foreign-key read of an unset cell becomes a StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPayAEO : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPayAEODataTable : global::System.Data.TypedTableBase<tblPayAEORow> {
            
            public tblPayAEODataTable() {
                this.TableName = "tblPayAEO";
                // The key counts down from -1 by -1, so new rows here are numbered -1, -2, -3 and
                // so on. AllowDBNull false and the primary key set below make the value required
                // and unique within the table.
                global::System.Data.DataColumn columnlngPKPayAEO = this.Columns.Add("lngPKPayAEO", typeof(int));
                columnlngPKPayAEO.AutoIncrement = true;
                columnlngPKPayAEO.AutoIncrementSeed = -1;
                columnlngPKPayAEO.AutoIncrementStep = -1;
                columnlngPKPayAEO.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPayAEO };
                // These three columns keep the default AllowDBNull of true, so a row may leave any
                // of them unset as DBNull.
                this.Columns.Add("lngFKEmployeeAEO", typeof(int));
                this.Columns.Add("lngFKLUAEO", typeof(int));
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts the row at the given position. An index outside 0 to Count-1 makes the
            /// underlying row collection throw.
            /// </summary>
            public tblPayAEORow this[int index] {
                get {
                    return ((tblPayAEORow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row with column defaults applied. It is not in Rows, and Count
            /// does not change until the caller adds it.
            /// </summary>
            public tblPayAEORow NewtblPayAEORow() {
                return ((tblPayAEORow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPayAEORow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPayAEORow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPayAEORow : global::System.Data.DataRow {
            
            internal tblPayAEORow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Has no DBNull guard because the constructor forbids nulls in the key column. Setting
            /// a value already held by another row in the table breaks the primary-key constraint
            /// and throws.
            /// </summary>
            public int lngPKPayAEO {
                get {
                    return ((int)(this["lngPKPayAEO"]));
                }
                set {
                    this["lngPKPayAEO"] = value;
                }
            }
            
            /// <summary>
            /// The column is typed int, so the cast fails only when the cell is DBNull. The catch
            /// reports that case with the column and table named, so an unset value never reads as
            /// zero.
            /// </summary>
            public int lngFKEmployeeAEO {
                get {
                    try {
                        return ((int)(this["lngFKEmployeeAEO"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployeeAEO\' in table \'tblPayAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployeeAEO"] = value;
                }
            }
            
            public int lngFKLUAEO {
                get {
                    try {
                        return ((int)(this["lngFKLUAEO"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUAEO\' in table \'tblPayAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUAEO"] = value;
                }
            }
            
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPayAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
