/*
 * Keeps a typed in-memory table of company keys, one per row, each row under a generated negative
 * integer key. The constructor creates the key column, makes it the primary key, and adds a
 * nullable lngFKCompany column. The row-factory override makes rows of type
 * tblTempTaxCodeUpliftRow. Reading lngFKCompany while it is DBNull throws a StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstTempTaxCodeUplift : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblTempTaxCodeUpliftDataTable : global::System.Data.TypedTableBase<tblTempTaxCodeUpliftRow> {
            
            public tblTempTaxCodeUpliftDataTable() {
                this.TableName = "tblTempTaxCodeUplift";
                // Auto-numbering with seed -1 and step -1 hands out -1, then -2, then -3 to new
                // rows, keeping locally made keys negative.
                global::System.Data.DataColumn columnlngPKTempTaxCodeUplift = this.Columns.Add("lngPKTempTaxCodeUplift", typeof(int));
                columnlngPKTempTaxCodeUplift.AutoIncrement = true;
                columnlngPKTempTaxCodeUplift.AutoIncrementSeed = -1;
                columnlngPKTempTaxCodeUplift.AutoIncrementStep = -1;
                columnlngPKTempTaxCodeUplift.AllowDBNull = false;
                // Making this the primary key enforces uniqueness, so adding a duplicate key
                // throws ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKTempTaxCodeUplift };
                this.Columns.Add("lngFKCompany", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblTempTaxCodeUpliftRow this[int index] {
                get {
                    return ((tblTempTaxCodeUpliftRow)(this.Rows[index]));
                }
            }
            
            public tblTempTaxCodeUpliftRow NewtblTempTaxCodeUpliftRow() {
                return ((tblTempTaxCodeUpliftRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblTempTaxCodeUpliftRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblTempTaxCodeUpliftRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblTempTaxCodeUpliftRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so code outside the assembly gets rows only through the table, which
            /// passes in the builder rb.
            /// </summary>
            internal tblTempTaxCodeUpliftRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKTempTaxCodeUplift {
                get {
                    return ((int)(this["lngPKTempTaxCodeUplift"]));
                }
                set {
                    this["lngPKTempTaxCodeUplift"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        // An unset company key holds DBNull, whose int unboxing throws
                        // InvalidCastException. That exception is rethrown as a
                        // StrongTypingException with the column and table named; check
                        // IsNull("lngFKCompany") first to avoid it.
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblTempTaxCodeUplift\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
        }
    }
}
