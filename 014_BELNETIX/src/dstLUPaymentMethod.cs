/*
 * Holds a typed DataSet around one table of rows pairing an integer key with a nullable string.
 * The constructor sets up the schema, the base DataTable builds each row through the overridden
 * factory, and typed properties on the row class map to the columns by name, so the names in the
 * constructor and the properties must stay identical.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstLUPaymentMethod : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblLUPaymentMethodDataTable : global::System.Data.TypedTableBase<tblLUPaymentMethodRow> {
            
            public tblLUPaymentMethodDataTable() {
                this.TableName = "tblLUPaymentMethod";
                global::System.Data.DataColumn columnlngPKLUPaymentMethod = this.Columns.Add("lngPKLUPaymentMethod", typeof(int));
                // Auto-incremented keys run downward from -1 by one, so in-memory rows never share
                // a key with positive keys already in the table.
                columnlngPKLUPaymentMethod.AutoIncrement = true;
                columnlngPKLUPaymentMethod.AutoIncrementSeed = -1;
                columnlngPKLUPaymentMethod.AutoIncrementStep = -1;
                columnlngPKLUPaymentMethod.AllowDBNull = false;
                // The key is non-null and made primary, so adding a row with an existing key
                // raises a ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKLUPaymentMethod };
                this.Columns.Add("strPaymentMethod", typeof(string));
            }
            
            public int Count {
                // Counts the raw row collection, so rows marked deleted still count until changes
                // are accepted.
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblLUPaymentMethodRow this[int index] {
                get {
                    return ((tblLUPaymentMethodRow)(this.Rows[index]));
                }
            }
            
            public tblLUPaymentMethodRow NewtblLUPaymentMethodRow() {
                return ((tblLUPaymentMethodRow)(this.NewRow()));
            }
            
            /// <summary>
            /// DataTable.NewRow calls this, so rows come out as the typed row class and the cast in
            /// NewtblLUPaymentMethodRow holds.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblLUPaymentMethodRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblLUPaymentMethodRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblLUPaymentMethodRow : global::System.Data.DataRow {
            
            internal tblLUPaymentMethodRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLUPaymentMethod {
                get {
                    return ((int)(this["lngPKLUPaymentMethod"]));
                }
                set {
                    this["lngPKLUPaymentMethod"] = value;
                }
            }
            
            public string strPaymentMethod {
                get {
                    try {
                        // If the column is DBNull the cast throws InvalidCastException, rethrown
                        // as a StrongTypingException naming column and table; IsNull can test for
                        // this first.
                        return ((string)(this["strPaymentMethod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPaymentMethod\' in table \'tblLUPaymentMethod\' is DBNull.", e);
                    }
                }
                set {
                    this["strPaymentMethod"] = value;
                }
            }
        }
    }
}
