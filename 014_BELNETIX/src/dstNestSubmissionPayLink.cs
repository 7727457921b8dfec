/*
 * Holds link rows in memory, each pairing an int lngFKNestTransaction with an int lngFKPay under
 * its own int key. The table constructor fixes the three columns and the key. Callers get a
 * detached row from NewtblNestSubmissionPayLinkRow, fill it through the row properties and add it
 * with Rows.Add. Each property reads or writes one column by name and casts it to int.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstNestSubmissionPayLink : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblNestSubmissionPayLinkDataTable : global::System.Data.TypedTableBase<tblNestSubmissionPayLinkRow> {
            
            /// <summary>
            /// The key counts down from a seed of -1, so successive new rows get -1, -2, -3. As
            /// primary key it also backs Rows.Find and rejects a repeated value with a
            /// ConstraintException.
            /// </summary>
            public tblNestSubmissionPayLinkDataTable() {
                this.TableName = "tblNestSubmissionPayLink";
                global::System.Data.DataColumn columnlngPKNestSubmissionPayLink = this.Columns.Add("lngPKNestSubmissionPayLink", typeof(int));
                columnlngPKNestSubmissionPayLink.AutoIncrement = true;
                columnlngPKNestSubmissionPayLink.AutoIncrementSeed = -1;
                columnlngPKNestSubmissionPayLink.AutoIncrementStep = -1;
                columnlngPKNestSubmissionPayLink.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKNestSubmissionPayLink };
                this.Columns.Add("lngFKNestTransaction", typeof(int));
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            /// <summary>
            /// Equals Rows.Count, so rows marked Deleted but not yet accepted are still counted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// An index below zero or not less than Count makes Rows throw
            /// IndexOutOfRangeException.
            /// </summary>
            public tblNestSubmissionPayLinkRow this[int index] {
                get {
                    return ((tblNestSubmissionPayLinkRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row already holds its negative key but stays outside Rows until it is passed to
            /// Rows.Add.
            /// </summary>
            public tblNestSubmissionPayLinkRow NewtblNestSubmissionPayLinkRow() {
                return ((tblNestSubmissionPayLinkRow)(this.NewRow()));
            }
            
            /// <summary>
            /// NewRow builds each row through this override, which is what lets the cast in
            /// NewtblNestSubmissionPayLinkRow succeed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblNestSubmissionPayLinkRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblNestSubmissionPayLinkRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblNestSubmissionPayLinkRow : global::System.Data.DataRow {
            
            internal tblNestSubmissionPayLinkRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No DBNull handling here, because the key column is declared not to allow DBNull.
            /// </summary>
            public int lngPKNestSubmissionPayLink {
                get {
                    return ((int)(this["lngPKNestSubmissionPayLink"]));
                }
                set {
                    this["lngPKNestSubmissionPayLink"] = value;
                }
            }
            
            /// <summary>
            /// The link columns allow DBNull. Reading one that holds it fails the int cast, and the
            /// getter rethrows that as a StrongTypingException naming the column and table, so test
            /// with IsNull first.
            /// </summary>
            public int lngFKNestTransaction {
                get {
                    try {
                        return ((int)(this["lngFKNestTransaction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKNestTransaction\' in table \'tblNestSubmissionPayLink\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKNestTransaction"] = value;
                }
            }
            
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblNestSubmissionPayLink\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
