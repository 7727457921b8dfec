/*
 * Defines an in-memory table named vwPostponementLetter with two integer columns,
 * lngPKAutoEnrolHistory and lngFKEmployee, and a row class that reads and writes them as typed
 * properties. Rows come only from the table: NewvwPostponementLetterRow calls the base NewRow,
 * which goes through the overridden NewRowFromBuilder to build the typed row. A new row is
 * detached and only counts once it is passed to Rows.Add.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPostponementLetter : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPostponementLetterDataTable : global::System.Data.TypedTableBase<vwPostponementLetterRow> {
            
            /// <summary>
            /// Columns are added in this order, so lngPKAutoEnrolHistory has ordinal 0 and
            /// lngFKEmployee ordinal 1, and both keep the default of allowing DBNull.
            /// </summary>
            public vwPostponementLetterDataTable() {
                this.TableName = "vwPostponementLetter";
                this.Columns.Add("lngPKAutoEnrolHistory", typeof(int));
                this.Columns.Add("lngFKEmployee", typeof(int));
            }
            
            /// <summary>
            /// Counts only rows already in the Rows collection: after NewvwPostponementLetterRow
            /// this is still 0, and it becomes 1 only after Rows.Add.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// An index outside 0 to Count - 1 throws from the Rows collection rather than
            /// returning null.
            /// </summary>
            public vwPostponementLetterRow this[int index] {
                get {
                    return ((vwPostponementLetterRow)(this.Rows[index]));
                }
            }
            
            public vwPostponementLetterRow NewvwPostponementLetterRow() {
                return ((vwPostponementLetterRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPostponementLetterRow(builder);
            }
            
            /// <summary>
            /// Reports the row class so that row arrays created by the base table use this type.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(vwPostponementLetterRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPostponementLetterRow : global::System.Data.DataRow {
            
            internal vwPostponementLetterRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKAutoEnrolHistory {
                get {
                    // A DBNull value fails the unboxing cast with InvalidCastException, which is
                    // rethrown as StrongTypingException with the cast error kept as the inner
                    // exception.
                    try {
                        return ((int)(this["lngPKAutoEnrolHistory"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKAutoEnrolHistory\' in table \'vwPostponementLetter\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKAutoEnrolHistory"] = value;
                }
            }
            
            /// <summary>
            /// Follows the same DBNull rule as lngPKAutoEnrolHistory, so the column must hold a
            /// value before it is read.
            /// </summary>
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'vwPostponementLetter\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
        }
    }
}
