/*
 * Wraps the single int column lngLastPayWM from spxSelectPayMostPopularPayPeriod in a typed
 * DataSet. The table's NewRowFromBuilder and GetRowType overrides make NewRow produce
 * spxSelectPayMostPopularPayPeriodRow, which is what lets NewspxSelectPayMostPopularPayPeriodRow
 * and the indexer cast without failing. The row property turns a DBNull cell into a
 * StrongTypingException instead of returning a default.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPayMostPopularPayPeriod : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectPayMostPopularPayPeriodDataTable : global::System.Data.TypedTableBase<spxSelectPayMostPopularPayPeriodRow> {
            
            /// <summary>
            /// One column only, added as int and nullable by default, so a row can exist with
            /// lngLastPayWM still DBNull until it is assigned.
            /// </summary>
            public spxSelectPayMostPopularPayPeriodDataTable() {
                this.TableName = "spxSelectPayMostPopularPayPeriod";
                this.Columns.Add("lngLastPayWM", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public spxSelectPayMostPopularPayPeriodRow this[int index] {
                get {
                    return ((spxSelectPayMostPopularPayPeriodRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row returned is detached: it follows the table's schema but is not in Rows, and
            /// Count leaves it out until it is added with Rows.Add.
            /// </summary>
            public spxSelectPayMostPopularPayPeriodRow NewspxSelectPayMostPopularPayPeriodRow() {
                return ((spxSelectPayMostPopularPayPeriodRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Called by the base NewRow; returning the typed row here is what makes every cast to
            /// spxSelectPayMostPopularPayPeriodRow in this table succeed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectPayMostPopularPayPeriodRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectPayMostPopularPayPeriodRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectPayMostPopularPayPeriodRow : global::System.Data.DataRow {
            
            internal spxSelectPayMostPopularPayPeriodRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// A row whose value was never set throws StrongTypingException here rather than
            /// returning 0.
            /// </summary>
            public int lngLastPayWM {
                get {
                    try {
                        return ((int)(this["lngLastPayWM"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngLastPayWM\' in table \'spxSelectPayMostPopularPayPeriod\' is DBNull.", e);
                    }
                }
                set {
                    this["lngLastPayWM"] = value;
                }
            }
        }
    }
}
