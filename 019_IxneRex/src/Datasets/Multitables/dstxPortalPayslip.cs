/*
 * Completes the payslip view's typed DataSet with four pieces. The table constructor sets the
 * table's name before running its initialisation. The row type can be built only from inside the
 * assembly. An event-argument type and its delegate carry a changed row together with the action
 * applied to it.
 */
namespace IxneRex.Datasets.Multitables {
    
    
    /// <summary>
    ///The rest of the payslip view DataSet whose generated pieces are dstxPortalPayslip.Designer.cs
    ///and dstxPortalPayslip.TableInitAndRowEvents.Designer.cs: the table's constructor, its row and row-change event.
    ///</summary>
    public partial class dstxPortalPayslip : global::System.Data.DataSet {
        
        public partial class vwPortalPayslipMainDataTable : global::System.Data.TypedTableBase<vwPortalPayslipMainRow> {
            
            /// <summary>
            /// The name is assigned before InitClass runs, so it is already in place during that
            /// call.
            /// </summary>
            public vwPortalPayslipMainDataTable() {
                this.TableName = "vwPortalPayslipMain";
                this.InitClass();
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalPayslipMainRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so code outside the assembly gets rows from the table's NewRow rather than
            /// constructing them directly.
            /// </summary>
            internal vwPortalPayslipMainRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
        
        public delegate void vwPortalPayslipMainRowChangeEventHandler(object sender, vwPortalPayslipMainRowChangeEvent e);
        
        /// <summary>
        ///Row event argument class
        ///</summary>
        public class vwPortalPayslipMainRowChangeEvent : global::System.EventArgs {
            
            private vwPortalPayslipMainRow eventRow;
            
            private global::System.Data.DataRowAction eventAction;
            
            /// <summary>
            /// Captures the row and the action once; both are then exposed read-only through Row
            /// and Action.
            /// </summary>
            public vwPortalPayslipMainRowChangeEvent(vwPortalPayslipMainRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            public vwPortalPayslipMainRow Row {
                get {
                    return this.eventRow;
                }
            }
            
            public global::System.Data.DataRowAction Action {
                get {
                    return this.eventAction;
                }
            }
        }
    }
}
