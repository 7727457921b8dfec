/*
 * Defines a typed in-memory table with an auto-numbered integer key, four nullable integer columns
 * and two nullable boolean columns, plus a row class exposing each column as a typed property. The
 * table constructor creates the columns by name. Each row property reads or writes the column with
 * the same literal name and casts the stored object. Rows are built through NewRow and
 * NewRowFromBuilder. A getter on a column still holding DBNull throws StrongTypingException rather
 * than returning 0 or false.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPensionSyncTransaction : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPensionSyncTransactionDataTable : global::System.Data.TypedTableBase<tblPensionSyncTransactionRow> {
            
            public tblPensionSyncTransactionDataTable() {
                this.TableName = "tblPensionSyncTransaction";
                global::System.Data.DataColumn columnlngPKPensionSyncTransaction = this.Columns.Add("lngPKPensionSyncTransaction", typeof(int));
                columnlngPKPensionSyncTransaction.AutoIncrement = true;
                columnlngPKPensionSyncTransaction.AutoIncrementSeed = -1;
                // The downward step gives fresh rows the keys -1, -2, -3 in creation order,
                // keeping keys made in memory negative and distinct from zero-or-positive keys
                // loaded into the table.
                columnlngPKPensionSyncTransaction.AutoIncrementStep = -1;
                columnlngPKPensionSyncTransaction.AllowDBNull = false;
                // The primary key brings a uniqueness rule, so two rows may not share a key value.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPensionSyncTransaction };
                // Every column added after the key allows DBNull by default, including the two
                // boolean columns. An unset flag is therefore DBNull, not false.
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngPayWM", typeof(int));
                this.Columns.Add("lngFKLUPayFrequency", typeof(int));
                this.Columns.Add("lngenmStatus", typeof(int));
                // The table sets no default for these flags, so a new row has neither true nor
                // false until a value is assigned.
                this.Columns.Add("blnMembershipSubmitted", typeof(bool));
                this.Columns.Add("blnContributionSubmitted", typeof(bool));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPensionSyncTransactionRow this[int index] {
                get {
                    // Rows holds only this row class because NewRowFromBuilder builds each row, so
                    // the cast holds. An out-of-range index fails inside Rows.
                    return ((tblPensionSyncTransactionRow)(this.Rows[index]));
                }
            }
            
            public tblPensionSyncTransactionRow NewtblPensionSyncTransactionRow() {
                // The new row gets its negative key immediately but stays outside Rows until it is
                // added.
                return ((tblPensionSyncTransactionRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // Since the row constructor is internal, this override is the only way rows of
                // this table are created.
                return new tblPensionSyncTransactionRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPensionSyncTransactionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPensionSyncTransactionRow : global::System.Data.DataRow {
            
            internal tblPensionSyncTransactionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPensionSyncTransaction {
                get {
                    // There is no DBNull handling on the key, because the column forbids DBNull
                    // and auto-increment supplies a value.
                    return ((int)(this["lngPKPensionSyncTransaction"]));
                }
                set {
                    this["lngPKPensionSyncTransaction"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblPensionSyncTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngPayWM {
                get {
                    try {
                        return ((int)(this["lngPayWM"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPayWM\' in table \'tblPensionSyncTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPayWM"] = value;
                }
            }
            
            public int lngFKLUPayFrequency {
                get {
                    try {
                        return ((int)(this["lngFKLUPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPayFrequency\' in table \'tblPensionSyncTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPayFrequency"] = value;
                }
            }
            
            public int lngenmStatus {
                get {
                    try {
                        return ((int)(this["lngenmStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmStatus\' in table \'tblPensionSyncTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmStatus"] = value;
                }
            }
            
            public bool blnMembershipSubmitted {
                get {
                    try {
                        return ((bool)(this["blnMembershipSubmitted"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnMembershipSubmitted\' in table \'tblPensionSyncTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["blnMembershipSubmitted"] = value;
                }
            }
            
            public bool blnContributionSubmitted {
                get {
                    try {
                        return ((bool)(this["blnContributionSubmitted"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnContributionSubmitted\' in table \'tblPensionSyncTransaction\' is DBNull.", e);
                    }
                }
                set {
                    this["blnContributionSubmitted"] = value;
                }
            }
        }
    }
}
