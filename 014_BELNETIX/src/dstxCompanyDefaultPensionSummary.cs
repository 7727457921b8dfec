/*
 * Defines a typed DataSet for the vwCompanyDefaultPensionSummary table, pairing an int
 * lngFKCompany with an int lngPKPensionFund in each row. The table class builds the two columns
 * and makes the base DataTable create the typed row class. That row class's two properties read
 * and write the cells by column name. Rows are made with NewvwCompanyDefaultPensionSummaryRow and
 * counted only after Rows.Add.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxCompanyDefaultPensionSummary : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwCompanyDefaultPensionSummaryDataTable : global::System.Data.TypedTableBase<vwCompanyDefaultPensionSummaryRow> {
            
            /// <summary>
            /// No primary key or unique constraint is set, so the table accepts duplicate
            /// lngFKCompany values and duplicate pairs.
            /// </summary>
            public vwCompanyDefaultPensionSummaryDataTable() {
                this.TableName = "vwCompanyDefaultPensionSummary";
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngPKPensionFund", typeof(int));
            }
            
            /// <summary>
            /// Returns Rows.Count, which still includes deleted rows until AcceptChanges.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwCompanyDefaultPensionSummaryRow this[int index] {
                get {
                    return ((vwCompanyDefaultPensionSummaryRow)(this.Rows[index]));
                }
            }
            
            public vwCompanyDefaultPensionSummaryRow NewvwCompanyDefaultPensionSummaryRow() {
                return ((vwCompanyDefaultPensionSummaryRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base class calls this to build each row, which is why the indexer's cast to the
            /// typed row holds.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwCompanyDefaultPensionSummaryRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwCompanyDefaultPensionSummaryRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwCompanyDefaultPensionSummaryRow : global::System.Data.DataRow {
            
            internal vwCompanyDefaultPensionSummaryRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Setting 42 stores a boxed int 42, and reading it returns 42. A DBNull cell fails the
            /// int cast and is rethrown as StrongTypingException naming this column and table.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'vwCompanyDefaultPensionSummary\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            /// <summary>
            /// Same rule as lngFKCompany: check IsNull("lngPKPensionFund") before reading if the
            /// cell may be empty.
            /// </summary>
            public int lngPKPensionFund {
                get {
                    try {
                        return ((int)(this["lngPKPensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPensionFund\' in table \'vwCompanyDefaultPensionSummary\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKPensionFund"] = value;
                }
            }
        }
    }
}
