/*
 * Holds rows of the vwPortalPaySPP view with typed access to two int columns. The table
 * constructor declares lngPKPaySPP and lngFKPay, and the row properties index those same names.
 * NewRowFromBuilder hands the base table the typed row class, which makes the indexer and
 * NewvwPortalPaySPPRow casts succeed. A DBNull column read through a getter throws
 * StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPortalPaySPP : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalPaySPPDataTable : global::System.Data.TypedTableBase<vwPortalPaySPPRow> {
            
            /// <summary>
            /// ItemArray holds two entries: lngPKPaySPP at index 0 and lngFKPay at index 1. No key
            /// or constraint is declared, so equal lngPKPaySPP values are both kept.
            /// </summary>
            public vwPortalPaySPPDataTable() {
                this.TableName = "vwPortalPaySPP";
                this.Columns.Add("lngPKPaySPP", typeof(int));
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwPortalPaySPPRow this[int index] {
                get {
                    return ((vwPortalPaySPPRow)(this.Rows[index]));
                }
            }
            
            public vwPortalPaySPPRow NewvwPortalPaySPPRow() {
                return ((vwPortalPaySPPRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalPaySPPRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalPaySPPRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalPaySPPRow : global::System.Data.DataRow {
            
            internal vwPortalPaySPPRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// A DBNull value fails the unbox, and the resulting InvalidCastException is rethrown
            /// as StrongTypingException. Test IsNull("lngPKPaySPP") before reading a row that may
            /// be unset.
            /// </summary>
            public int lngPKPaySPP {
                get {
                    try {
                        return ((int)(this["lngPKPaySPP"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPaySPP\' in table \'vwPortalPaySPP\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKPaySPP"] = value;
                }
            }
            
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'vwPortalPaySPP\' is DBNull.", e);
                    }
                }
                // The typed setter can only write an int; clearing the column takes DBNull.Value
                // through the base indexer.
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
