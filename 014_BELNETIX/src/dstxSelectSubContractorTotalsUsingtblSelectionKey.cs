/*
 * Defines a typed table of one int column, lngPKEmployee, and a row class that reads and writes it
 * as an int. The table's constructor adds the column, NewRowFromBuilder makes the base table build
 * this row type, and the indexer and NewspxSelectSubContractorTotalsUsingtblSelectionKeyRow cast
 * to it. Reading lngPKEmployee while its cell holds DBNull throws StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxSelectSubContractorTotalsUsingtblSelectionKey : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable : global::System.Data.TypedTableBase<spxSelectSubContractorTotalsUsingtblSelectionKeyRow> {
            
            /// <summary>
            /// Without a default value, the column holds DBNull in each new row.
            /// </summary>
            public spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable() {
                this.TableName = "spxSelectSubContractorTotalsUsingtblSelectionKey";
                this.Columns.Add("lngPKEmployee", typeof(int));
            }
            
            /// <summary>
            /// Three added rows with one deleted and not yet accepted still give 3, since this
            /// returns Rows.Count.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// An out-of-range index throws from Rows.
            /// </summary>
            public spxSelectSubContractorTotalsUsingtblSelectionKeyRow this[int index] {
                get {
                    return ((spxSelectSubContractorTotalsUsingtblSelectionKeyRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row is detached; Rows.Add makes it part of the table.
            /// </summary>
            public spxSelectSubContractorTotalsUsingtblSelectionKeyRow NewspxSelectSubContractorTotalsUsingtblSelectionKeyRow() {
                return ((spxSelectSubContractorTotalsUsingtblSelectionKeyRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table builds every row through this override, so the casts hold.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectSubContractorTotalsUsingtblSelectionKeyRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectSubContractorTotalsUsingtblSelectionKeyRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectSubContractorTotalsUsingtblSelectionKeyRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so outside code gets rows only from the table.
            /// </summary>
            internal spxSelectSubContractorTotalsUsingtblSelectionKeyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKEmployee {
                get {
                    try {
                        // Unboxing DBNull to int throws InvalidCastException.
                        return ((int)(this["lngPKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The original cast error is kept as inner exception.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKEmployee\' in table \'spxSelectSubContractorTotalsUsingtblSelectionKey\' is DBNull.", e);
                    }
                }
                set {
                    // A set replaces DBNull, so later reads of this cell succeed.
                    this["lngPKEmployee"] = value;
                }
            }
        }
    }
}
