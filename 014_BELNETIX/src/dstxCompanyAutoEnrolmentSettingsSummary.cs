/*
 * Defines a typed DataSet whose nested table has two columns, lngPKCompany (int) and
 * strCompanyName (string), and whose row class reads and writes them as typed properties. The
 * table constructor fixes the schema. NewRowFromBuilder makes each row the typed class. The row
 * properties look up the same column names by string. To add data, create a row with
 * NewvwCompanyAutoEnrolmentSettingsSummaryRow, set its properties, then pass it to Rows.Add.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxCompanyAutoEnrolmentSettingsSummary : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwCompanyAutoEnrolmentSettingsSummaryDataTable : global::System.Data.TypedTableBase<vwCompanyAutoEnrolmentSettingsSummaryRow> {
            
            /// <summary>
            /// Column names added here must match the strings the row properties use; a mismatch
            /// makes those properties throw ArgumentException on first access.
            /// </summary>
            public vwCompanyAutoEnrolmentSettingsSummaryDataTable() {
                this.TableName = "vwCompanyAutoEnrolmentSettingsSummary";
                this.Columns.Add("lngPKCompany", typeof(int));
                this.Columns.Add("strCompanyName", typeof(string));
            }
            
            /// <summary>
            /// Rows.Count includes rows marked deleted until AcceptChanges runs.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwCompanyAutoEnrolmentSettingsSummaryRow this[int index] {
                get {
                    return ((vwCompanyAutoEnrolmentSettingsSummaryRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row is detached: it has this schema but is not counted until passed to
            /// Rows.Add.
            /// </summary>
            public vwCompanyAutoEnrolmentSettingsSummaryRow NewvwCompanyAutoEnrolmentSettingsSummaryRow() {
                return ((vwCompanyAutoEnrolmentSettingsSummaryRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwCompanyAutoEnrolmentSettingsSummaryRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwCompanyAutoEnrolmentSettingsSummaryRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwCompanyAutoEnrolmentSettingsSummaryRow : global::System.Data.DataRow {
            
            internal vwCompanyAutoEnrolmentSettingsSummaryRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The column is typed int, so a cell holds either a boxed int or DBNull. Only DBNull
            /// fails the cast, and the catch rethrows it as StrongTypingException. Call
            /// IsNull("lngPKCompany") first if the cell may be empty.
            /// </summary>
            public int lngPKCompany {
                get {
                    try {
                        return ((int)(this["lngPKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKCompany\' in table \'vwCompanyAutoEnrolmentSettingsSummary\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKCompany"] = value;
                }
            }
            
            public string strCompanyName {
                get {
                    try {
                        return ((string)(this["strCompanyName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCompanyName\' in table \'vwCompanyAutoEnrolmentSettingsSummary\' is DBNull.", e);
                    }
                }
                set {
                    this["strCompanyName"] = value;
                }
            }
        }
    }
}
