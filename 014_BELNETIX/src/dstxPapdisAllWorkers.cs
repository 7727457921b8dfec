namespace BELNETIX {
    
    
    public partial class dstxPapdisAllWorkers : global::System.Data.DataSet {
        
        /// <summary>
        /// The sender is left as object, and e carries the typed row and its action, so handlers
        /// need no cast to reach the row's typed properties.
        /// </summary>
        public delegate void vwPapdisAllWorkersRowChangeEventHandler(object sender, vwPapdisAllWorkersRowChangeEvent e);
        
        public partial class vwPapdisAllWorkersDataTable : global::System.Data.TypedTableBase<vwPapdisAllWorkersRow> {
            
            public event vwPapdisAllWorkersRowChangeEventHandler vwPapdisAllWorkersRowChanging;
            
            public event vwPapdisAllWorkersRowChangeEventHandler vwPapdisAllWorkersRowChanged;
            
            public event vwPapdisAllWorkersRowChangeEventHandler vwPapdisAllWorkersRowDeleting;
            
            public event vwPapdisAllWorkersRowChangeEventHandler vwPapdisAllWorkersRowDeleted;
            
            /// <summary>
            /// Sets the table name first, then calls InitClass to finish setting up the table.
            /// </summary>
            public vwPapdisAllWorkersDataTable() {
                this.TableName = "vwPapdisAllWorkers";
                this.InitClass();
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts whatever DataRow sits at the index, so it relies on every row in Rows being a
            /// vwPapdisAllWorkersRow.
            /// </summary>
            public vwPapdisAllWorkersRow this[int index] {
                get {
                    return ((vwPapdisAllWorkersRow)(this.Rows[index]));
                }
            }
        }
        
        public partial class vwPapdisAllWorkersRow : global::System.Data.DataRow {
            
            internal vwPapdisAllWorkersRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
                // Stores the owning table as its typed class so the row can reach it without
                // casting again; the cast throws InvalidCastException if the builder belongs to a
                // table of another type.
                this.tablevwPapdisAllWorkers = ((vwPapdisAllWorkersDataTable)(this.Table));
            }
        }
        
        /// <summary>
        ///Row event argument class
        ///</summary>
        public class vwPapdisAllWorkersRowChangeEvent : global::System.EventArgs {
            
            private vwPapdisAllWorkersRow eventRow;
            
            private global::System.Data.DataRowAction eventAction;
            
            /// <summary>
            /// Row and action are fixed here and exposed only through getters, so one handler
            /// cannot replace the row or action that later handlers receive.
            /// </summary>
            public vwPapdisAllWorkersRowChangeEvent(vwPapdisAllWorkersRow row, global::System.Data.DataRowAction action) {
                this.eventRow = row;
                this.eventAction = action;
            }
            
            public vwPapdisAllWorkersRow Row {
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
