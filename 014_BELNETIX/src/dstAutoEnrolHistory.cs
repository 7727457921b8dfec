/*
 * Keeps auto-enrolment history in memory. Each row carries an employee and pay key, an enrolment
 * type with its date, and a letter status with its sent date. The table constructor fixes the
 * column layout and a negative auto-increment key, and the NewRowFromBuilder and GetRowType
 * overrides make the table produce tblAutoEnrolHistoryRow objects. Those rows expose each column
 * as a typed property that casts the stored object. Any column other than the key may hold DBNull,
 * and reading it through its property throws StrongTypingException, so a caller has to test the
 * DataRow for null before reading.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstAutoEnrolHistory : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblAutoEnrolHistoryDataTable : global::System.Data.TypedTableBase<tblAutoEnrolHistoryRow> {
            
            public tblAutoEnrolHistoryDataTable() {
                this.TableName = "tblAutoEnrolHistory";
                global::System.Data.DataColumn columnlngPKAutoEnrolHistory = this.Columns.Add("lngPKAutoEnrolHistory", typeof(int));
                columnlngPKAutoEnrolHistory.AutoIncrement = true;
                // Keys run -1, -2, -3 for each new row in turn, so keys made here stay negative
                // and never match a positive key loaded into the table.
                columnlngPKAutoEnrolHistory.AutoIncrementSeed = -1;
                columnlngPKAutoEnrolHistory.AutoIncrementStep = -1;
                columnlngPKAutoEnrolHistory.AllowDBNull = false;
                // Setting PrimaryKey also makes the column unique, so a second row with the same
                // key is rejected with ConstraintException when added.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKAutoEnrolHistory };
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKpay", typeof(int));
                // Only the key is declared non-null. This column and every other one added after
                // the key accepts DBNull, which is what a new row holds until the column is set.
                this.Columns.Add("dtmTypeDate", typeof(global::System.DateTime));
                this.Columns.Add("lngAutoEnrolType", typeof(int));
                this.Columns.Add("lngenmLetterStatus", typeof(int));
                this.Columns.Add("dtmLetterSent", typeof(global::System.DateTime));
            }
            
            public int Count {
                get {
                    // Rows.Count still includes rows marked deleted until AcceptChanges removes
                    // them.
                    return this.Rows.Count;
                }
            }
            
            public tblAutoEnrolHistoryRow this[int index] {
                get {
                    // The index goes straight to Rows, so a value outside 0 to Count - 1 throws
                    // IndexOutOfRangeException.
                    return ((tblAutoEnrolHistoryRow)(this.Rows[index]));
                }
            }
            
            public tblAutoEnrolHistoryRow NewtblAutoEnrolHistoryRow() {
                // The cast holds because NewRow builds the row through NewRowFromBuilder. The row
                // starts detached with its key already drawn from the sequence, and it shows in
                // Count and the indexer only once added to Rows.
                return ((tblAutoEnrolHistoryRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblAutoEnrolHistoryRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblAutoEnrolHistoryRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblAutoEnrolHistoryRow : global::System.Data.DataRow {
            
            /// <summary>
            /// This is internal so that rows are made only through the table, which supplies the
            /// builder.
            /// </summary>
            internal tblAutoEnrolHistoryRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKAutoEnrolHistory {
                get {
                    // The key column cannot hold DBNull, so this getter has no try block around
                    // its cast.
                    return ((int)(this["lngPKAutoEnrolHistory"]));
                }
                set {
                    this["lngPKAutoEnrolHistory"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // Casting DBNull to int throws InvalidCastException, which is rethrown as
                        // StrongTypingException naming the column, with the original kept as the
                        // inner exception.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblAutoEnrolHistory\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngFKpay {
                get {
                    try {
                        return ((int)(this["lngFKpay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKpay\' in table \'tblAutoEnrolHistory\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKpay"] = value;
                }
            }
            
            public global::System.DateTime dtmTypeDate {
                get {
                    try {
                        // DateTime columns follow the same rule: an unset date throws rather than
                        // returning DateTime.MinValue or any other default.
                        return ((global::System.DateTime)(this["dtmTypeDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmTypeDate\' in table \'tblAutoEnrolHistory\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmTypeDate"] = value;
                }
            }
            
            public int lngAutoEnrolType {
                get {
                    try {
                        return ((int)(this["lngAutoEnrolType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngAutoEnrolType\' in table \'tblAutoEnrolHistory\' is DBNull.", e);
                    }
                }
                set {
                    this["lngAutoEnrolType"] = value;
                }
            }
            
            public int lngenmLetterStatus {
                get {
                    try {
                        return ((int)(this["lngenmLetterStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmLetterStatus\' in table \'tblAutoEnrolHistory\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmLetterStatus"] = value;
                }
            }
            
            public global::System.DateTime dtmLetterSent {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmLetterSent"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmLetterSent\' in table \'tblAutoEnrolHistory\' is DBNull.", e);
                    }
                }
                set {
                    // Assigning a DateTime always stores a value. To clear the column, it must be
                    // set to DBNull through the DataRow indexer.
                    this["dtmLetterSent"] = value;
                }
            }
        }
    }
}
