/*
 * Holds tblPayPensionFund in memory inside a typed DataSet. The table mixes an auto-numbered
 * integer key with five nullable integer columns, one nullable bool and two nullable doubles. The
 * constructor defines all nine columns. NewRowFromBuilder and GetRowType make the base DataTable
 * build tblPayPensionFundRow objects, so the indexer and NewtblPayPensionFundRow can cast what it
 * returns. Every non-key row property throws a StrongTypingException when its cell is unset, so
 * none of them silently returns zero or false.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPayPensionFund : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPayPensionFundDataTable : global::System.Data.TypedTableBase<tblPayPensionFundRow> {
            
            public tblPayPensionFundDataTable() {
                this.TableName = "tblPayPensionFund";
                // The key counts down from -1 by -1, so rows created in turn get -1, -2 and -3.
                // AllowDBNull false, together with the primary key below, makes each row's key
                // required and distinct.
                global::System.Data.DataColumn columnlngPKPayPensionFund = this.Columns.Add("lngPKPayPensionFund", typeof(int));
                columnlngPKPayPensionFund.AutoIncrement = true;
                columnlngPKPayPensionFund.AutoIncrementSeed = -1;
                columnlngPKPayPensionFund.AutoIncrementStep = -1;
                columnlngPKPayPensionFund.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPayPensionFund };
                // This and every other non-key column keep the default AllowDBNull of true, so
                // each one can hold DBNull.
                this.Columns.Add("lngFKAEGroup", typeof(int));
                this.Columns.Add("lngFKLUPensionSchemeType", typeof(int));
                this.Columns.Add("lngFKPay", typeof(int));
                this.Columns.Add("lngFKPaymentSource", typeof(int));
                this.Columns.Add("lngFKPensionFund", typeof(int));
                // This column is typed bool and may be DBNull. On a row where it was never set, it
                // means neither true nor false.
                this.Columns.Add("blnSubmittedThroughAPI", typeof(bool));
                // Both contribution columns are typed double. They store whatever value is set,
                // with no rounding applied by this table.
                this.Columns.Add("dblEEContribution", typeof(double));
                this.Columns.Add("dblERContribution", typeof(double));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts the row at the index. An index outside 0 to Count-1 makes the row collection
            /// throw.
            /// </summary>
            public tblPayPensionFundRow this[int index] {
                get {
                    return ((tblPayPensionFundRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The returned row is detached. It counts toward Count and is checked against the
            /// primary key only after it is added to Rows.
            /// </summary>
            public tblPayPensionFundRow NewtblPayPensionFundRow() {
                return ((tblPayPensionFundRow)(this.NewRow()));
            }
            
            /// <summary>
            /// NewRow calls this override to create each row object, which keeps the casts in the
            /// indexer and the row factory valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPayPensionFundRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPayPensionFundRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPayPensionFundRow : global::System.Data.DataRow {
            
            internal tblPayPensionFundRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The key column forbids nulls, so no DBNull guard is needed. Setting a value that
            /// another row in the table already holds throws a constraint error.
            /// </summary>
            public int lngPKPayPensionFund {
                get {
                    return ((int)(this["lngPKPayPensionFund"]));
                }
                set {
                    this["lngPKPayPensionFund"] = value;
                }
            }
            
            /// <summary>
            /// Because the column is typed int, DBNull is the only cell content that makes the cast
            /// fail. The catch rethrows that case naming the column and table.
            /// </summary>
            public int lngFKAEGroup {
                get {
                    try {
                        return ((int)(this["lngFKAEGroup"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAEGroup\' in table \'tblPayPensionFund\' is DBNull.", e);
                    }
                }
                // The int parameter is non-nullable, so this setter cannot clear the cell.
                // Resetting it to DBNull needs the row indexer with DBNull.Value.
                set {
                    this["lngFKAEGroup"] = value;
                }
            }
            
            public int lngFKLUPensionSchemeType {
                get {
                    try {
                        return ((int)(this["lngFKLUPensionSchemeType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPensionSchemeType\' in table \'tblPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPensionSchemeType"] = value;
                }
            }
            
            /// <summary>
            /// This getter uses the same DBNull-to-StrongTypingException handling as the other
            /// integer reference columns on this row.
            /// </summary>
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
            
            public int lngFKPaymentSource {
                get {
                    try {
                        return ((int)(this["lngFKPaymentSource"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPaymentSource\' in table \'tblPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPaymentSource"] = value;
                }
            }
            
            public int lngFKPensionFund {
                get {
                    try {
                        return ((int)(this["lngFKPensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPensionFund\' in table \'tblPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPensionFund"] = value;
                }
            }
            
            /// <summary>
            /// An unset flag throws here instead of reading as false. Callers that treat a missing
            /// flag as false must test IsNull before reading.
            /// </summary>
            public bool blnSubmittedThroughAPI {
                get {
                    try {
                        return ((bool)(this["blnSubmittedThroughAPI"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSubmittedThroughAPI\' in table \'tblPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSubmittedThroughAPI"] = value;
                }
            }
            
            /// <summary>
            /// If the contribution was never set, reading it throws rather than returning 0.0. A
            /// stored 0.0 and an unset cell therefore behave differently.
            /// </summary>
            public double dblEEContribution {
                get {
                    try {
                        return ((double)(this["dblEEContribution"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEEContribution\' in table \'tblPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblEEContribution"] = value;
                }
            }
            
            /// <summary>
            /// This getter follows the same rule as the employee contribution: the cast fails only
            /// on DBNull, and that failure is reported as a StrongTypingException.
            /// </summary>
            public double dblERContribution {
                get {
                    try {
                        return ((double)(this["dblERContribution"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblERContribution\' in table \'tblPayPensionFund\' is DBNull.", e);
                    }
                }
                // Stores the double exactly as given. Because the parameter is non-nullable, this
                // setter cannot restore the cell to DBNull.
                set {
                    this["dblERContribution"] = value;
                }
            }
        }
    }
}
