/*
 * Defines a typed table of one string column, strIdentifier, and a row class that reads and writes
 * it as a string. The table's constructor adds the column, NewRowFromBuilder makes the base table
 * create this row type, and the indexer and NewspxSelectPensionSyncIntermediaryRow cast to it. A
 * cell holding DBNull makes the getter throw StrongTypingException rather than return null.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxSelectPensionSyncIntermediary : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectPensionSyncIntermediaryDataTable : global::System.Data.TypedTableBase<spxSelectPensionSyncIntermediaryRow> {
            
            /// <summary>
            /// The column has no default, so new rows start with DBNull.
            /// </summary>
            public spxSelectPensionSyncIntermediaryDataTable() {
                this.TableName = "spxSelectPensionSyncIntermediary";
                this.Columns.Add("strIdentifier", typeof(string));
            }
            
            /// <summary>
            /// Returns Rows.Count, which includes deleted rows not yet accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// An index outside the collection throws from Rows.
            /// </summary>
            public spxSelectPensionSyncIntermediaryRow this[int index] {
                get {
                    return ((spxSelectPensionSyncIntermediaryRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Detached until Rows.Add; reading strIdentifier before setting it throws.
            /// </summary>
            public spxSelectPensionSyncIntermediaryRow NewspxSelectPensionSyncIntermediaryRow() {
                return ((spxSelectPensionSyncIntermediaryRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Each row the table creates passes through here, so the casts always succeed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectPensionSyncIntermediaryRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectPensionSyncIntermediaryRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectPensionSyncIntermediaryRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so rows come only from the table's builder.
            /// </summary>
            internal spxSelectPensionSyncIntermediaryRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public string strIdentifier {
                get {
                    try {
                        // DBNull is not a string, so this cast throws InvalidCastException for an
                        // unset cell.
                        return ((string)(this["strIdentifier"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The cast failure stays attached as the inner exception.
                        throw new global::System.Data.StrongTypingException("The value for column \'strIdentifier\' in table \'spxSelectPensionSyncIntermediary\' is DBNull.", e);
                    }
                }
                set {
                    this["strIdentifier"] = value;
                }
            }
        }
    }
}
