/*
 * Holds three string columns in a typed table whose row class replaces untyped DataRow indexing
 * with named string properties. The table's constructor fixes its name and columns. Its
 * NewRowFromBuilder override makes every row it creates a vwInvoiceDistributionRow, and that is
 * why the casts in the indexer and in NewvwInvoiceDistributionRow hold. Row properties reach cells
 * by column name, so the names in the constructor and in the row class must stay identical.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxInvoiceDistribution : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwInvoiceDistributionDataTable : global::System.Data.TypedTableBase<vwInvoiceDistributionRow> {
            
            /// <summary>
            /// Columns.Add(name, type) leaves each column nullable, so a cell holds DBNull until it
            /// is set, and the row getters throw on it.
            /// </summary>
            public vwInvoiceDistributionDataTable() {
                this.TableName = "vwInvoiceDistribution";
                this.Columns.Add("strAccountingReference", typeof(string));
                this.Columns.Add("strCompanyName", typeof(string));
                this.Columns.Add("strInvoice", typeof(string));
            }
            
            /// <summary>
            /// Looks the column up by name on every call rather than caching it; if no column of
            /// that name exists, the lookup returns null instead of throwing.
            /// </summary>
            public global::System.Data.DataColumn strAccountingReferenceColumn {
                get {
                    return this.Columns["strAccountingReference"];
                }
            }
            
            public global::System.Data.DataColumn strCompanyNameColumn {
                get {
                    return this.Columns["strCompanyName"];
                }
            }
            
            public global::System.Data.DataColumn strInvoiceColumn {
                get {
                    return this.Columns["strInvoice"];
                }
            }
            
            /// <summary>
            /// Counts every entry in Rows, including rows marked Deleted before AcceptChanges, so a
            /// loop up to Count can reach rows whose fields cannot be read.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Valid indexes run from 0 to Count - 1: with 3 rows, index 2 is the last row and
            /// index 3 throws IndexOutOfRangeException.
            /// </summary>
            public vwInvoiceDistributionRow this[int index] {
                get {
                    return ((vwInvoiceDistributionRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The returned row is detached: it has the table's columns but is not in Rows until it
            /// is passed to Rows.Add, so Count is unchanged here.
            /// </summary>
            public vwInvoiceDistributionRow NewvwInvoiceDistributionRow() {
                return ((vwInvoiceDistributionRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwInvoiceDistributionRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwInvoiceDistributionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwInvoiceDistributionRow : global::System.Data.DataRow {
            
            internal vwInvoiceDistributionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public string strAccountingReference {
                get {
                    try {
                        // A DBNull cell fails this cast, and the catch turns it into a
                        // StrongTypingException naming the column, with the cast error kept as
                        // InnerException. Test IsNull("strAccountingReference") first when the
                        // value may be missing.
                        return ((string)(this["strAccountingReference"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAccountingReference\' in table \'vwInvoiceDistribution\' is DBNull.", e);
                    }
                }
                set {
                    this["strAccountingReference"] = value;
                }
            }
            
            public string strCompanyName {
                get {
                    try {
                        return ((string)(this["strCompanyName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCompanyName\' in table \'vwInvoiceDistribution\' is DBNull.", e);
                    }
                }
                set {
                    this["strCompanyName"] = value;
                }
            }
            
            public string strInvoice {
                get {
                    try {
                        return ((string)(this["strInvoice"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvoice\' in table \'vwInvoiceDistribution\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvoice"] = value;
                }
            }
        }
    }
}
