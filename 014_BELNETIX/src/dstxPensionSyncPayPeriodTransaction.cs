/*
 * Carries the result of spxSelectPensionSyncTransactionByStatus as a typed table with one int
 * column, lngPKPensionSyncTransaction. The table's row-factory overrides make every row it creates
 * a spxSelectPensionSyncTransactionByStatusRow, so the indexer and
 * NewspxSelectPensionSyncTransactionByStatusRow cast without error. The row property unboxes the
 * cell and reports DBNull as a StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPensionSyncPayPeriodTransaction : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectPensionSyncTransactionByStatusDataTable : global::System.Data.TypedTableBase<spxSelectPensionSyncTransactionByStatusRow> {
            
            public spxSelectPensionSyncTransactionByStatusDataTable() {
                this.TableName = "spxSelectPensionSyncTransactionByStatus";
                this.Columns.Add("lngPKPensionSyncTransaction", typeof(int));
            }
            
            /// <summary>
            /// Returns Rows.Count, which includes rows marked Deleted until changes are accepted
            /// and leaves out detached rows made by the factory but never added.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public spxSelectPensionSyncTransactionByStatusRow this[int index] {
                get {
                    return ((spxSelectPensionSyncTransactionByStatusRow)(this.Rows[index]));
                }
            }
            
            public spxSelectPensionSyncTransactionByStatusRow NewspxSelectPensionSyncTransactionByStatusRow() {
                return ((spxSelectPensionSyncTransactionByStatusRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectPensionSyncTransactionByStatusRow(builder);
            }
            
            /// <summary>
            /// Reports the typed row class to the base DataTable; it must name the same type that
            /// NewRowFromBuilder builds.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectPensionSyncTransactionByStatusRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectPensionSyncTransactionByStatusRow : global::System.Data.DataRow {
            
            internal spxSelectPensionSyncTransactionByStatusRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// A transaction key left DBNull cannot be read as 0; the getter throws
            /// StrongTypingException, so test with IsNull first.
            /// </summary>
            public int lngPKPensionSyncTransaction {
                get {
                    try {
                        return ((int)(this["lngPKPensionSyncTransaction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPensionSyncTransaction\' in table \'spxSelectPensionSyncTransactionByStatus\' is DBNull.", e);
                    }
                }
                // Stores the int through the DataRow indexer, so the write goes through the row's
                // usual change handling.
                set {
                    this["lngPKPensionSyncTransaction"] = value;
                }
            }
        }
    }
}
