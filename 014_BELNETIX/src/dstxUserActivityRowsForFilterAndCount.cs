/*
 * Defines a typed table of two int columns, lngenmProgress and lngCount, named
 * spxSelectUserActivitiesForKPIs rather than after its dataset, with a row class exposing each as
 * an int. The constructor adds the columns, NewRowFromBuilder makes the base table create this row
 * type, and the indexer and NewspxSelectUserActivitiesForKPIsRow cast to it. Each getter throws
 * StrongTypingException while its cell is DBNull, so both values must be set before a new row is
 * read.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxUserActivityRowsForFilterAndCount : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectUserActivitiesForKPIsDataTable : global::System.Data.TypedTableBase<spxSelectUserActivitiesForKPIsRow> {
            
            /// <summary>
            /// lngenmProgress is column 0 and lngCount column 1; neither has a default.
            /// </summary>
            public spxSelectUserActivitiesForKPIsDataTable() {
                this.TableName = "spxSelectUserActivitiesForKPIs";
                this.Columns.Add("lngenmProgress", typeof(int));
                this.Columns.Add("lngCount", typeof(int));
            }
            
            /// <summary>
            /// This is the number of rows in Rows, not the lngCount value of any row, and it
            /// includes deleted rows that AcceptChanges has not yet removed.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// A position outside 0 to Count - 1 throws from Rows.
            /// </summary>
            public spxSelectUserActivitiesForKPIsRow this[int index] {
                get {
                    return ((spxSelectUserActivitiesForKPIsRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Detached until Rows.Add, with both cells at DBNull.
            /// </summary>
            public spxSelectUserActivitiesForKPIsRow NewspxSelectUserActivitiesForKPIsRow() {
                return ((spxSelectUserActivitiesForKPIsRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Each row the table creates comes from here, so the casts hold.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectUserActivitiesForKPIsRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectUserActivitiesForKPIsRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectUserActivitiesForKPIsRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so rows come only through the table's builder.
            /// </summary>
            internal spxSelectUserActivitiesForKPIsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngenmProgress {
                get {
                    try {
                        // DBNull fails this unboxing cast with InvalidCastException.
                        return ((int)(this["lngenmProgress"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The cast error travels on as the inner exception.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmProgress\' in table \'spxSelectUserActivitiesForKPIs\' is DBNull.", e);
                    }
                }
                set {
                    // Setting a value clears DBNull only for this column.
                    this["lngenmProgress"] = value;
                }
            }
            
            public int lngCount {
                get {
                    try {
                        // Fails in the same way as lngenmProgress on DBNull.
                        return ((int)(this["lngCount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngCount\' in table \'spxSelectUserActivitiesForKPIs\' is DBNull.", e);
                    }
                }
                set {
                    this["lngCount"] = value;
                }
            }
        }
    }
}
