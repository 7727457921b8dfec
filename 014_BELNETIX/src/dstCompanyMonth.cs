/*
 * Keeps tblCompanyMonth rows in memory: a negative-seeded integer key, a company reference, month
 * start, end and pay dates, and a month number. The table constructor fixes the columns and the
 * key. NewtblCompanyMonthRow goes through the base NewRow, which calls NewRowFromBuilder, so rows
 * the table creates are tblCompanyMonthRow and the indexer cast holds. A new row is detached until
 * it is added to Rows. Each row getter other than the key's turns a DBNull cell into a
 * StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstCompanyMonth : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblCompanyMonthDataTable : global::System.Data.TypedTableBase<tblCompanyMonthRow> {
            
            public tblCompanyMonthDataTable() {
                this.TableName = "tblCompanyMonth";
                global::System.Data.DataColumn columnlngPKCompanyMonth = this.Columns.Add("lngPKCompanyMonth", typeof(int));
                columnlngPKCompanyMonth.AutoIncrement = true;
                // Seed -1 and step -1 number new rows -1, -2, -3, which keeps them apart from any
                // positive keys loaded into the column.
                columnlngPKCompanyMonth.AutoIncrementSeed = -1;
                columnlngPKCompanyMonth.AutoIncrementStep = -1;
                columnlngPKCompanyMonth.AllowDBNull = false;
                // The primary key makes the column unique, so a duplicate key on add or load
                // throws ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKCompanyMonth };
                this.Columns.Add("lngFKCompany", typeof(int));
                // The add order fixes the ordinals: dtmMonthEndDate is 2, dtmMonthStartDate is 3,
                // dtmPayDate is 4 and lngMonthNumber is 5. Code reading cells by index must follow
                // that order.
                this.Columns.Add("dtmMonthEndDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmMonthStartDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmPayDate", typeof(global::System.DateTime));
                this.Columns.Add("lngMonthNumber", typeof(int));
            }
            
            /// <summary>
            /// Includes rows marked deleted but not yet accepted, since they stay in Rows.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblCompanyMonthRow this[int index] {
                get {
                    // An index outside 0 to Count - 1 throws from the Rows collection.
                    return ((tblCompanyMonthRow)(this.Rows[index]));
                }
            }
            
            public tblCompanyMonthRow NewtblCompanyMonthRow() {
                return ((tblCompanyMonthRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // The base table calls this for each row it creates, and the builder binds the row
                // to this table.
                return new tblCompanyMonthRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblCompanyMonthRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblCompanyMonthRow : global::System.Data.DataRow {
            
            internal tblCompanyMonthRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKCompanyMonth {
                get {
                    // Read without a guard, since the column disallows DBNull and each new row
                    // gets an auto-increment key.
                    return ((int)(this["lngPKCompanyMonth"]));
                }
                set {
                    this["lngPKCompanyMonth"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblCompanyMonth\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public global::System.DateTime dtmMonthEndDate {
                get {
                    try {
                        // No check ties this to dtmMonthStartDate, so an end date earlier than the
                        // start is returned as stored.
                        return ((global::System.DateTime)(this["dtmMonthEndDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmMonthEndDate\' in table \'tblCompanyMonth\' is DBNull.", e);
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
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmMonthStartDate\' in table \'tblCompanyMonth\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmMonthStartDate"] = value;
                }
            }
            
            public global::System.DateTime dtmPayDate {
                get {
                    try {
                        // The catch keeps the cast error as the inner exception of the
                        // StrongTypingException it throws.
                        return ((global::System.DateTime)(this["dtmPayDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmPayDate\' in table \'tblCompanyMonth\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmPayDate"] = value;
                }
            }
            
            public int lngMonthNumber {
                get {
                    try {
                        // Returned as stored with no range check, so 0, 13 or a negative number
                        // all pass.
                        return ((int)(this["lngMonthNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngMonthNumber\' in table \'tblCompanyMonth\' is DBNull.", e);
                    }
                }
                set {
                    // Setting a cell on an attached row raises the table's ColumnChanging and
                    // ColumnChanged events.
                    this["lngMonthNumber"] = value;
                }
            }
        }
    }
}
