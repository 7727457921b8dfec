/*
 * Declares a typed DataSet with a table of rows holding an integer key and a nullable string. The
 * constructor creates the schema, the base DataTable builds rows through the overridden factory,
 * and the row class maps typed properties onto the columns by name; a column rename must be made
 * in the constructor, the properties and the error message alike.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstLUPensionSchemeType : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblLUPensionSchemeTypeDataTable : global::System.Data.TypedTableBase<tblLUPensionSchemeTypeRow> {
            
            public tblLUPensionSchemeTypeDataTable() {
                this.TableName = "tblLUPensionSchemeType";
                global::System.Data.DataColumn columnlngPKLUPensionSchemeType = this.Columns.Add("lngPKLUPensionSchemeType", typeof(int));
                // In-memory keys start at -1 and fall by one per row, so they stay distinct from
                // any positive key in the table.
                columnlngPKLUPensionSchemeType.AutoIncrement = true;
                columnlngPKLUPensionSchemeType.AutoIncrementSeed = -1;
                columnlngPKLUPensionSchemeType.AutoIncrementStep = -1;
                columnlngPKLUPensionSchemeType.AllowDBNull = false;
                // The primary key on a null-refusing column enforces one row per key; a duplicate
                // is rejected with a ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKLUPensionSchemeType };
                this.Columns.Add("strPensionSchemeType", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblLUPensionSchemeTypeRow this[int index] {
                get {
                    return ((tblLUPensionSchemeTypeRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Creates a detached row with the table's columns; it joins the table only through
            /// Rows.Add.
            /// </summary>
            public tblLUPensionSchemeTypeRow NewtblLUPensionSchemeTypeRow() {
                return ((tblLUPensionSchemeTypeRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base DataTable calls this when making rows, which is why the cast in
            /// NewtblLUPensionSchemeTypeRow succeeds.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblLUPensionSchemeTypeRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblLUPensionSchemeTypeRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblLUPensionSchemeTypeRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so outside code gets rows only from the table.
            /// </summary>
            internal tblLUPensionSchemeTypeRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLUPensionSchemeType {
                get {
                    return ((int)(this["lngPKLUPensionSchemeType"]));
                }
                set {
                    this["lngPKLUPensionSchemeType"] = value;
                }
            }
            
            public string strPensionSchemeType {
                get {
                    try {
                        // A DBNull value makes this cast throw; the catch converts the
                        // InvalidCastException into a StrongTypingException naming column and
                        // table.
                        return ((string)(this["strPensionSchemeType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPensionSchemeType\' in table \'tblLUPensionSchemeType\' is DBNull.", e);
                    }
                }
                set {
                    this["strPensionSchemeType"] = value;
                }
            }
        }
    }
}
