/*
 * Holds rows of an auto-numbered integer key plus one nullable string column, with typed access to
 * them. The constructor sets the key as a non-null primary key and adds strPayFrequency with
 * default settings. The NewRowFromBuilder and GetRowType overrides make every row a
 * tblLUAEODeductionRow for the indexer and NewtblLUAEODeductionRow. Reading strPayFrequency while
 * it holds DBNull throws StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstLUAEODeduction : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblLUAEODeductionDataTable : global::System.Data.TypedTableBase<tblLUAEODeductionRow> {
            
            public tblLUAEODeductionDataTable() {
                this.TableName = "tblLUAEODeduction";
                global::System.Data.DataColumn columnlngPKLUAEODeduction = this.Columns.Add("lngPKLUAEODeduction", typeof(int));
                // The key counts down from -1 by -1, so new rows without a key get -1, -2, -3.
                columnlngPKLUAEODeduction.AutoIncrement = true;
                columnlngPKLUAEODeduction.AutoIncrementSeed = -1;
                columnlngPKLUAEODeduction.AutoIncrementStep = -1;
                columnlngPKLUAEODeduction.AllowDBNull = false;
                // The primary key brings a unique constraint, so adding or changing a row to an
                // existing key throws.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKLUAEODeduction };
                // This column keeps default settings, so it allows DBNull and duplicate values.
                this.Columns.Add("strPayFrequency", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblLUAEODeductionRow this[int index] {
                get {
                    // An index outside 0 to Count - 1 throws from Rows; the cast is sound because
                    // NewRowFromBuilder creates every row.
                    return ((tblLUAEODeductionRow)(this.Rows[index]));
                }
            }
            
            public tblLUAEODeductionRow NewtblLUAEODeductionRow() {
                return ((tblLUAEODeductionRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblLUAEODeductionRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblLUAEODeductionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblLUAEODeductionRow : global::System.Data.DataRow {
            
            internal tblLUAEODeductionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLUAEODeduction {
                get {
                    return ((int)(this["lngPKLUAEODeduction"]));
                }
                set {
                    this["lngPKLUAEODeduction"] = value;
                }
            }
            
            public string strPayFrequency {
                get {
                    try {
                        // A DBNull value fails the string cast, and the catch rethrows it as a
                        // StrongTypingException that names the column and table.
                        return ((string)(this["strPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPayFrequency\' in table \'tblLUAEODeduction\' is DBNull.", e);
                    }
                }
                set {
                    // The value is written straight into the column by name, with no constraint on
                    // its content.
                    this["strPayFrequency"] = value;
                }
            }
        }
    }
}
