/*
 * Defines a typed table of two int columns, lngPKEmployee and lngPKPay, and a row class exposing
 * each as an int property. The table's constructor adds the columns, NewRowFromBuilder makes the
 * base table create this row type, and the indexer and NewspxSelectNESTContributionsRow cast to
 * it. Either getter throws StrongTypingException while its cell holds DBNull, so a new row needs
 * both values set before they are read.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxSelectNESTContributions : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectNESTContributionsDataTable : global::System.Data.TypedTableBase<spxSelectNESTContributionsRow> {
            
            /// <summary>
            /// lngPKEmployee becomes column 0 and lngPKPay column 1; neither has a default, so both
            /// start as DBNull.
            /// </summary>
            public spxSelectNESTContributionsDataTable() {
                this.TableName = "spxSelectNESTContributions";
                this.Columns.Add("lngPKEmployee", typeof(int));
                this.Columns.Add("lngPKPay", typeof(int));
            }
            
            /// <summary>
            /// Rows.Count includes rows marked Deleted until AcceptChanges removes them.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// A position outside 0 to Count - 1 throws from Rows.
            /// </summary>
            public spxSelectNESTContributionsRow this[int index] {
                get {
                    return ((spxSelectNESTContributionsRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Detached until passed to Rows.Add; reading either property before setting it throws.
            /// </summary>
            public spxSelectNESTContributionsRow NewspxSelectNESTContributionsRow() {
                return ((spxSelectNESTContributionsRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this for each new row, which is why the typed casts hold.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectNESTContributionsRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectNESTContributionsRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectNESTContributionsRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so the table's builder is the only way in from outside the assembly.
            /// </summary>
            internal spxSelectNESTContributionsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKEmployee {
                get {
                    try {
                        // A DBNull cell cannot be unboxed to int and throws InvalidCastException
                        // here.
                        return ((int)(this["lngPKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The cast error becomes the inner exception.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKEmployee\' in table \'spxSelectNESTContributions\' is DBNull.", e);
                    }
                }
                set {
                    // Setting a value replaces DBNull for this column only; lngPKPay stays as it
                    // was.
                    this["lngPKEmployee"] = value;
                }
            }
            
            public int lngPKPay {
                get {
                    try {
                        // Fails in the same way on DBNull.
                        return ((int)(this["lngPKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPay\' in table \'spxSelectNESTContributions\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKPay"] = value;
                }
            }
        }
    }
}
