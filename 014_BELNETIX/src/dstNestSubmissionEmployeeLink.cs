/*
 * Keeps link rows in memory, each joining an employee id and a transaction id under a generated
 * key, with one further int column named lngPKNestEmployeeLink. The constructor creates four int
 * columns, and only lngPKNestSubmissionEmployeeLink is the primary key. The other three,
 * lngPKNestEmployeeLink included, are ordinary nullable columns that may repeat across rows. The
 * factory method, NewRowFromBuilder and GetRowType together make the base table produce typed
 * rows, which join Count and the indexer only after being added to Rows.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstNestSubmissionEmployeeLink : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblNestSubmissionEmployeeLinkDataTable : global::System.Data.TypedTableBase<tblNestSubmissionEmployeeLinkRow> {
            
            public tblNestSubmissionEmployeeLinkDataTable() {
                this.TableName = "tblNestSubmissionEmployeeLink";
                // Generated keys count down from -1, so the first three new rows get -1, -2 and
                // -3. Being the primary key, the column refuses DBNull and a value another row
                // already holds.
                global::System.Data.DataColumn columnlngPKNestSubmissionEmployeeLink = this.Columns.Add("lngPKNestSubmissionEmployeeLink", typeof(int));
                columnlngPKNestSubmissionEmployeeLink.AutoIncrement = true;
                columnlngPKNestSubmissionEmployeeLink.AutoIncrementSeed = -1;
                columnlngPKNestSubmissionEmployeeLink.AutoIncrementStep = -1;
                columnlngPKNestSubmissionEmployeeLink.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKNestSubmissionEmployeeLink };
                // The table puts no rule on these three columns, so they allow DBNull and
                // duplicate values.
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("lngFKNestTransaction", typeof(int));
                // Despite its name, this column is not part of the primary key and is not unique;
                // it is an ordinary nullable int.
                this.Columns.Add("lngPKNestEmployeeLink", typeof(int));
            }
            
            /// <summary>
            /// Counts only rows that have been added to the table.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// An index outside 0 to Count - 1 throws before the cast happens.
            /// </summary>
            public tblNestSubmissionEmployeeLinkRow this[int index] {
                get {
                    return ((tblNestSubmissionEmployeeLinkRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row stays detached until it is added, and the primary key check runs at that
            /// point.
            /// </summary>
            public tblNestSubmissionEmployeeLinkRow NewtblNestSubmissionEmployeeLinkRow() {
                return ((tblNestSubmissionEmployeeLinkRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblNestSubmissionEmployeeLinkRow(builder);
            }
            
            /// <summary>
            /// Agrees with NewRowFromBuilder about the row class.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblNestSubmissionEmployeeLinkRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblNestSubmissionEmployeeLinkRow : global::System.Data.DataRow {
            
            internal tblNestSubmissionEmployeeLinkRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKNestSubmissionEmployeeLink {
                get {
                    // The key column is non-nullable, so no DBNull handling is needed here.
                    return ((int)(this["lngPKNestSubmissionEmployeeLink"]));
                }
                set {
                    // Setting a key that another attached row already holds throws a constraint
                    // error.
                    this["lngPKNestSubmissionEmployeeLink"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // When the employee id is unset, the DBNull value fails the unboxing and
                        // the error is rethrown as StrongTypingException.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblNestSubmissionEmployeeLink\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public int lngFKNestTransaction {
                get {
                    try {
                        // Throws in the same way as the employee id when no transaction id has
                        // been stored.
                        return ((int)(this["lngFKNestTransaction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKNestTransaction\' in table \'tblNestSubmissionEmployeeLink\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKNestTransaction"] = value;
                }
            }
            
            public int lngPKNestEmployeeLink {
                get {
                    try {
                        // Because this column allows DBNull, it is read through the same try block
                        // as the other non-key columns, unlike the real key above.
                        return ((int)(this["lngPKNestEmployeeLink"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKNestEmployeeLink\' in table \'tblNestSubmissionEmployeeLink\' is DBNull.", e);
                    }
                }
                set {
                    // No uniqueness check runs on this assignment, so several rows may hold the
                    // same value.
                    this["lngPKNestEmployeeLink"] = value;
                }
            }
        }
    }
}
