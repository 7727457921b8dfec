/*
 * Holds a single-column table of names with typed row access and a direct handle on that column.
 * Unlike the keyed tables, it has no primary key or unique constraint, so duplicate names and
 * DBNull are both accepted. The NewRowFromBuilder and GetRowType overrides make every row a
 * tblInvoiceItemRow for the indexer and NewtblInvoiceItemRow.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstInvoiceItem : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblInvoiceItemDataTable : global::System.Data.TypedTableBase<tblInvoiceItemRow> {
            
            public tblInvoiceItemDataTable() {
                this.TableName = "tblInvoiceItem";
                // No primary key is set, so nothing stops two rows from holding the same name.
                this.Columns.Add("strName", typeof(string));
            }
            
            public global::System.Data.DataColumn strNameColumn {
                get {
                    // The column is looked up by name on each call, and the string indexer returns
                    // null if no column of that name exists.
                    return this.Columns["strName"];
                }
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblInvoiceItemRow this[int index] {
                get {
                    // An index outside 0 to Count - 1 throws from Rows; the cast holds because
                    // every row is built by NewRowFromBuilder.
                    return ((tblInvoiceItemRow)(this.Rows[index]));
                }
            }
            
            public tblInvoiceItemRow NewtblInvoiceItemRow() {
                return ((tblInvoiceItemRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblInvoiceItemRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblInvoiceItemRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblInvoiceItemRow : global::System.Data.DataRow {
            
            internal tblInvoiceItemRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public string strName {
                get {
                    try {
                        // A DBNull name fails the string cast, and the catch rethrows it as a
                        // StrongTypingException naming the column and table.
                        return ((string)(this["strName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strName\' in table \'tblInvoiceItem\' is DBNull.", e);
                    }
                }
                set {
                    this["strName"] = value;
                }
            }
        }
    }
}
