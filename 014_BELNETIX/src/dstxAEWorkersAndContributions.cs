/*
 * Holds vwAEWorkersAndContributions rows in memory, each with two int columns, lngPKEmployee and
 * lngPKPay. Neither column is set as the table's primary key or auto-incremented, so both may be
 * DBNull and rows may repeat. The table makes each row a vwAEWorkersAndContributionsRow through
 * NewRowFromBuilder, so the indexer and NewvwAEWorkersAndContributionsRow can cast without
 * failing. The typed getters turn a DBNull read into StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxAEWorkersAndContributions : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwAEWorkersAndContributionsDataTable : global::System.Data.TypedTableBase<vwAEWorkersAndContributionsRow> {
            
            public vwAEWorkersAndContributionsDataTable() {
                this.TableName = "vwAEWorkersAndContributions";
                // Both columns use default settings, so the table enforces no uniqueness or
                // non-null rule on their values.
                this.Columns.Add("lngPKEmployee", typeof(int));
                this.Columns.Add("lngPKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Valid only for 0 to Count-1. Out-of-range indexes throw from Rows, and the cast
            /// holds because the table creates only typed rows.
            /// </summary>
            public vwAEWorkersAndContributionsRow this[int index] {
                get {
                    return ((vwAEWorkersAndContributionsRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row with both fields DBNull. It appears in Count and the indexer
            /// only after Rows.Add.
            /// </summary>
            public vwAEWorkersAndContributionsRow NewvwAEWorkersAndContributionsRow() {
                return ((vwAEWorkersAndContributionsRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwAEWorkersAndContributionsRow(builder);
            }
            
            /// <summary>
            /// Reports the typed row class to the base table for row arrays, matching
            /// NewRowFromBuilder.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(vwAEWorkersAndContributionsRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwAEWorkersAndContributionsRow : global::System.Data.DataRow {
            
            internal vwAEWorkersAndContributionsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Despite its name, this column is not the table key and can be DBNull. An unset value
            /// fails the cast and throws StrongTypingException, as the lngPKPay getter does too.
            /// </summary>
            public int lngPKEmployee {
                get {
                    try {
                        return ((int)(this["lngPKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKEmployee\' in table \'vwAEWorkersAndContributions\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKEmployee"] = value;
                }
            }
            
            public int lngPKPay {
                get {
                    try {
                        return ((int)(this["lngPKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPay\' in table \'vwAEWorkersAndContributions\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKPay"] = value;
                }
            }
        }
    }
}
