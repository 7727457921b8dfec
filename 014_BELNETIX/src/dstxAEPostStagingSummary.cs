/*
 * Holds vwAEPostStagingSummary rows in memory. Each row has an int lngFKCompany, three string
 * columns, two int count columns and a DateTime column. Unlike the keyed tables, this table has no
 * primary key and no auto-increment, so rows may repeat and Rows.Find cannot be used. Only
 * lngFKCompany has a typed row property. The other six columns are read and written through the
 * row indexer, for example with row[table.strWarningColumn], using the column properties.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxAEPostStagingSummary : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwAEPostStagingSummaryDataTable : global::System.Data.TypedTableBase<vwAEPostStagingSummaryRow> {
            
            public vwAEPostStagingSummaryDataTable() {
                this.TableName = "vwAEPostStagingSummary";
                // Every column here is added with default settings: it accepts DBNull, is not
                // unique and has no auto-increment.
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("strCompanyName", typeof(string));
                this.Columns.Add("strPensionFundName", typeof(string));
                this.Columns.Add("lngSubmissionsCount", typeof(int));
                this.Columns.Add("lngCommsCount", typeof(int));
                this.Columns.Add("dtmLastSyncedWithPensionProvider", typeof(global::System.DateTime));
                this.Columns.Add("strWarning", typeof(string));
            }
            
            /// <summary>
            /// Each column property looks its column up by name on every call. The collection
            /// returns null for a name it does not hold, so a column renamed in the constructor
            /// without updating its property yields null rather than an error.
            /// </summary>
            public global::System.Data.DataColumn strCompanyNameColumn {
                get {
                    return this.Columns["strCompanyName"];
                }
            }
            
            public global::System.Data.DataColumn strPensionFundNameColumn {
                get {
                    return this.Columns["strPensionFundName"];
                }
            }
            
            public global::System.Data.DataColumn lngSubmissionsCountColumn {
                get {
                    return this.Columns["lngSubmissionsCount"];
                }
            }
            
            public global::System.Data.DataColumn lngCommsCountColumn {
                get {
                    return this.Columns["lngCommsCount"];
                }
            }
            
            /// <summary>
            /// Values read through this column come back as object. A DBNull must be checked before
            /// casting to DateTime, since no typed getter guards it.
            /// </summary>
            public global::System.Data.DataColumn dtmLastSyncedWithPensionProviderColumn {
                get {
                    return this.Columns["dtmLastSyncedWithPensionProvider"];
                }
            }
            
            public global::System.Data.DataColumn strWarningColumn {
                get {
                    return this.Columns["strWarning"];
                }
            }
            
            /// <summary>
            /// Counts attached rows only, so a row from NewvwAEPostStagingSummaryRow is not counted
            /// before Rows.Add.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwAEPostStagingSummaryRow this[int index] {
                get {
                    return ((vwAEPostStagingSummaryRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The returned row is detached and every field is DBNull until set. It joins the table
            /// only when passed to Rows.Add.
            /// </summary>
            public vwAEPostStagingSummaryRow NewvwAEPostStagingSummaryRow() {
                return ((vwAEPostStagingSummaryRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table creates each row through this method, which keeps the cast in the
            /// indexer valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwAEPostStagingSummaryRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwAEPostStagingSummaryRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwAEPostStagingSummaryRow : global::System.Data.DataRow {
            
            internal vwAEPostStagingSummaryRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// lngFKCompany accepts DBNull, so reading an unset value fails the int cast and is
            /// rethrown as StrongTypingException with the original inner exception.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'vwAEPostStagingSummary\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
        }
    }
}
