/*
 * Defines the table tblEmployeeSPP inside the dstEmployeeSPP DataSet, plus a typed row class that
 * exposes its two int columns as properties. The constructor fixes the schema, and
 * NewRowFromBuilder makes the DataTable base class create every row as tblEmployeeSPPRow, so the
 * casts in the indexer and in NewtblEmployeeSPPRow hold. Reading a null lngFKEmployee raises a
 * StrongTypingException rather than a bare cast error.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstEmployeeSPP : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblEmployeeSPPDataTable : global::System.Data.TypedTableBase<tblEmployeeSPPRow> {
            
            /// <summary>
            /// Seed and step of -1 make the table hand out keys -1, -2, -3 in creation order.
            /// AllowDBNull false and the PrimaryKey setting together require a unique, non-null
            /// key. lngFKEmployee is left nullable.
            /// </summary>
            public tblEmployeeSPPDataTable() {
                this.TableName = "tblEmployeeSPP";
                global::System.Data.DataColumn columnlngPKEmployeeSPP = this.Columns.Add("lngPKEmployeeSPP", typeof(int));
                columnlngPKEmployeeSPP.AutoIncrement = true;
                columnlngPKEmployeeSPP.AutoIncrementSeed = -1;
                columnlngPKEmployeeSPP.AutoIncrementStep = -1;
                columnlngPKEmployeeSPP.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKEmployeeSPP };
                this.Columns.Add("lngFKEmployee", typeof(int));
            }
            
            /// <summary>
            /// Rows marked deleted but not yet accepted stay in Rows, so they are part of this
            /// count.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblEmployeeSPPRow this[int index] {
                get {
                    return ((tblEmployeeSPPRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row returned is not yet in the table; Rows.Add must follow for it to be stored
            /// and checked against the key.
            /// </summary>
            public tblEmployeeSPPRow NewtblEmployeeSPPRow() {
                return ((tblEmployeeSPPRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblEmployeeSPPRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblEmployeeSPPRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblEmployeeSPPRow : global::System.Data.DataRow {
            
            internal tblEmployeeSPPRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKEmployeeSPP {
                get {
                    return ((int)(this["lngPKEmployeeSPP"]));
                }
                set {
                    this["lngPKEmployeeSPP"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // When the field holds DBNull the cast throws InvalidCastException,
                        // wrapped here in a StrongTypingException with the original kept as inner
                        // exception. Use IsNull("lngFKEmployee") to test first.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblEmployeeSPP\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
        }
    }
}
