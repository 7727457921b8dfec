/*
 * Defines the table tblEmployeeSMP inside the dstEmployeeSMP DataSet, with a typed row class whose
 * int properties replace name lookups and casts. The constructor sets up the key and the nullable
 * lngFKEmployee column. Because NewRowFromBuilder returns tblEmployeeSMPRow, every row made by the
 * base class's NewRow has that type, which the indexer and NewtblEmployeeSMPRow rely on when they
 * cast. Reading an empty lngFKEmployee raises a StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstEmployeeSMP : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblEmployeeSMPDataTable : global::System.Data.TypedTableBase<tblEmployeeSMPRow> {
            
            /// <summary>
            /// lngPKEmployeeSMP auto-numbers downward from -1 (giving -1, -2, -3) and refuses
            /// nulls. As the primary key it must be unique among the table's rows, so adding a
            /// duplicate throws. lngFKEmployee keeps the defaults and may hold DBNull.
            /// </summary>
            public tblEmployeeSMPDataTable() {
                this.TableName = "tblEmployeeSMP";
                global::System.Data.DataColumn columnlngPKEmployeeSMP = this.Columns.Add("lngPKEmployeeSMP", typeof(int));
                columnlngPKEmployeeSMP.AutoIncrement = true;
                columnlngPKEmployeeSMP.AutoIncrementSeed = -1;
                columnlngPKEmployeeSMP.AutoIncrementStep = -1;
                columnlngPKEmployeeSMP.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKEmployeeSMP };
                this.Columns.Add("lngFKEmployee", typeof(int));
            }
            
            /// <summary>
            /// Includes rows whose state is Deleted, because Rows keeps them until AcceptChanges.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblEmployeeSMPRow this[int index] {
                get {
                    return ((tblEmployeeSMPRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row stays detached until added with Rows.Add, so Count does not see it
            /// before then.
            /// </summary>
            public tblEmployeeSMPRow NewtblEmployeeSMPRow() {
                return ((tblEmployeeSMPRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblEmployeeSMPRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblEmployeeSMPRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblEmployeeSMPRow : global::System.Data.DataRow {
            
            internal tblEmployeeSMPRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKEmployeeSMP {
                get {
                    return ((int)(this["lngPKEmployeeSMP"]));
                }
                set {
                    this["lngPKEmployeeSMP"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // A DBNull in the field fails the int cast; the InvalidCastException
                        // becomes the inner exception of the StrongTypingException. Test
                        // IsNull("lngFKEmployee") before reading when the value can be missing.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblEmployeeSMP\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
        }
    }
}
