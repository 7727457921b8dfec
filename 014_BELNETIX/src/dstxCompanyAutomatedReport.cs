/*
 * Defines a typed DataSet for the spxSelectCompanyAutomatedReport table, which holds three int
 * columns: lngPKCompanyAutomatedReport, lngEnumAction and lngenmRecipient. The table constructor
 * sets up those columns, and NewRowFromBuilder makes the base DataTable build the typed row. Each
 * row property reads its cell by the same column name with a cast to int. Callers create rows with
 * NewspxSelectCompanyAutomatedReportRow, set the three properties and add them through Rows.Add;
 * reading any property on a DBNull cell throws StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxCompanyAutomatedReport : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectCompanyAutomatedReportDataTable : global::System.Data.TypedTableBase<spxSelectCompanyAutomatedReportRow> {
            
            /// <summary>
            /// The columns are added in this order, so an object array passed to Rows.Add fills
            /// lngPKCompanyAutomatedReport, then lngEnumAction, then lngenmRecipient.
            /// </summary>
            public spxSelectCompanyAutomatedReportDataTable() {
                this.TableName = "spxSelectCompanyAutomatedReport";
                this.Columns.Add("lngPKCompanyAutomatedReport", typeof(int));
                this.Columns.Add("lngEnumAction", typeof(int));
                this.Columns.Add("lngenmRecipient", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Index 0 returns the first row in Rows; indexes outside 0 to Count - 1 throw.
            /// </summary>
            public spxSelectCompanyAutomatedReportRow this[int index] {
                get {
                    return ((spxSelectCompanyAutomatedReportRow)(this.Rows[index]));
                }
            }
            
            public spxSelectCompanyAutomatedReportRow NewspxSelectCompanyAutomatedReportRow() {
                return ((spxSelectCompanyAutomatedReportRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectCompanyAutomatedReportRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectCompanyAutomatedReportRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectCompanyAutomatedReportRow : global::System.Data.DataRow {
            
            internal spxSelectCompanyAutomatedReportRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKCompanyAutomatedReport {
                get {
                    try {
                        return ((int)(this["lngPKCompanyAutomatedReport"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKCompanyAutomatedReport\' in table \'spxSelectCompanyAutomatedReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKCompanyAutomatedReport"] = value;
                }
            }
            
            /// <summary>
            /// lngEnumAction and lngenmRecipient are plain ints here; the row checks them against
            /// no set of allowed values, so any int can be stored and read back.
            /// </summary>
            public int lngEnumAction {
                get {
                    try {
                        return ((int)(this["lngEnumAction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngEnumAction\' in table \'spxSelectCompanyAutomatedReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngEnumAction"] = value;
                }
            }
            
            /// <summary>
            /// Like the other two properties, the getter turns the InvalidCastException from a
            /// DBNull cell into StrongTypingException; calling IsNull("lngenmRecipient") first
            /// avoids the throw.
            /// </summary>
            public int lngenmRecipient {
                get {
                    try {
                        return ((int)(this["lngenmRecipient"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmRecipient\' in table \'spxSelectCompanyAutomatedReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmRecipient"] = value;
                }
            }
        }
    }
}
