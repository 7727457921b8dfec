/*
 * Holds rows of a string name and a double amount in memory, read and written through typed
 * properties instead of raw column lookups. The table's constructor defines both columns.
 * NewtblLURegularChargeRow goes through the base NewRow, which calls the NewRowFromBuilder
 * override, so each row it returns is a tblLURegularChargeRow. A new row must still be added to
 * Rows before Count or the indexer can see it. No primary key is set, so two rows may hold the
 * same name and amount.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstLURegularCharge : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblLURegularChargeDataTable : global::System.Data.TypedTableBase<tblLURegularChargeRow> {
            
            /// <summary>
            /// Neither column is a key and both allow DBNull, so a fresh row holds DBNull in each
            /// until a value is assigned.
            /// </summary>
            public tblLURegularChargeDataTable() {
                this.TableName = "tblLURegularCharge";
                this.Columns.Add("strName", typeof(string));
                this.Columns.Add("dblAmount", typeof(double));
            }
            
            /// <summary>
            /// Looks the column up by name on every call; if the name stops matching the one added
            /// in the constructor, the lookup returns null.
            /// </summary>
            public global::System.Data.DataColumn strNameColumn {
                get {
                    return this.Columns["strName"];
                }
            }
            
            public global::System.Data.DataColumn dblAmountColumn {
                get {
                    return this.Columns["dblAmount"];
                }
            }
            
            /// <summary>
            /// Gives the same value as Rows.Count, so it counts only rows attached to the table and
            /// not rows that were built but never added.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts the stored base row to the typed row; an index outside 0 to Count - 1 throws,
            /// so with 3 rows only 0, 1 and 2 are valid.
            /// </summary>
            public tblLURegularChargeRow this[int index] {
                get {
                    return ((tblLURegularChargeRow)(this.Rows[index]));
                }
            }
            
            public tblLURegularChargeRow NewtblLURegularChargeRow() {
                return ((tblLURegularChargeRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base NewRow calls this, and returning the typed row here is what lets the cast
            /// in NewtblLURegularChargeRow succeed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblLURegularChargeRow(builder);
            }
            
            /// <summary>
            /// Tells the base table which row class it builds, matching what NewRowFromBuilder
            /// returns.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblLURegularChargeRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblLURegularChargeRow : global::System.Data.DataRow {
            
            internal tblLURegularChargeRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public string strName {
                get {
                    try {
                        // DBNull cannot be cast to string, so reading an unset name raises
                        // InvalidCastException, which is rethrown as StrongTypingException with
                        // the cause attached.
                        return ((string)(this["strName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strName\' in table \'tblLURegularCharge\' is DBNull.", e);
                    }
                }
                set {
                    this["strName"] = value;
                }
            }
            
            public double dblAmount {
                get {
                    try {
                        // The column type keeps any stored value a double, so only DBNull makes
                        // this unboxing fail.
                        return ((double)(this["dblAmount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblAmount\' in table \'tblLURegularCharge\' is DBNull.", e);
                    }
                }
                set {
                    this["dblAmount"] = value;
                }
            }
        }
    }
}
