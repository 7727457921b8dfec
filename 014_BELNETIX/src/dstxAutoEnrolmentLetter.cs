/*
 * Holds auto-enrolment letter rows in a typed table with two int columns, lngPKAutoEnrolHistory
 * and lngFKEmployee. The table builds each of its rows in NewRowFromBuilder, so rows from
 * NewvwAutoEnrolmentLetterRow, from a fill and from the indexer are all vwAutoEnrolmentLetterRow.
 * Each property unboxes its column as int and rethrows a DBNull as StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxAutoEnrolmentLetter : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwAutoEnrolmentLetterDataTable : global::System.Data.TypedTableBase<vwAutoEnrolmentLetterRow> {
            
            /// <summary>
            /// The column names set here are the exact keys the row properties use to read and
            /// write values.
            /// </summary>
            public vwAutoEnrolmentLetterDataTable() {
                this.TableName = "vwAutoEnrolmentLetter";
                this.Columns.Add("lngPKAutoEnrolHistory", typeof(int));
                this.Columns.Add("lngFKEmployee", typeof(int));
            }
            
            /// <summary>
            /// Counts all entries in Rows, including rows marked deleted until AcceptChanges is
            /// called.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Out-of-range indexes throw from Rows; in-range rows always cast, since
            /// NewRowFromBuilder makes them.
            /// </summary>
            public vwAutoEnrolmentLetterRow this[int index] {
                get {
                    return ((vwAutoEnrolmentLetterRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row is detached; add it to Rows before the indexer can reach it.
            /// </summary>
            public vwAutoEnrolmentLetterRow NewvwAutoEnrolmentLetterRow() {
                return ((vwAutoEnrolmentLetterRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwAutoEnrolmentLetterRow(builder);
            }
            
            /// <summary>
            /// Reports the row class to the base table so the typed row arrays it builds match the
            /// rows.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(vwAutoEnrolmentLetterRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwAutoEnrolmentLetterRow : global::System.Data.DataRow {
            
            internal vwAutoEnrolmentLetterRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKAutoEnrolHistory {
                get {
                    try {
                        // Because the column is typed int, this cast fails only when the column
                        // holds DBNull, which the catch turns into StrongTypingException.
                        return ((int)(this["lngPKAutoEnrolHistory"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKAutoEnrolHistory\' in table \'vwAutoEnrolmentLetter\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKAutoEnrolHistory"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // For example, a row made by NewvwAutoEnrolmentLetterRow and never given
                        // lngFKEmployee throws here on its first read.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'vwAutoEnrolmentLetter\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
        }
    }
}
