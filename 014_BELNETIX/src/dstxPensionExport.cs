/*
 * Gives a one-column typed view of vwPensionExport holding lngPKEmployee as an int. The table
 * builds only vwPensionExportRow objects through its NewRowFromBuilder override, so the casts in
 * the indexer and NewvwPensionExportRow hold. The row property reports an unset or null employee
 * key as a StrongTypingException rather than as 0.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPensionExport : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPensionExportDataTable : global::System.Data.TypedTableBase<vwPensionExportRow> {
            
            public vwPensionExportDataTable() {
                this.TableName = "vwPensionExport";
                this.Columns.Add("lngPKEmployee", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwPensionExportRow this[int index] {
                get {
                    return ((vwPensionExportRow)(this.Rows[index]));
                }
            }
            
            public vwPensionExportRow NewvwPensionExportRow() {
                return ((vwPensionExportRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Called by the base NewRow; returning the typed row here is what makes every cast to
            /// vwPensionExportRow elsewhere in the table valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPensionExportRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPensionExportRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPensionExportRow : global::System.Data.DataRow {
            
            internal vwPensionExportRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Check IsNull on the column before reading when the key may be absent, since the
            /// getter has no null result to give.
            /// </summary>
            public int lngPKEmployee {
                get {
                    try {
                        return ((int)(this["lngPKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKEmployee\' in table \'vwPensionExport\' is DBNull.", e);
                    }
                }
                // The setter accepts only an int; to put the cell back to DBNull, assign
                // DBNull.Value through the row indexer, since this property cannot take null.
                set {
                    this["lngPKEmployee"] = value;
                }
            }
        }
    }
}
