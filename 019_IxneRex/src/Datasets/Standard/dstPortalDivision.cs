/*
 * Defines a typed table named tblPortalDivision and its row class, with count, indexer and
 * row-factory members shaped like the other typed tables in this namespace. The constructor adds
 * no columns and the row class has no typed properties, so rows built here carry no values.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalDivision : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalDivisionDataTable : global::System.Data.TypedTableBase<tblPortalDivisionRow> {
            
            public tblPortalDivisionDataTable() {
                // With no columns added, a row from NewtblPortalDivisionRow has an empty
                // ItemArray.
                this.TableName = "tblPortalDivision";
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPortalDivisionRow this[int index] {
                get {
                    return ((tblPortalDivisionRow)(this.Rows[index]));
                }
            }
            
            public tblPortalDivisionRow NewtblPortalDivisionRow() {
                return ((tblPortalDivisionRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // Called by the base NewRow, which is why the casts in NewtblPortalDivisionRow and
                // the indexer succeed.
                return new tblPortalDivisionRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalDivisionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalDivisionRow : global::System.Data.DataRow {
            
            internal tblPortalDivisionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
        }
    }
}
