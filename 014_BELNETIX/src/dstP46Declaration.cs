/*
 * Keeps rows that link a locally generated negative key to one optional employee integer, as a
 * typed table nested in a typed DataSet. The constructor builds both columns and the key.
 * NewtblP46DeclarationRow obtains typed rows through NewRow and NewRowFromBuilder. The two row
 * properties then read and write those columns by name.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstP46Declaration : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblP46DeclarationDataTable : global::System.Data.TypedTableBase<tblP46DeclarationRow> {
            
            public tblP46DeclarationDataTable() {
                this.TableName = "tblP46Declaration";
                // Keys count down from -1, so the first new row gets -1 and the second gets -2.
                // The column rejects DBNull, and the primary key rejects a repeated value.
                global::System.Data.DataColumn columnlngPKP46Declaration = this.Columns.Add("lngPKP46Declaration", typeof(int));
                columnlngPKP46Declaration.AutoIncrement = true;
                columnlngPKP46Declaration.AutoIncrementSeed = -1;
                columnlngPKP46Declaration.AutoIncrementStep = -1;
                columnlngPKP46Declaration.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKP46Declaration };
                // This column is left nullable, so lngFKEmployee can be absent on a row.
                this.Columns.Add("lngFKEmployee", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblP46DeclarationRow this[int index] {
                get {
                    return ((tblP46DeclarationRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The returned row is not yet in the table. It joins Rows only once added, and only
            /// then are the key and null rules checked against it.
            /// </summary>
            public tblP46DeclarationRow NewtblP46DeclarationRow() {
                return ((tblP46DeclarationRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblP46DeclarationRow(builder);
            }
            
            /// <summary>
            /// Tells the base table which row class to use when it builds typed row arrays.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblP46DeclarationRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblP46DeclarationRow : global::System.Data.DataRow {
            
            internal tblP46DeclarationRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKP46Declaration {
                get {
                    return ((int)(this["lngPKP46Declaration"]));
                }
                set {
                    this["lngPKP46Declaration"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // A DBNull value fails the int cast. The InvalidCastException is wrapped
                        // in StrongTypingException so the caller learns which column and table
                        // were empty.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblP46Declaration\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
        }
    }
}
