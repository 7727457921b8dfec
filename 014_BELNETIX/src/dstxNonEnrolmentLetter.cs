/*
 * Provides a typed table of two int columns, lngPKAutoEnrolHistory and lngFKEmployee, and a row
 * class with an int property for each. Only the table makes rows, through NewRowFromBuilder, which
 * keeps the casts in the indexer and in NewvwNonEnrolmentLetterRow valid. Each getter unboxes its
 * cell and turns a DBNull cell into StrongTypingException, and each setter stores the int
 * directly.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxNonEnrolmentLetter : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwNonEnrolmentLetterDataTable : global::System.Data.TypedTableBase<vwNonEnrolmentLetterRow> {
            
            /// <summary>
            /// No primary key or uniqueness is set here, so the table accepts rows with repeated
            /// values in either column.
            /// </summary>
            public vwNonEnrolmentLetterDataTable() {
                this.TableName = "vwNonEnrolmentLetter";
                this.Columns.Add("lngPKAutoEnrolHistory", typeof(int));
                this.Columns.Add("lngFKEmployee", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwNonEnrolmentLetterRow this[int index] {
                get {
                    return ((vwNonEnrolmentLetterRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row has both cells DBNull; assign both before reading either through its
            /// property.
            /// </summary>
            public vwNonEnrolmentLetterRow NewvwNonEnrolmentLetterRow() {
                return ((vwNonEnrolmentLetterRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwNonEnrolmentLetterRow(builder);
            }
            
            /// <summary>
            /// Returns the same class that NewRowFromBuilder creates, and DataTable uses it when it
            /// builds row arrays.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(vwNonEnrolmentLetterRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwNonEnrolmentLetterRow : global::System.Data.DataRow {
            
            internal vwNonEnrolmentLetterRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKAutoEnrolHistory {
                get {
                    try {
                        return ((int)(this["lngPKAutoEnrolHistory"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKAutoEnrolHistory\' in table \'vwNonEnrolmentLetter\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKAutoEnrolHistory"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // Only this cell is checked, so a row with lngPKAutoEnrolHistory set and
                        // this cell DBNull throws here but not in the other getter.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'vwNonEnrolmentLetter\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
        }
    }
}
