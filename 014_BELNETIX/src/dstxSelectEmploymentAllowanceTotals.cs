/*
 * Wraps a one-column typed table whose rows expose lngPKCompany as an int property. The table's
 * constructor creates the column, NewRowFromBuilder makes the base table build this row type, and
 * the indexer and NewspxSelectEmploymentAllowanceTotalsRow cast to it. A cell left at DBNull makes
 * the getter throw StrongTypingException rather than return a number.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxSelectEmploymentAllowanceTotals : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectEmploymentAllowanceTotalsDataTable : global::System.Data.TypedTableBase<spxSelectEmploymentAllowanceTotalsRow> {
            
            /// <summary>
            /// The only column gets no default value, so it starts as DBNull in every new row.
            /// </summary>
            public spxSelectEmploymentAllowanceTotalsDataTable() {
                this.TableName = "spxSelectEmploymentAllowanceTotals";
                this.Columns.Add("lngPKCompany", typeof(int));
            }
            
            /// <summary>
            /// Mirrors Rows.Count: after adding two rows and deleting one without AcceptChanges,
            /// this still returns 2.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Out-of-range positions throw from Rows.
            /// </summary>
            public spxSelectEmploymentAllowanceTotalsRow this[int index] {
                get {
                    return ((spxSelectEmploymentAllowanceTotalsRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row is not in the table until it is passed to Rows.Add.
            /// </summary>
            public spxSelectEmploymentAllowanceTotalsRow NewspxSelectEmploymentAllowanceTotalsRow() {
                return ((spxSelectEmploymentAllowanceTotalsRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this for each row it creates, which keeps the typed casts
            /// valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectEmploymentAllowanceTotalsRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectEmploymentAllowanceTotalsRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectEmploymentAllowanceTotalsRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Only reachable through the table's builder, since the constructor is internal.
            /// </summary>
            internal spxSelectEmploymentAllowanceTotalsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKCompany {
                get {
                    try {
                        // A DBNull cell fails this unboxing cast with InvalidCastException.
                        return ((int)(this["lngPKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // Rethrown with the cast error as inner exception, so callers catch
                        // StrongTypingException rather than InvalidCastException.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKCompany\' in table \'spxSelectEmploymentAllowanceTotals\' is DBNull.", e);
                    }
                }
                // Writing a value clears DBNull for this cell.
                set {
                    this["lngPKCompany"] = value;
                }
            }
        }
    }
}
