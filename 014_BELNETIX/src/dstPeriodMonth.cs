/*
 * Represents a typed in-memory table of an auto-numbered integer key, two nullable integer columns
 * and three nullable DateTime columns, plus a row class that exposes each column as a typed
 * property. The table constructor creates the columns by name, and each row accessor uses the same
 * string to reach its column, so a rename must change both. Rows are made through NewRow, which
 * reaches NewRowFromBuilder. Apart from the primary key, the table has no constraint, so any date
 * or month value can be stored.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPeriodMonth : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPeriodMonthDataTable : global::System.Data.TypedTableBase<tblPeriodMonthRow> {
            
            public tblPeriodMonthDataTable() {
                this.TableName = "tblPeriodMonth";
                global::System.Data.DataColumn columnlngPKPeriodMonth = this.Columns.Add("lngPKPeriodMonth", typeof(int));
                columnlngPKPeriodMonth.AutoIncrement = true;
                columnlngPKPeriodMonth.AutoIncrementSeed = -1;
                // Seed and step of -1 number new rows -1, -2, -3 in order of creation, so keys
                // made here are negative and separate from non-negative keys read into the table.
                columnlngPKPeriodMonth.AutoIncrementStep = -1;
                columnlngPKPeriodMonth.AllowDBNull = false;
                // The primary key also enforces uniqueness, so adding a row with an existing key
                // value fails.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPeriodMonth };
                this.Columns.Add("lngFKLUTaxYear", typeof(int));
                // The three date columns are independent. Nothing here requires the start date to
                // come before the end date or the pay date to fall between them.
                this.Columns.Add("dtmMonthEndDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmMonthStartDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmPayDate", typeof(global::System.DateTime));
                // The month number accepts any int, or DBNull, since no range is enforced on it.
                this.Columns.Add("lngMonthNumber", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPeriodMonthRow this[int index] {
                get {
                    // Every row here comes from NewRowFromBuilder, so casting to the row class
                    // holds. An index outside 0 to Count - 1 fails in Rows.
                    return ((tblPeriodMonthRow)(this.Rows[index]));
                }
            }
            
            public tblPeriodMonthRow NewtblPeriodMonthRow() {
                // The returned row already carries its negative key but is not counted until it is
                // added to Rows.
                return ((tblPeriodMonthRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPeriodMonthRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                // This returns the same class that NewRowFromBuilder builds, so the base table and
                // the factory agree on the row type.
                return typeof(tblPeriodMonthRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPeriodMonthRow : global::System.Data.DataRow {
            
            internal tblPeriodMonthRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPeriodMonth {
                get {
                    // The key getter has no guard because the column disallows DBNull and
                    // auto-increment fills it.
                    return ((int)(this["lngPKPeriodMonth"]));
                }
                set {
                    this["lngPKPeriodMonth"] = value;
                }
            }
            
            public int lngFKLUTaxYear {
                get {
                    try {
                        return ((int)(this["lngFKLUTaxYear"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUTaxYear\' in table \'tblPeriodMonth\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUTaxYear"] = value;
                }
            }
            
            public global::System.DateTime dtmMonthEndDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmMonthEndDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmMonthEndDate\' in table \'tblPeriodMonth\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmMonthEndDate"] = value;
                }
            }
            
            public global::System.DateTime dtmMonthStartDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmMonthStartDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmMonthStartDate\' in table \'tblPeriodMonth\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmMonthStartDate"] = value;
                }
            }
            
            public global::System.DateTime dtmPayDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmPayDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmPayDate\' in table \'tblPeriodMonth\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmPayDate"] = value;
                }
            }
            
            public int lngMonthNumber {
                get {
                    try {
                        return ((int)(this["lngMonthNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngMonthNumber\' in table \'tblPeriodMonth\' is DBNull.", e);
                    }
                }
                set {
                    this["lngMonthNumber"] = value;
                }
            }
        }
    }
}
