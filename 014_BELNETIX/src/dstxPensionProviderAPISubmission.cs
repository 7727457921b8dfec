/*
 * Holds section and company keys from vwPensionProviderAPISubmission as two int columns in a typed
 * table. Besides the typed indexer and row factory, the table exposes lngPKSectionColumn and
 * lngPKCompanyColumn, which look the DataColumn objects up by name on each call. Rows are created
 * through NewRow and the NewRowFromBuilder override, and each row property unboxes its cell,
 * turning a DBNull into a StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPensionProviderAPISubmission : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPensionProviderAPISubmissionDataTable : global::System.Data.TypedTableBase<vwPensionProviderAPISubmissionRow> {
            
            /// <summary>
            /// Adding order fixes the ordinals: lngPKSection is column 0 and lngPKCompany column 1.
            /// Both start as DBNull on a new row.
            /// </summary>
            public vwPensionProviderAPISubmissionDataTable() {
                this.TableName = "vwPensionProviderAPISubmission";
                this.Columns.Add("lngPKSection", typeof(int));
                this.Columns.Add("lngPKCompany", typeof(int));
            }
            
            /// <summary>
            /// Looks the column up by name each time rather than holding it; if no column of that
            /// name exists, the collection's string indexer returns null instead of throwing.
            /// </summary>
            public global::System.Data.DataColumn lngPKSectionColumn {
                get {
                    return this.Columns["lngPKSection"];
                }
            }
            
            /// <summary>
            /// Useful with DataRow.IsNull or Select filters, where a DataColumn object is needed
            /// instead of a column name.
            /// </summary>
            public global::System.Data.DataColumn lngPKCompanyColumn {
                get {
                    return this.Columns["lngPKCompany"];
                }
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwPensionProviderAPISubmissionRow this[int index] {
                get {
                    return ((vwPensionProviderAPISubmissionRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row with both keys DBNull; set both before reading either, and
            /// add it with Rows.Add for Count to include it.
            /// </summary>
            public vwPensionProviderAPISubmissionRow NewvwPensionProviderAPISubmissionRow() {
                return ((vwPensionProviderAPISubmissionRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Called by the base NewRow; handing back the typed row is what lets the indexer and
            /// NewvwPensionProviderAPISubmissionRow cast without error.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPensionProviderAPISubmissionRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPensionProviderAPISubmissionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPensionProviderAPISubmissionRow : global::System.Data.DataRow {
            
            internal vwPensionProviderAPISubmissionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Throws StrongTypingException when the cell holds DBNull, so call
            /// IsNull(lngPKSectionColumn) first when nulls are possible.
            /// </summary>
            public int lngPKSection {
                get {
                    try {
                        return ((int)(this["lngPKSection"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKSection\' in table \'vwPensionProviderAPISubmission\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKSection"] = value;
                }
            }
            
            /// <summary>
            /// Same unboxing rule as lngPKSection: a null company key surfaces as
            /// StrongTypingException, never as 0.
            /// </summary>
            public int lngPKCompany {
                get {
                    try {
                        return ((int)(this["lngPKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKCompany\' in table \'vwPensionProviderAPISubmission\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKCompany"] = value;
                }
            }
        }
    }
}
