/*
 * Stores rows of a locally keyed table with one optional employee integer, wrapped in a typed
 * DataSet. The table's constructor creates the columns and the primary key.
 * NewtblPartnerDetailsRow hands back a typed row that NewRow produces through NewRowFromBuilder.
 * tblPartnerDetailsRow then reads and writes each column by its name.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPartnerDetails : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPartnerDetailsDataTable : global::System.Data.TypedTableBase<tblPartnerDetailsRow> {
            
            public tblPartnerDetailsDataTable() {
                this.TableName = "tblPartnerDetails";
                // Countdown keys from -1 (-1, -2, -3, and so on) give new rows distinct values.
                // The column is non-null and serves as the single-column primary key.
                global::System.Data.DataColumn columnlngPKPartnerDetails = this.Columns.Add("lngPKPartnerDetails", typeof(int));
                columnlngPKPartnerDetails.AutoIncrement = true;
                columnlngPKPartnerDetails.AutoIncrementSeed = -1;
                columnlngPKPartnerDetails.AutoIncrementStep = -1;
                columnlngPKPartnerDetails.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPartnerDetails };
                this.Columns.Add("lngFKEmployee", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Gives position-based access, cast to the typed row; an index outside 0 to Count - 1
            /// throws from Rows.
            /// </summary>
            public tblPartnerDetailsRow this[int index] {
                get {
                    return ((tblPartnerDetailsRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row. Adding it to Rows makes it part of the table and subject to
            /// the key constraint.
            /// </summary>
            public tblPartnerDetailsRow NewtblPartnerDetailsRow() {
                return ((tblPartnerDetailsRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPartnerDetailsRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPartnerDetailsRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPartnerDetailsRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Only the table builds these rows, through NewRowFromBuilder.
            /// </summary>
            internal tblPartnerDetailsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPartnerDetails {
                get {
                    return ((int)(this["lngPKPartnerDetails"]));
                }
                set {
                    this["lngPKPartnerDetails"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        // The employee column allows DBNull, so this cast can fail. The failure
                        // becomes a StrongTypingException naming the column and table.
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'tblPartnerDetails\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
        }
    }
}
