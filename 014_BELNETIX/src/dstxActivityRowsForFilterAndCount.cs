/*
 * Stores rows of two int columns, lngenmProgress and lngCount, in a typed table named
 * spxSelectActivitiesForKPIs. The table builds each row in NewRowFromBuilder, so the indexer and
 * NewspxSelectActivitiesForKPIsRow return the typed row. The two row properties unbox the stored
 * ints and rethrow a DBNull as StrongTypingException, so a missing value never reads as 0.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxActivityRowsForFilterAndCount : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectActivitiesForKPIsDataTable : global::System.Data.TypedTableBase<spxSelectActivitiesForKPIsRow> {
            
            /// <summary>
            /// lngenmProgress takes ordinal 0 and lngCount ordinal 1; both are int columns that
            /// allow DBNull.
            /// </summary>
            public spxSelectActivitiesForKPIsDataTable() {
                this.TableName = "spxSelectActivitiesForKPIs";
                this.Columns.Add("lngenmProgress", typeof(int));
                this.Columns.Add("lngCount", typeof(int));
            }
            
            /// <summary>
            /// Counts rows in Rows, with deleted rows still counted until AcceptChanges; 0 when
            /// nothing has been loaded.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Throws for an index outside 0 to Count - 1; the cast holds because NewRowFromBuilder
            /// builds each row.
            /// </summary>
            public spxSelectActivitiesForKPIsRow this[int index] {
                get {
                    return ((spxSelectActivitiesForKPIsRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row; it is counted only after it is added to Rows.
            /// </summary>
            public spxSelectActivitiesForKPIsRow NewspxSelectActivitiesForKPIsRow() {
                return ((spxSelectActivitiesForKPIsRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectActivitiesForKPIsRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectActivitiesForKPIsRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectActivitiesForKPIsRow : global::System.Data.DataRow {
            
            internal spxSelectActivitiesForKPIsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngenmProgress {
                get {
                    try {
                        // An unset lngenmProgress holds DBNull, which fails the unboxing cast and
                        // is rethrown with the column and table named.
                        return ((int)(this["lngenmProgress"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmProgress\' in table \'spxSelectActivitiesForKPIs\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmProgress"] = value;
                }
            }
            
            public int lngCount {
                get {
                    try {
                        // Callers that total lngCount across rows must set or check each value
                        // first, because a DBNull throws here instead of adding 0.
                        return ((int)(this["lngCount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngCount\' in table \'spxSelectActivitiesForKPIs\' is DBNull.", e);
                    }
                }
                set {
                    this["lngCount"] = value;
                }
            }
        }
    }
}
