/*
 * Defines a typed table, nested in a typed DataSet, whose rows each carry a negative, locally
 * generated key and an optional employee integer. Constructing the table sets up the schema and
 * primary key. NewtblP46ExPatDeclarationRow returns rows built by the NewRowFromBuilder override.
 * The row class exposes both columns as typed properties.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstP46ExPatDeclaration : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblP46ExPatDeclarationDataTable : global::System.Data.TypedTableBase<tblP46ExPatDeclarationRow> {
            
            public tblP46ExPatDeclarationDataTable() {
                this.TableName = "tblP46ExPatDeclaration";
                // With seed -1 and step -1, three rows created in turn receive -1, -2 and -3.
                // DBNull is refused, and the primary key makes a duplicate key fail when the row
                // is added or changed in the table.
                global::System.Data.DataColumn columnlngPKP46ExPatDeclaration = this.Columns.Add("lngPKP46ExPatDeclaration", typeof(int));
                columnlngPKP46ExPatDeclaration.AutoIncrement = true;
                columnlngPKP46ExPatDeclaration.AutoIncrementSeed = -1;
                columnlngPKP46ExPatDeclaration.AutoIncrementStep = -1;
                columnlngPKP46ExPatDeclaration.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKP46ExPatDeclaration };
                this.Columns.Add("lngFKEmployee", typeof(int));
            }
            
            /// <summary>
            /// Mirrors Rows.Count, so it returns 0 for an empty table.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblP46ExPatDeclarationRow this[int index] {
                get {
                    return ((tblP46ExPatDeclarationRow)(this.Rows[index]));
                }
            }
            
            public tblP46ExPatDeclarationRow NewtblP46ExPatDeclarationRow() {
                return ((tblP46ExPatDeclarationRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base NewRow calls this, which is why NewtblP46ExPatDeclarationRow can cast its
            /// result without a check.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblP46ExPatDeclarationRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblP46ExPatDeclarationRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblP46ExPatDeclarationRow : global::System.Data.DataRow {
            
            internal tblP46ExPatDeclarationRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Setting this on a row already in the table to a value another row holds violates the
            /// primary key and throws.
            /// </summary>
            public int lngPKP46ExPatDeclaration {
                get {
                    return ((int)(this["lngPKP46ExPatDeclaration"]));
                }
                set {
                    this["lngPKP46ExPatDeclaration"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // Reading an empty lngFKEmployee throws StrongTypingException, which
                        // carries the cast failure as its inner exception.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblP46ExPatDeclaration\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
        }
    }
}
