/*
 * Defines a typed DataSet for the vwCompanyInvoiceStatus table, holding strCompanyName and
 * strLastInvoiceDate, both as strings. Besides the row class with typed properties, the table
 * exposes each DataColumn. Callers can then read cells or set column options through the column
 * object instead of by name. Rows come from NewvwCompanyInvoiceStatusRow and must go through
 * Rows.Add to be counted.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxCompanyInvoiceStatus : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwCompanyInvoiceStatusDataTable : global::System.Data.TypedTableBase<vwCompanyInvoiceStatusRow> {
            
            public vwCompanyInvoiceStatusDataTable() {
                this.TableName = "vwCompanyInvoiceStatus";
                // strLastInvoiceDate is a string column, so values are stored exactly as given and
                // compare and sort as text, not as dates; this table does no date parsing.
                this.Columns.Add("strCompanyName", typeof(string));
                this.Columns.Add("strLastInvoiceDate", typeof(string));
            }
            
            /// <summary>
            /// Looks the column up by name on every call. DataColumnCollection returns null for an
            /// unknown name, so a renamed column makes this property return null rather than throw.
            /// </summary>
            public global::System.Data.DataColumn strCompanyNameColumn {
                get {
                    return this.Columns["strCompanyName"];
                }
            }
            
            public global::System.Data.DataColumn strLastInvoiceDateColumn {
                get {
                    return this.Columns["strLastInvoiceDate"];
                }
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwCompanyInvoiceStatusRow this[int index] {
                get {
                    return ((vwCompanyInvoiceStatusRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// NewRow goes through NewRowFromBuilder, so the cast holds; the row stays detached
            /// until Rows.Add.
            /// </summary>
            public vwCompanyInvoiceStatusRow NewvwCompanyInvoiceStatusRow() {
                return ((vwCompanyInvoiceStatusRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwCompanyInvoiceStatusRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwCompanyInvoiceStatusRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwCompanyInvoiceStatusRow : global::System.Data.DataRow {
            
            internal vwCompanyInvoiceStatusRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public string strCompanyName {
                get {
                    try {
                        return ((string)(this["strCompanyName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCompanyName\' in table \'vwCompanyInvoiceStatus\' is DBNull.", e);
                    }
                }
                set {
                    this["strCompanyName"] = value;
                }
            }
            
            /// <summary>
            /// A DBNull cell fails the string cast and surfaces as StrongTypingException, whereas
            /// an empty string is a real value and reads back as empty.
            /// </summary>
            public string strLastInvoiceDate {
                get {
                    try {
                        return ((string)(this["strLastInvoiceDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strLastInvoiceDate\' in table \'vwCompanyInvoiceStatus\' is DBNull.", e);
                    }
                }
                set {
                    this["strLastInvoiceDate"] = value;
                }
            }
        }
    }
}
