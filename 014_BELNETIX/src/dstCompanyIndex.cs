/*
 * Keeps rows of tblCompanyIndex in memory; each row is only a negative-seeded integer key and a
 * company reference. The table constructor builds both columns and the key. NewtblCompanyIndexRow
 * goes through NewRow and NewRowFromBuilder to yield a detached typed row, which counts in Count
 * only after it is added to Rows.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstCompanyIndex : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblCompanyIndexDataTable : global::System.Data.TypedTableBase<tblCompanyIndexRow> {
            
            public tblCompanyIndexDataTable() {
                this.TableName = "tblCompanyIndex";
                global::System.Data.DataColumn columnlngPKCompanyIndex = this.Columns.Add("lngPKCompanyIndex", typeof(int));
                columnlngPKCompanyIndex.AutoIncrement = true;
                // Keys run -1, -2, -3 for rows created here, and the primary key set below makes
                // each value unique.
                columnlngPKCompanyIndex.AutoIncrementSeed = -1;
                columnlngPKCompanyIndex.AutoIncrementStep = -1;
                columnlngPKCompanyIndex.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKCompanyIndex };
                // This column is nullable with no default, so a new row reads DBNull here until it
                // is set.
                this.Columns.Add("lngFKCompany", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblCompanyIndexRow this[int index] {
                get {
                    // An index outside 0 to Count - 1 throws from the Rows collection.
                    return ((tblCompanyIndexRow)(this.Rows[index]));
                }
            }
            
            public tblCompanyIndexRow NewtblCompanyIndexRow() {
                return ((tblCompanyIndexRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblCompanyIndexRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                // Lets the base table build arrays of this row type, so arrays it returns, such as
                // those from Select, hold this type.
                return typeof(tblCompanyIndexRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblCompanyIndexRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so only code in this assembly can build a row; the table passes in its
            /// builder through NewRowFromBuilder.
            /// </summary>
            internal tblCompanyIndexRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKCompanyIndex {
                get {
                    return ((int)(this["lngPKCompanyIndex"]));
                }
                set {
                    this["lngPKCompanyIndex"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        // An unset cell ends as a StrongTypingException rather than the raw cast
                        // error. Any int, zero or negative included, is returned as stored.
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblCompanyIndex\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
        }
    }
}
