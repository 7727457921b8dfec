/*
 * Holds rows of the vwPortalPaySick view in memory with typed access to two int columns. The table
 * declares lngPKPaySick and lngFKPay, and the row properties use those exact names.
 * NewRowFromBuilder makes NewRow and fills produce vwPortalPaySickRow, so the indexer's cast
 * holds. Reading a DBNull column through a getter throws StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPortalPaySick : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalPaySickDataTable : global::System.Data.TypedTableBase<vwPortalPaySickRow> {
            
            /// <summary>
            /// In ItemArray, lngPKPaySick comes first at index 0 and lngFKPay at index 1. No
            /// primary key is set, so repeated lngPKPaySick values are allowed.
            /// </summary>
            public vwPortalPaySickDataTable() {
                this.TableName = "vwPortalPaySick";
                this.Columns.Add("lngPKPaySick", typeof(int));
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwPortalPaySickRow this[int index] {
                get {
                    return ((vwPortalPaySickRow)(this.Rows[index]));
                }
            }
            
            public vwPortalPaySickRow NewvwPortalPaySickRow() {
                return ((vwPortalPaySickRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalPaySickRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalPaySickRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalPaySickRow : global::System.Data.DataRow {
            
            internal vwPortalPaySickRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// DBNull cannot unbox to int; the InvalidCastException is rethrown as
            /// StrongTypingException. A fresh row from NewvwPortalPaySickRow throws here until the
            /// column is set.
            /// </summary>
            public int lngPKPaySick {
                get {
                    try {
                        return ((int)(this["lngPKPaySick"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPaySick\' in table \'vwPortalPaySick\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKPaySick"] = value;
                }
            }
            
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'vwPortalPaySick\' is DBNull.", e);
                    }
                }
                // The typed setter writes an int; clearing the column needs DBNull.Value through
                // the base indexer.
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
