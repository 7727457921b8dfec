/*
 * Keeps the single table tblPayASPP in memory inside a typed DataSet, with an auto-numbered
 * integer key and one nullable integer column. The table's constructor defines this schema. Its
 * NewRowFromBuilder and GetRowType overrides ensure that every row the base DataTable creates is a
 * tblPayASPPRow, which the indexer and NewtblPayASPPRow then cast to.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPayASPP : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPayASPPDataTable : global::System.Data.TypedTableBase<tblPayASPPRow> {
            
            public tblPayASPPDataTable() {
                this.TableName = "tblPayASPP";
                // A seed and step of -1 number new rows -1, -2, -3 and so on, keeping in-memory
                // keys negative. The column disallows nulls and, as the primary key, must be
                // unique.
                global::System.Data.DataColumn columnlngPKPayASPP = this.Columns.Add("lngPKPayASPP", typeof(int));
                columnlngPKPayASPP.AutoIncrement = true;
                columnlngPKPayASPP.AutoIncrementSeed = -1;
                columnlngPKPayASPP.AutoIncrementStep = -1;
                columnlngPKPayASPP.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPayASPP };
                // This column is left nullable by default, so a row can exist without a value in
                // it.
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPayASPPRow this[int index] {
                get {
                    return ((tblPayASPPRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row comes back detached and joins the table only when it is passed to Rows.Add.
            /// </summary>
            public tblPayASPPRow NewtblPayASPPRow() {
                return ((tblPayASPPRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPayASPPRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPayASPPRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPayASPPRow : global::System.Data.DataRow {
            
            internal tblPayASPPRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPayASPP {
                get {
                    return ((int)(this["lngPKPayASPP"]));
                }
                set {
                    this["lngPKPayASPP"] = value;
                }
            }
            
            /// <summary>
            /// With the column typed int, the cast can fail only on DBNull. The catch turns that
            /// failure into a StrongTypingException naming the column and table. Callers that allow
            /// an unset value can test the cell with IsNull before reading it.
            /// </summary>
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPayASPP\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
