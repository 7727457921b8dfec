/*
 * Keeps rows of the vwPortalPaySharedPL view in memory with typed access to three int columns. The
 * constructor declares lngPKPaySharedPL, lngFKPartnerDetails and lngFKPay. Each row property reads
 * or writes the column of the same name, so a rename must change both places. NewRowFromBuilder
 * makes every row the base table creates a vwPortalPaySharedPLRow, which the indexer and
 * NewvwPortalPaySharedPLRow cast to. A getter on a DBNull column throws StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPortalPaySharedPL : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalPaySharedPLDataTable : global::System.Data.TypedTableBase<vwPortalPaySharedPLRow> {
            
            /// <summary>
            /// ItemArray has three entries in this order: lngPKPaySharedPL at 0,
            /// lngFKPartnerDetails at 1 and lngFKPay at 2. With no primary key, duplicate
            /// lngPKPaySharedPL values are accepted and Rows.Find throws
            /// MissingPrimaryKeyException.
            /// </summary>
            public vwPortalPaySharedPLDataTable() {
                this.TableName = "vwPortalPaySharedPL";
                this.Columns.Add("lngPKPaySharedPL", typeof(int));
                this.Columns.Add("lngFKPartnerDetails", typeof(int));
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwPortalPaySharedPLRow this[int index] {
                get {
                    return ((vwPortalPaySharedPLRow)(this.Rows[index]));
                }
            }
            
            public vwPortalPaySharedPLRow NewvwPortalPaySharedPLRow() {
                return ((vwPortalPaySharedPLRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalPaySharedPLRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalPaySharedPLRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalPaySharedPLRow : global::System.Data.DataRow {
            
            internal vwPortalPaySharedPLRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// An unset column fails the int unbox, and the error surfaces as StrongTypingException
            /// with the InvalidCastException inside it.
            /// </summary>
            public int lngPKPaySharedPL {
                get {
                    try {
                        return ((int)(this["lngPKPaySharedPL"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPaySharedPL\' in table \'vwPortalPaySharedPL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKPaySharedPL"] = value;
                }
            }
            
            /// <summary>
            /// Holds only the key value; the getter does no lookup of a related row. It throws the
            /// same way when the column is DBNull.
            /// </summary>
            public int lngFKPartnerDetails {
                get {
                    try {
                        return ((int)(this["lngFKPartnerDetails"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPartnerDetails\' in table \'vwPortalPaySharedPL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPartnerDetails"] = value;
                }
            }
            
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'vwPortalPaySharedPL\' is DBNull.", e);
                    }
                }
                // The setter stores an int only; restoring DBNull needs the base indexer.
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
