/*
 * Holds rows of two int columns, lngPKPayHoliday and lngFKPay, as a typed DataSet with one nested
 * table and a row class that reads and writes both as int properties. A read that meets DBNull
 * throws StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPortalPayHoliday : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalPayHolidayDataTable : global::System.Data.TypedTableBase<vwPortalPayHolidayRow> {
            
            /// <summary>
            /// No primary key or unique constraint is set, so two rows with the same
            /// lngPKPayHoliday are both accepted.
            /// </summary>
            public vwPortalPayHolidayDataTable() {
                this.TableName = "vwPortalPayHoliday";
                this.Columns.Add("lngPKPayHoliday", typeof(int));
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwPortalPayHolidayRow this[int index] {
                get {
                    return ((vwPortalPayHolidayRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row whose two columns hold DBNull until set; add it with Rows.Add
            /// so that Count and the indexer see it.
            /// </summary>
            public vwPortalPayHolidayRow NewvwPortalPayHolidayRow() {
                return ((vwPortalPayHolidayRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalPayHolidayRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalPayHolidayRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalPayHolidayRow : global::System.Data.DataRow {
            
            internal vwPortalPayHolidayRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPayHoliday {
                get {
                    try {
                        // Unboxes the int; for DBNull the cast throws, and the catch rethrows
                        // StrongTypingException with the first exception as inner.
                        return ((int)(this["lngPKPayHoliday"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPayHoliday\' in table \'vwPortalPayHoliday\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKPayHoliday"] = value;
                }
            }
            
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'vwPortalPayHoliday\' is DBNull.", e);
                    }
                }
                // Stores the int through the row indexer; on a row in the table the change is
                // tracked until AcceptChanges or RejectChanges.
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
