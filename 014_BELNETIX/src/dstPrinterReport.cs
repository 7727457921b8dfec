/*
 * Keeps tblPrinterReport rows in memory. Each row has an int primary key counting down from -1 and
 * four further int columns: lngFKPrinter, lngFKReport, lngMarginOffsetLeft and lngMarginOffsetTop.
 * The constructor lays out the columns. NewtblPrinterReportRow hands out detached typed rows built
 * via NewRowFromBuilder, and the indexer recovers them by cast. Every non-key getter throws
 * StrongTypingException when its column holds DBNull, so callers either fill all four columns or
 * check IsNull before reading.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPrinterReport : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPrinterReportDataTable : global::System.Data.TypedTableBase<tblPrinterReportRow> {
            
            public tblPrinterReportDataTable() {
                this.TableName = "tblPrinterReport";
                global::System.Data.DataColumn columnlngPKPrinterReport = this.Columns.Add("lngPKPrinterReport", typeof(int));
                // Auto-increment starts at the seed and adds the step for each new row, giving -1,
                // -2, -3 for the first three rows.
                columnlngPKPrinterReport.AutoIncrement = true;
                columnlngPKPrinterReport.AutoIncrementSeed = -1;
                columnlngPKPrinterReport.AutoIncrementStep = -1;
                columnlngPKPrinterReport.AllowDBNull = false;
                // Key uniqueness is enforced from here on, and a duplicate lngPKPrinterReport
                // raises ConstraintException when the row is added.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPrinterReport };
                // The four int columns after the key allow DBNull and carry no default, so an
                // unset value reads as DBNull.
                this.Columns.Add("lngFKPrinter", typeof(int));
                this.Columns.Add("lngFKReport", typeof(int));
                // The offsets are stored as plain ints with no range limit, so negative values are
                // accepted as well as positive ones.
                this.Columns.Add("lngMarginOffsetLeft", typeof(int));
                this.Columns.Add("lngMarginOffsetTop", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPrinterReportRow this[int index] {
                get {
                    return ((tblPrinterReportRow)(this.Rows[index]));
                }
            }
            
            public tblPrinterReportRow NewtblPrinterReportRow() {
                // NewRow fills in the auto-increment key and calls NewRowFromBuilder. The result
                // still has to be added through Rows.Add.
                return ((tblPrinterReportRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // Overriding the row factory is what makes all rows in this table instances of
                // tblPrinterReportRow.
                return new tblPrinterReportRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                // Must name the same type that NewRowFromBuilder returns.
                return typeof(tblPrinterReportRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPrinterReportRow : global::System.Data.DataRow {
            
            internal tblPrinterReportRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPrinterReport {
                get {
                    // Needs no catch: the column rejects DBNull, so a row held by the table has an
                    // int key.
                    return ((int)(this["lngPKPrinterReport"]));
                }
                set {
                    this["lngPKPrinterReport"] = value;
                }
            }
            
            public int lngFKPrinter {
                get {
                    try {
                        return ((int)(this["lngFKPrinter"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPrinter\' in table \'tblPrinterReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPrinter"] = value;
                }
            }
            
            public int lngFKReport {
                get {
                    try {
                        return ((int)(this["lngFKReport"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKReport\' in table \'tblPrinterReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKReport"] = value;
                }
            }
            
            public int lngMarginOffsetLeft {
                get {
                    try {
                        return ((int)(this["lngMarginOffsetLeft"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // As in the other getters, a DBNull value makes the int cast fail, and the
                        // InvalidCastException is wrapped as StrongTypingException.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngMarginOffsetLeft\' in table \'tblPrinterReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngMarginOffsetLeft"] = value;
                }
            }
            
            public int lngMarginOffsetTop {
                get {
                    try {
                        return ((int)(this["lngMarginOffsetTop"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngMarginOffsetTop\' in table \'tblPrinterReport\' is DBNull.", e);
                    }
                }
                set {
                    // Assigning any int is accepted. Assigning through this property cannot store
                    // DBNull, so resetting to empty takes SetNull or the untyped indexer.
                    this["lngMarginOffsetTop"] = value;
                }
            }
        }
    }
}
