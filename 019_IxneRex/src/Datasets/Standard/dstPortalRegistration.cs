/*
 * Declares a typed DataSet with a nested registration table and row class. The table constructor
 * only sets the name, and the row class has no column properties, so rows from
 * NewtblPortalRegistrationRow carry no typed fields. Row creation still runs through NewRow and
 * the NewRowFromBuilder override, so the indexer's cast to the row class holds.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalRegistration : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalRegistrationDataTable : global::System.Data.TypedTableBase<tblPortalRegistrationRow> {
            
            public tblPortalRegistrationDataTable() {
                // No columns are added, so a new table has an empty schema. Values can be stored
                // only after columns are added to Columns.
                this.TableName = "tblPortalRegistration";
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPortalRegistrationRow this[int index] {
                get {
                    return ((tblPortalRegistrationRow)(this.Rows[index]));
                }
            }
            
            public tblPortalRegistrationRow NewtblPortalRegistrationRow() {
                return ((tblPortalRegistrationRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalRegistrationRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalRegistrationRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalRegistrationRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so rows are built only by the table's builder. Any fields are reached
            /// through the base DataRow indexer.
            /// </summary>
            internal tblPortalRegistrationRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
    }
}
