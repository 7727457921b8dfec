/*
 * Defines an in-memory table of planned-resource rows, each with an auto-numbered integer key and
 * one nullable integer column, lngFKUser. The constructor sets up the schema and primary key. The
 * table's NewRow produces tblPlannedResourceRow instances through NewRowFromBuilder. Their
 * properties read and write the columns by name, and reading lngFKUser while it holds DBNull
 * throws StrongTypingException.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPlannedResource : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPlannedResourceDataTable : global::System.Data.TypedTableBase<tblPlannedResourceRow> {
            
            public tblPlannedResourceDataTable() {
                this.TableName = "tblPlannedResource";
                global::System.Data.DataColumn columnlngPKPlannedResource = this.Columns.Add("lngPKPlannedResource", typeof(int));
                columnlngPKPlannedResource.AutoIncrement = true;
                columnlngPKPlannedResource.AutoIncrementSeed = -1;
                // A negative step paired with a -1 seed numbers new in-memory rows -1, then -2,
                // then -3.
                columnlngPKPlannedResource.AutoIncrementStep = -1;
                columnlngPKPlannedResource.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPlannedResource };
                // This column allows DBNull and has no default, so a new row holds DBNull in it
                // until assigned.
                this.Columns.Add("lngFKUser", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Called when the table creates a row. It returns the typed row, so results of NewRow
            /// can be cast to tblPlannedResourceRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPlannedResourceRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPlannedResourceRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPlannedResourceRow : global::System.Data.DataRow {
            
            internal tblPlannedResourceRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// There is no DBNull guard here, because the key column is auto-filled and refuses
            /// DBNull.
            /// </summary>
            public int lngPKPlannedResource {
                get {
                    return ((int)(this["lngPKPlannedResource"]));
                }
                set {
                    this["lngPKPlannedResource"] = value;
                }
            }
            
            public int lngFKUser {
                get {
                    try {
                        return ((int)(this["lngFKUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // A failed cast from DBNull is rethrown as StrongTypingException, with the
                        // original exception kept inside.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblPlannedResource\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKUser"] = value;
                }
            }
        }
    }
}
