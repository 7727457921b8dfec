/*
 * Defines a typed DataSet for the vwCompanyAutoEnrolmentStatus2 table. The table class declares
 * lngPKCompany (int) and strCompanyName (string), and its row class wraps the string-keyed cell
 * access in typed properties. The constructor builds the schema, and
 * NewvwCompanyAutoEnrolmentStatus2Row creates a detached typed row. The caller then sets the
 * properties and calls Rows.Add, after which Count and the indexer see the row.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxCompanyAutoEnrolmentStatus2 : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwCompanyAutoEnrolmentStatus2DataTable : global::System.Data.TypedTableBase<vwCompanyAutoEnrolmentStatus2Row> {
            
            /// <summary>
            /// TableName and the column names are the keys the row properties rely on; changing a
            /// name here must be matched in the property's string.
            /// </summary>
            public vwCompanyAutoEnrolmentStatus2DataTable() {
                this.TableName = "vwCompanyAutoEnrolmentStatus2";
                this.Columns.Add("lngPKCompany", typeof(int));
                this.Columns.Add("strCompanyName", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwCompanyAutoEnrolmentStatus2Row this[int index] {
                get {
                    return ((vwCompanyAutoEnrolmentStatus2Row)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// NewRow routes through NewRowFromBuilder, so the cast to the typed row holds.
            /// </summary>
            public vwCompanyAutoEnrolmentStatus2Row NewvwCompanyAutoEnrolmentStatus2Row() {
                return ((vwCompanyAutoEnrolmentStatus2Row)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwCompanyAutoEnrolmentStatus2Row(builder);
            }
            
            /// <summary>
            /// Tells the base DataTable which row class this table holds, for uses such as building
            /// typed row arrays.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(vwCompanyAutoEnrolmentStatus2Row);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwCompanyAutoEnrolmentStatus2Row : global::System.Data.DataRow {
            
            internal vwCompanyAutoEnrolmentStatus2Row(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Reading an empty cell throws StrongTypingException rather than returning 0. Writing
            /// any int stores it as a boxed int, so only a DBNull cell trips the catch.
            /// </summary>
            public int lngPKCompany {
                get {
                    try {
                        return ((int)(this["lngPKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKCompany\' in table \'vwCompanyAutoEnrolmentStatus2\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKCompany"] = value;
                }
            }
            
            public string strCompanyName {
                get {
                    try {
                        return ((string)(this["strCompanyName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCompanyName\' in table \'vwCompanyAutoEnrolmentStatus2\' is DBNull.", e);
                    }
                }
                set {
                    this["strCompanyName"] = value;
                }
            }
        }
    }
}
