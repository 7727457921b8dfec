/*
 * Keeps rows of the vwPortalPaySMP view in memory with typed access to their two int columns. The
 * constructor names lngPKPaySMP and lngFKPay, and each row property uses the same name to reach
 * its column. Rows made by NewRow or by a fill come through NewRowFromBuilder as
 * vwPortalPaySMPRow, so the indexer's cast holds. Any getter on a DBNull column throws
 * StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPortalPaySMP : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalPaySMPDataTable : global::System.Data.TypedTableBase<vwPortalPaySMPRow> {
            
            /// <summary>
            /// ItemArray follows this order: lngPKPaySMP at 0, lngFKPay at 1. The table has no
            /// primary key, so repeated lngPKPaySMP values are allowed.
            /// </summary>
            public vwPortalPaySMPDataTable() {
                this.TableName = "vwPortalPaySMP";
                this.Columns.Add("lngPKPaySMP", typeof(int));
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwPortalPaySMPRow this[int index] {
                get {
                    return ((vwPortalPaySMPRow)(this.Rows[index]));
                }
            }
            
            public vwPortalPaySMPRow NewvwPortalPaySMPRow() {
                return ((vwPortalPaySMPRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalPaySMPRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalPaySMPRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalPaySMPRow : global::System.Data.DataRow {
            
            internal vwPortalPaySMPRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Unboxing DBNull to int raises InvalidCastException, which is rethrown as
            /// StrongTypingException. A new row holds DBNull here until the column is assigned.
            /// </summary>
            public int lngPKPaySMP {
                get {
                    try {
                        return ((int)(this["lngPKPaySMP"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPaySMP\' in table \'vwPortalPaySMP\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKPaySMP"] = value;
                }
            }
            
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'vwPortalPaySMP\' is DBNull.", e);
                    }
                }
                // The setter takes an int, so it cannot clear the column; assign DBNull.Value
                // through the base indexer to do that.
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
