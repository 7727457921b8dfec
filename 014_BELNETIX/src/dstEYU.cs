/*
 * Defines tblEYU, a typed table keyed by an auto-numbered int, with three int reference columns
 * and four double amounts, plus the tblEYURow class that wraps each column in a typed property.
 * The constructor builds the schema once per table instance. The row hooks then send each NewRow
 * call to tblEYURow, and each property reads or writes its column through the DataRow indexer by
 * name. Getters for non-key columns turn a DBNull read into StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstEYU : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblEYUDataTable : global::System.Data.TypedTableBase<tblEYURow> {
            
            public tblEYUDataTable() {
                this.TableName = "tblEYU";
                // Columns.Add returns the new column. It is kept here so its auto-increment and
                // null settings can be set before it becomes the key.
                global::System.Data.DataColumn columnlngPKEYU = this.Columns.Add("lngPKEYU", typeof(int));
                columnlngPKEYU.AutoIncrement = true;
                columnlngPKEYU.AutoIncrementSeed = -1;
                columnlngPKEYU.AutoIncrementStep = -1;
                columnlngPKEYU.AllowDBNull = false;
                // With the key declared, each added row needs a non-null, unique lngPKEYU.
                // Auto-increment supplies one, starting at -1 and counting down.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKEYU };
                // Added in this order, these columns take ordinals 1 to 7 after the key at 0,
                // which is also their order in ItemArray.
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKLUTaxYear", typeof(int));
                this.Columns.Add("lngFKRTILog", typeof(int));
                this.Columns.Add("dblSPP", typeof(double));
                this.Columns.Add("dblShPP", typeof(double));
                this.Columns.Add("dblEePenContsPaidUnderNPA", typeof(double));
                this.Columns.Add("dblEePenContsNotPaidUnderNPA", typeof(double));
            }
            
            /// <summary>
            /// Counts everything in Rows, including rows marked Deleted that have not yet been
            /// accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblEYURow this[int index] {
                get {
                    return ((tblEYURow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Uses the table's NewRow, so the result carries this schema and the next
            /// auto-increment key. It stays detached until Rows.Add.
            /// </summary>
            public tblEYURow NewtblEYURow() {
                return ((tblEYURow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblEYURow(builder);
            }
            
            /// <summary>
            /// The base table uses this type when it builds typed row arrays, such as the results
            /// of Select.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblEYURow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblEYURow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal because a DataRowBuilder comes only from the owning table. Callers get rows
            /// from NewtblEYURow or NewRow instead.
            /// </summary>
            internal tblEYURow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKEYU {
                get {
                    return ((int)(this["lngPKEYU"]));
                }
                set {
                    this["lngPKEYU"] = value;
                }
            }
            
            /// <summary>
            /// The column name string must match the one added in the constructor. A mismatch
            /// throws ArgumentException at the first access, not when the table is built.
            /// </summary>
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblEYU\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngFKLUTaxYear {
                get {
                    try {
                        return ((int)(this["lngFKLUTaxYear"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUTaxYear\' in table \'tblEYU\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUTaxYear"] = value;
                }
            }
            
            public int lngFKRTILog {
                get {
                    try {
                        return ((int)(this["lngFKRTILog"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKRTILog\' in table \'tblEYU\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKRTILog"] = value;
                }
            }
            
            /// <summary>
            /// Reading an amount that was never set throws StrongTypingException rather than
            /// returning 0.0.
            /// </summary>
            public double dblSPP {
                get {
                    try {
                        return ((double)(this["dblSPP"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblSPP\' in table \'tblEYU\' is DBNull.", e);
                    }
                }
                set {
                    this["dblSPP"] = value;
                }
            }
            
            public double dblShPP {
                get {
                    try {
                        return ((double)(this["dblShPP"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblShPP\' in table \'tblEYU\' is DBNull.", e);
                    }
                }
                set {
                    this["dblShPP"] = value;
                }
            }
            
            /// <summary>
            /// This column and dblEePenContsNotPaidUnderNPA are separate. Nothing in the
            /// constructor derives one from the other or totals them.
            /// </summary>
            public double dblEePenContsPaidUnderNPA {
                get {
                    try {
                        return ((double)(this["dblEePenContsPaidUnderNPA"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEePenContsPaidUnderNPA\' in table \'tblEYU\' is DBNull.", e);
                    }
                }
                set {
                    this["dblEePenContsPaidUnderNPA"] = value;
                }
            }
            
            public double dblEePenContsNotPaidUnderNPA {
                get {
                    try {
                        return ((double)(this["dblEePenContsNotPaidUnderNPA"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEePenContsNotPaidUnderNPA\' in table \'tblEYU\' is DBNull.", e);
                    }
                }
                set {
                    this["dblEePenContsNotPaidUnderNPA"] = value;
                }
            }
        }
    }
}
