/*
 * Gives typed in-memory access to rows of the vwPortalPaySAP view, each with two int columns. The
 * table declares lngPKPaySAP and lngFKPay, and the row properties read and write them by those
 * exact names. NewRowFromBuilder makes the base table create the typed row that the indexer casts
 * to. Reading a DBNull column throws StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPortalPaySAP : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalPaySAPDataTable : global::System.Data.TypedTableBase<vwPortalPaySAPRow> {
            
            /// <summary>
            /// In ItemArray, index 0 is lngPKPaySAP and index 1 is lngFKPay. No primary key is set,
            /// so duplicate lngPKPaySAP values are accepted.
            /// </summary>
            public vwPortalPaySAPDataTable() {
                this.TableName = "vwPortalPaySAP";
                this.Columns.Add("lngPKPaySAP", typeof(int));
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwPortalPaySAPRow this[int index] {
                get {
                    return ((vwPortalPaySAPRow)(this.Rows[index]));
                }
            }
            
            public vwPortalPaySAPRow NewvwPortalPaySAPRow() {
                return ((vwPortalPaySAPRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalPaySAPRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalPaySAPRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalPaySAPRow : global::System.Data.DataRow {
            
            internal vwPortalPaySAPRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// An unset column fails the int unbox, and the error is rethrown as
            /// StrongTypingException. Call IsNull("lngPKPaySAP") first when a row may be unset,
            /// such as a fresh row from NewvwPortalPaySAPRow.
            /// </summary>
            public int lngPKPaySAP {
                get {
                    try {
                        return ((int)(this["lngPKPaySAP"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPaySAP\' in table \'vwPortalPaySAP\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKPaySAP"] = value;
                }
            }
            
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'vwPortalPaySAP\' is DBNull.", e);
                    }
                }
                // The typed setter always stores an int; putting DBNull back needs the base
                // indexer.
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
