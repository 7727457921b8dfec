/*
 * Defines a typed DataSet for the vwSelectCompanyPensionSyncScopeWhereRequired table, whose only
 * column is the int lngPKCompany, so each row carries one company key. The table class sets that
 * column up and makes the base DataTable build the typed row. The row property reads and writes
 * the cell by name.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxCompanyPensionSyncScope : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwSelectCompanyPensionSyncScopeWhereRequiredDataTable : global::System.Data.TypedTableBase<vwSelectCompanyPensionSyncScopeWhereRequiredRow> {
            
            /// <summary>
            /// With one column and no key constraint, the same lngPKCompany can appear on several
            /// rows, and nothing here removes duplicates.
            /// </summary>
            public vwSelectCompanyPensionSyncScopeWhereRequiredDataTable() {
                this.TableName = "vwSelectCompanyPensionSyncScopeWhereRequired";
                this.Columns.Add("lngPKCompany", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Returns the row at that position in Rows; indexes outside 0 to Count - 1 throw.
            /// </summary>
            public vwSelectCompanyPensionSyncScopeWhereRequiredRow this[int index] {
                get {
                    return ((vwSelectCompanyPensionSyncScopeWhereRequiredRow)(this.Rows[index]));
                }
            }
            
            public vwSelectCompanyPensionSyncScopeWhereRequiredRow NewvwSelectCompanyPensionSyncScopeWhereRequiredRow() {
                return ((vwSelectCompanyPensionSyncScopeWhereRequiredRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwSelectCompanyPensionSyncScopeWhereRequiredRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwSelectCompanyPensionSyncScopeWhereRequiredRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwSelectCompanyPensionSyncScopeWhereRequiredRow : global::System.Data.DataRow {
            
            internal vwSelectCompanyPensionSyncScopeWhereRequiredRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// A DBNull cell fails the int cast and is rethrown as StrongTypingException. Since
            /// this is the table's only column, a row whose key is DBNull carries no readable
            /// value; test IsNull("lngPKCompany") before reading.
            /// </summary>
            public int lngPKCompany {
                get {
                    try {
                        return ((int)(this["lngPKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKCompany\' in table \'vwSelectCompanyPensionSyncScopeWhereRequired\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKCompany"] = value;
                }
            }
        }
    }
}
