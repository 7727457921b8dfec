/*
 * Presents a one-column int table and its row class, so values in lngPKNestTransaction are read
 * and written as int rather than object. The table's NewRowFromBuilder and GetRowType overrides
 * make both the rows it creates and the row arrays it builds use
 * spxSelectNESTTransactionByStatusRow. The casts in the indexer and in
 * NewspxSelectNESTTransactionByStatusRow depend on this.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxNESTTransactionByStatus : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectNESTTransactionByStatusDataTable : global::System.Data.TypedTableBase<spxSelectNESTTransactionByStatusRow> {
            
            public spxSelectNESTTransactionByStatusDataTable() {
                this.TableName = "spxSelectNESTTransactionByStatus";
                this.Columns.Add("lngPKNestTransaction", typeof(int));
            }
            
            /// <summary>
            /// Includes Deleted rows still awaiting AcceptChanges. Reading lngPKNestTransaction
            /// from such a row throws DeletedRowInaccessibleException, not the
            /// StrongTypingException below.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public spxSelectNESTTransactionByStatusRow this[int index] {
                get {
                    return ((spxSelectNESTTransactionByStatusRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Creating a row does not add it: until Rows.Add, Count and the indexer do not see it.
            /// </summary>
            public spxSelectNESTTransactionByStatusRow NewspxSelectNESTTransactionByStatusRow() {
                return ((spxSelectNESTTransactionByStatusRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectNESTTransactionByStatusRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectNESTTransactionByStatusRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectNESTTransactionByStatusRow : global::System.Data.DataRow {
            
            internal spxSelectNESTTransactionByStatusRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKNestTransaction {
                get {
                    try {
                        // Example: a row added with no value set holds DBNull here, so this line
                        // throws and the catch rethrows with a message naming
                        // lngPKNestTransaction.
                        return ((int)(this["lngPKNestTransaction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKNestTransaction\' in table \'spxSelectNESTTransactionByStatus\' is DBNull.", e);
                    }
                }
                set {
                    // The boxed int matches the column type, so no conversion occurs; on a Deleted
                    // row this assignment throws.
                    this["lngPKNestTransaction"] = value;
                }
            }
        }
    }
}
