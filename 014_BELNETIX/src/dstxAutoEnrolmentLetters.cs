/*
 * Carries auto-enrolment letter rows with their document text in a typed table of three columns:
 * lngPKAutoEnrolHistory, lngFKEmployee and strDocument. NewRowFromBuilder builds every row, so the
 * indexer and NewvwAutoEnrolmentLettersRow always hand back vwAutoEnrolmentLettersRow. Callers
 * read each value through a row property that casts the column by name and turns a DBNull into a
 * StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxAutoEnrolmentLetters : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwAutoEnrolmentLettersDataTable : global::System.Data.TypedTableBase<vwAutoEnrolmentLettersRow> {
            
            /// <summary>
            /// strDocument is added last, at ordinal 2, after the two int columns; each column
            /// allows DBNull.
            /// </summary>
            public vwAutoEnrolmentLettersDataTable() {
                this.TableName = "vwAutoEnrolmentLetters";
                this.Columns.Add("lngPKAutoEnrolHistory", typeof(int));
                this.Columns.Add("lngFKEmployee", typeof(int));
                this.Columns.Add("strDocument", typeof(string));
            }
            
            /// <summary>
            /// Rows marked deleted are counted until AcceptChanges; an empty table returns 0.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Throws for an index outside 0 to Count - 1.
            /// </summary>
            public vwAutoEnrolmentLettersRow this[int index] {
                get {
                    return ((vwAutoEnrolmentLettersRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Produces a detached row through NewRow and NewRowFromBuilder; it must be added to
            /// Rows to be counted.
            /// </summary>
            public vwAutoEnrolmentLettersRow NewvwAutoEnrolmentLettersRow() {
                return ((vwAutoEnrolmentLettersRow)(this.NewRow()));
            }
            
            /// <summary>
            /// This override is why every row the table builds, filled or new, is a
            /// vwAutoEnrolmentLettersRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwAutoEnrolmentLettersRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwAutoEnrolmentLettersRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwAutoEnrolmentLettersRow : global::System.Data.DataRow {
            
            internal vwAutoEnrolmentLettersRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKAutoEnrolHistory {
                get {
                    try {
                        // Unset int columns hold DBNull, which fails the unboxing cast and is
                        // rethrown with the column and table named.
                        return ((int)(this["lngPKAutoEnrolHistory"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKAutoEnrolHistory\' in table \'vwAutoEnrolmentLetters\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKAutoEnrolHistory"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // Returns the employee key of the row or throws StrongTypingException when
                        // the column is DBNull.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'vwAutoEnrolmentLetters\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
            
            public string strDocument {
                get {
                    try {
                        // strDocument has no null fallback: a row with no document throws here
                        // rather than returning null or an empty string.
                        return ((string)(this["strDocument"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strDocument\' in table \'vwAutoEnrolmentLetters\' is DBNull.", e);
                    }
                }
                set {
                    this["strDocument"] = value;
                }
            }
        }
    }
}
