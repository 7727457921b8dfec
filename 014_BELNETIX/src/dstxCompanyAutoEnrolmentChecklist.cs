/*
 * Holds company rows for an auto-enrolment checklist in a typed table of two columns, lngPKCompany
 * and strCompanyName. NewRowFromBuilder builds each row, so both the indexer and
 * NewvwCompanyAutoEnrolmentChecklistRow cast to vwCompanyAutoEnrolmentChecklistRow. The two row
 * properties read their column by name, cast it, and turn a DBNull into a StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxCompanyAutoEnrolmentChecklist : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwCompanyAutoEnrolmentChecklistDataTable : global::System.Data.TypedTableBase<vwCompanyAutoEnrolmentChecklistRow> {
            
            /// <summary>
            /// lngPKCompany is added first, at ordinal 0, and strCompanyName at 1; each column
            /// allows DBNull.
            /// </summary>
            public vwCompanyAutoEnrolmentChecklistDataTable() {
                this.TableName = "vwCompanyAutoEnrolmentChecklist";
                this.Columns.Add("lngPKCompany", typeof(int));
                this.Columns.Add("strCompanyName", typeof(string));
            }
            
            /// <summary>
            /// Rows marked deleted are included in this count until AcceptChanges; 0 when the table
            /// is empty.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Throws for an index below 0 or at or above Count; the cast holds for every row the
            /// table built.
            /// </summary>
            public vwCompanyAutoEnrolmentChecklistRow this[int index] {
                get {
                    return ((vwCompanyAutoEnrolmentChecklistRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row that the indexer and Count see only after it is added to
            /// Rows.
            /// </summary>
            public vwCompanyAutoEnrolmentChecklistRow NewvwCompanyAutoEnrolmentChecklistRow() {
                return ((vwCompanyAutoEnrolmentChecklistRow)(this.NewRow()));
            }
            
            /// <summary>
            /// All rows, whether filled or made by the factory above, are created here as the typed
            /// row class.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwCompanyAutoEnrolmentChecklistRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwCompanyAutoEnrolmentChecklistRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwCompanyAutoEnrolmentChecklistRow : global::System.Data.DataRow {
            
            internal vwCompanyAutoEnrolmentChecklistRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKCompany {
                get {
                    try {
                        // For example, a checklist row whose company key was never set holds
                        // DBNull, so this unboxing cast fails and the caller gets
                        // StrongTypingException.
                        return ((int)(this["lngPKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKCompany\' in table \'vwCompanyAutoEnrolmentChecklist\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKCompany"] = value;
                }
            }
            
            public string strCompanyName {
                get {
                    try {
                        // strCompanyName throws for a DBNull in the same way, rather than
                        // returning null.
                        return ((string)(this["strCompanyName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCompanyName\' in table \'vwCompanyAutoEnrolmentChecklist\' is DBNull.", e);
                    }
                }
                set {
                    this["strCompanyName"] = value;
                }
            }
        }
    }
}
