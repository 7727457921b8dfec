/*
 * Defines a typed table of one int column, lngPKCompany, with a row class that reads and writes it
 * as an int. The table's constructor creates the column, NewRowFromBuilder makes the base table
 * produce this row type, and the indexer and NewspxSelectIRPaymentsTotalsUsingtblSelectionKeyRow
 * cast the base rows to it. A DBNull cell makes the getter throw StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxSelectIRPaymentsTotalsUsingtblSelectionKey : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable : global::System.Data.TypedTableBase<spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow> {
            
            /// <summary>
            /// No default is set on the column, so a freshly made row reads as DBNull until
            /// assigned.
            /// </summary>
            public spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable() {
                this.TableName = "spxSelectIRPaymentsTotalsUsingtblSelectionKey";
                this.Columns.Add("lngPKCompany", typeof(int));
            }
            
            /// <summary>
            /// Counts deleted-but-unaccepted rows too, since it returns Rows.Count.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// An index outside the collection throws from Rows.
            /// </summary>
            public spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow this[int index] {
                get {
                    return ((spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The returned row is detached; Rows.Add puts it in the table.
            /// </summary>
            public spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow NewspxSelectIRPaymentsTotalsUsingtblSelectionKeyRow() {
                return ((spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Every row the table creates goes through here, so it is always this type.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so rows come only from the table, which supplies the builder.
            /// </summary>
            internal spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKCompany {
                get {
                    try {
                        // Unboxing fails on DBNull and throws InvalidCastException.
                        return ((int)(this["lngPKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The cast error travels on as the inner exception.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKCompany\' in table \'spxSelectIRPaymentsTotalsUsingtblSelectionKey\' is DBNull.", e);
                    }
                }
                // After a set, reading the same cell no longer throws.
                set {
                    this["lngPKCompany"] = value;
                }
            }
        }
    }
}
