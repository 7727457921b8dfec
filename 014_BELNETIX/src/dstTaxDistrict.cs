/*
 * Defines tblTaxDistrict in dstTaxDistrict with an auto-numbered integer key and a nullable string
 * column, strTaxDistrict, plus the matching typed row. The table's constructor builds that schema.
 * Row creation is routed through the overridden NewRowFromBuilder so that rows are
 * tblTaxDistrictRow objects. The row's properties cast the column values, and the string getter
 * turns DBNull into a StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstTaxDistrict : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblTaxDistrictDataTable : global::System.Data.TypedTableBase<tblTaxDistrictRow> {
            
            public tblTaxDistrictDataTable() {
                this.TableName = "tblTaxDistrict";
                global::System.Data.DataColumn columnlngPKTaxDistrict = this.Columns.Add("lngPKTaxDistrict", typeof(int));
                // Keys are numbered downward: the first added row gets -1, the second gets -2, and
                // so on.
                columnlngPKTaxDistrict.AutoIncrement = true;
                columnlngPKTaxDistrict.AutoIncrementSeed = -1;
                columnlngPKTaxDistrict.AutoIncrementStep = -1;
                columnlngPKTaxDistrict.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKTaxDistrict };
                // Only the type is fixed here. No length limit or uniqueness is set, so two rows
                // may hold the same strTaxDistrict text.
                this.Columns.Add("strTaxDistrict", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts the base row back to tblTaxDistrictRow; an index outside 0 to Count - 1
            /// throws.
            /// </summary>
            public tblTaxDistrictRow this[int index] {
                get {
                    return ((tblTaxDistrictRow)(this.Rows[index]));
                }
            }
            
            public tblTaxDistrictRow NewtblTaxDistrictRow() {
                return ((tblTaxDistrictRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base class calls this for the rows it creates, including those requested through
            /// NewtblTaxDistrictRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblTaxDistrictRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblTaxDistrictRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblTaxDistrictRow : global::System.Data.DataRow {
            
            internal tblTaxDistrictRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKTaxDistrict {
                get {
                    return ((int)(this["lngPKTaxDistrict"]));
                }
                set {
                    this["lngPKTaxDistrict"] = value;
                }
            }
            
            /// <summary>
            /// An empty string is returned as it is, but DBNull fails the string cast and is
            /// rethrown as a StrongTypingException.
            /// </summary>
            public string strTaxDistrict {
                get {
                    try {
                        return ((string)(this["strTaxDistrict"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strTaxDistrict\' in table \'tblTaxDistrict\' is DBNull.", e);
                    }
                }
                set {
                    this["strTaxDistrict"] = value;
                }
            }
        }
    }
}
