/*
 * Keeps tblPrinter rows in memory: an int primary key that counts down from -1, and a string
 * column strPrinterName that may be DBNull. Rows are created through NewtblPrinterRow, which
 * returns to this table through NewRowFromBuilder so each one is a tblPrinterRow. They are read
 * back through the typed indexer and properties.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPrinter : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPrinterDataTable : global::System.Data.TypedTableBase<tblPrinterRow> {
            
            public tblPrinterDataTable() {
                this.TableName = "tblPrinter";
                global::System.Data.DataColumn columnlngPKPrinter = this.Columns.Add("lngPKPrinter", typeof(int));
                columnlngPKPrinter.AutoIncrement = true;
                // Each new row takes the next key downward: -1, then -2, then -3. Locally created
                // keys are therefore always negative unless assigned directly.
                columnlngPKPrinter.AutoIncrementSeed = -1;
                columnlngPKPrinter.AutoIncrementStep = -1;
                columnlngPKPrinter.AllowDBNull = false;
                // The primary key makes the table reject a second row with the same lngPKPrinter
                // value by throwing ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPrinter };
                // strPrinterName allows DBNull, and new rows start with DBNull here.
                this.Columns.Add("strPrinterName", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPrinterRow this[int index] {
                get {
                    return ((tblPrinterRow)(this.Rows[index]));
                }
            }
            
            public tblPrinterRow NewtblPrinterRow() {
                return ((tblPrinterRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // The base DataTable calls this factory for every row it builds, which is why
                // casting Rows[index] to tblPrinterRow succeeds.
                return new tblPrinterRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPrinterRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPrinterRow : global::System.Data.DataRow {
            
            internal tblPrinterRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPrinter {
                get {
                    return ((int)(this["lngPKPrinter"]));
                }
                set {
                    this["lngPKPrinter"] = value;
                }
            }
            
            public string strPrinterName {
                get {
                    try {
                        return ((string)(this["strPrinterName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // Casting a DBNull value to string throws InvalidCastException, which
                        // surfaces here as StrongTypingException with the column and table named.
                        // Test IsNull("strPrinterName") before reading a row that may lack a name.
                        throw new global::System.Data.StrongTypingException("The value for column \'strPrinterName\' in table \'tblPrinter\' is DBNull.", e);
                    }
                }
                set {
                    this["strPrinterName"] = value;
                }
            }
        }
    }
}
