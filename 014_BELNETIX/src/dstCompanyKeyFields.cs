/*
 * Holds vwCompanyKeyFields rows in memory, each pairing an integer company key with a company
 * name. The constructor sets no primary key and no auto-increment, so the key column accepts
 * duplicates and DBNull. Rows come from NewvwCompanyKeyFieldsRow through NewRow and
 * NewRowFromBuilder, and they are indexed only once added to Rows. strCompanyNameColumn exposes
 * the name column itself for callers that need the DataColumn.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstCompanyKeyFields : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwCompanyKeyFieldsDataTable : global::System.Data.TypedTableBase<vwCompanyKeyFieldsRow> {
            
            public vwCompanyKeyFieldsDataTable() {
                this.TableName = "vwCompanyKeyFields";
                // The add order fixes the ordinals: lngPKCompany is at 0 and strCompanyName is at
                // 1.
                this.Columns.Add("lngPKCompany", typeof(int));
                this.Columns.Add("strCompanyName", typeof(string));
            }
            
            /// <summary>
            /// Looks the column up by name on each call. The constructor adds it, so this is
            /// non-null unless the column is later removed, in which case the lookup returns null.
            /// </summary>
            public global::System.Data.DataColumn strCompanyNameColumn {
                get {
                    return this.Columns["strCompanyName"];
                }
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwCompanyKeyFieldsRow this[int index] {
                get {
                    return ((vwCompanyKeyFieldsRow)(this.Rows[index]));
                }
            }
            
            public vwCompanyKeyFieldsRow NewvwCompanyKeyFieldsRow() {
                return ((vwCompanyKeyFieldsRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwCompanyKeyFieldsRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwCompanyKeyFieldsRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwCompanyKeyFieldsRow : global::System.Data.DataRow {
            
            internal vwCompanyKeyFieldsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKCompany {
                get {
                    try {
                        // This column has no key and no AllowDBNull rule. A fresh row reads DBNull
                        // here, and the getter then throws StrongTypingException.
                        return ((int)(this["lngPKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKCompany\' in table \'vwCompanyKeyFields\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKCompany"] = value;
                }
            }
            
            public string strCompanyName {
                get {
                    try {
                        // A DBNull cell fails the string cast and is rethrown as
                        // StrongTypingException. An empty string is stored and returned like any
                        // other value.
                        return ((string)(this["strCompanyName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCompanyName\' in table \'vwCompanyKeyFields\' is DBNull.", e);
                    }
                }
                set {
                    // Sets the current value; on a row that has been accepted, this marks it
                    // Modified.
                    this["strCompanyName"] = value;
                }
            }
        }
    }
}
