/*
 * Defines the table tblEmployeeSAP inside the dstEmployeeSAP DataSet, along with a typed row
 * class, so callers read and write columns as int properties instead of indexing by name and
 * casting. The constructor builds the schema. The DataTable base class's NewRow then calls
 * NewRowFromBuilder, so every row the table creates is a tblEmployeeSAPRow, which is why the
 * indexer and NewtblEmployeeSAPRow can cast without failing. Reading a null lngFKEmployee raises a
 * StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstEmployeeSAP : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblEmployeeSAPDataTable : global::System.Data.TypedTableBase<tblEmployeeSAPRow> {
            
            /// <summary>
            /// The key column counts down from the seed by the step, so new rows get -1, -2, -3 and
            /// so on, and it rejects nulls. Setting PrimaryKey makes the table refuse a second row
            /// with an equal key. lngFKEmployee keeps the column defaults, so it accepts nulls.
            /// </summary>
            public tblEmployeeSAPDataTable() {
                this.TableName = "tblEmployeeSAP";
                global::System.Data.DataColumn columnlngPKEmployeeSAP = this.Columns.Add("lngPKEmployeeSAP", typeof(int));
                columnlngPKEmployeeSAP.AutoIncrement = true;
                columnlngPKEmployeeSAP.AutoIncrementSeed = -1;
                columnlngPKEmployeeSAP.AutoIncrementStep = -1;
                columnlngPKEmployeeSAP.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKEmployeeSAP };
                this.Columns.Add("lngFKEmployee", typeof(int));
            }
            
            /// <summary>
            /// Rows still holds rows marked deleted until AcceptChanges runs, so they are counted
            /// here too.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblEmployeeSAPRow this[int index] {
                get {
                    return ((tblEmployeeSAPRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The returned row is detached: it has the table's schema but is not in Rows until
            /// passed to Rows.Add.
            /// </summary>
            public tblEmployeeSAPRow NewtblEmployeeSAPRow() {
                return ((tblEmployeeSAPRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblEmployeeSAPRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblEmployeeSAPRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblEmployeeSAPRow : global::System.Data.DataRow {
            
            internal tblEmployeeSAPRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKEmployeeSAP {
                get {
                    return ((int)(this["lngPKEmployeeSAP"]));
                }
                set {
                    this["lngPKEmployeeSAP"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // Casting DBNull.Value to int throws InvalidCastException, which is
                        // rethrown with the original as inner exception; call
                        // IsNull("lngFKEmployee") first when the field may be empty.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblEmployeeSAP\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
        }
    }
}
