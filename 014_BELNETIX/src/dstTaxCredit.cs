/*
 * Declares the tblTaxCredit table in dstTaxCredit and its typed row, with one auto-numbered
 * integer key and one nullable integer lngFKEmployee. The constructor sets up the schema once for
 * each table instance. The row class then reads and writes columns by name. The table's creation
 * overrides keep its rows of type tblTaxCreditRow, so NewtblTaxCreditRow and the indexer can cast
 * them.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstTaxCredit : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblTaxCreditDataTable : global::System.Data.TypedTableBase<tblTaxCreditRow> {
            
            public tblTaxCreditDataTable() {
                this.TableName = "tblTaxCredit";
                global::System.Data.DataColumn columnlngPKTaxCredit = this.Columns.Add("lngPKTaxCredit", typeof(int));
                columnlngPKTaxCredit.AutoIncrement = true;
                columnlngPKTaxCredit.AutoIncrementSeed = -1;
                columnlngPKTaxCredit.AutoIncrementStep = -1;
                // Keeps DBNull out of the key, so lngPKTaxCredit can be read with a plain cast.
                columnlngPKTaxCredit.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKTaxCredit };
                // This column is nullable by default, so a newly created row holds DBNull here
                // until lngFKEmployee is assigned.
                this.Columns.Add("lngFKEmployee", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblTaxCreditRow this[int index] {
                get {
                    return ((tblTaxCreditRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row is created detached and is not part of Count until it is added to Rows.
            /// </summary>
            public tblTaxCreditRow NewtblTaxCreditRow() {
                return ((tblTaxCreditRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblTaxCreditRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblTaxCreditRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblTaxCreditRow : global::System.Data.DataRow {
            
            internal tblTaxCreditRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Setting a value that another row in the table already uses fails, because this
            /// column is the primary key.
            /// </summary>
            public int lngPKTaxCredit {
                get {
                    return ((int)(this["lngPKTaxCredit"]));
                }
                set {
                    this["lngPKTaxCredit"] = value;
                }
            }
            
            /// <summary>
            /// When the value may be absent, call IsNull("lngFKEmployee") first, since reading
            /// DBNull here ends in a StrongTypingException.
            /// </summary>
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblTaxCredit\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
        }
    }
}
