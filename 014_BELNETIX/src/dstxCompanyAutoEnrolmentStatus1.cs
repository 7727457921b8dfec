/*
 * Defines a typed DataSet for the vwCompanyAutoEnrolmentStatus1 table, with int column
 * lngPKCompany and string column strCompanyName, and a row class exposing them as properties. The
 * table's constructor sets the name and the columns that the row properties later index by string.
 * NewRowFromBuilder and GetRowType make the base DataTable produce the typed row. New rows come
 * from NewvwCompanyAutoEnrolmentStatus1Row and join the table only after Rows.Add.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxCompanyAutoEnrolmentStatus1 : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwCompanyAutoEnrolmentStatus1DataTable : global::System.Data.TypedTableBase<vwCompanyAutoEnrolmentStatus1Row> {
            
            public vwCompanyAutoEnrolmentStatus1DataTable() {
                this.TableName = "vwCompanyAutoEnrolmentStatus1";
                this.Columns.Add("lngPKCompany", typeof(int));
                this.Columns.Add("strCompanyName", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast holds because NewRowFromBuilder builds each row of this table as the typed
            /// class; an index outside 0 to Count - 1 makes Rows throw.
            /// </summary>
            public vwCompanyAutoEnrolmentStatus1Row this[int index] {
                get {
                    return ((vwCompanyAutoEnrolmentStatus1Row)(this.Rows[index]));
                }
            }
            
            public vwCompanyAutoEnrolmentStatus1Row NewvwCompanyAutoEnrolmentStatus1Row() {
                return ((vwCompanyAutoEnrolmentStatus1Row)(this.NewRow()));
            }
            
            /// <summary>
            /// The base DataTable calls this whenever it builds a row, including through NewRow and
            /// when rows are loaded.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwCompanyAutoEnrolmentStatus1Row(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwCompanyAutoEnrolmentStatus1Row);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwCompanyAutoEnrolmentStatus1Row : global::System.Data.DataRow {
            
            internal vwCompanyAutoEnrolmentStatus1Row(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKCompany {
                get {
                    try {
                        return ((int)(this["lngPKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKCompany\' in table \'vwCompanyAutoEnrolmentStatus1\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKCompany"] = value;
                }
            }
            
            /// <summary>
            /// A DBNull cell cannot be cast to string. The catch wraps that InvalidCastException in
            /// a StrongTypingException naming the column and table, so a missing name throws
            /// instead of returning null.
            /// </summary>
            public string strCompanyName {
                get {
                    try {
                        return ((string)(this["strCompanyName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCompanyName\' in table \'vwCompanyAutoEnrolmentStatus1\' is DBNull.", e);
                    }
                }
                set {
                    this["strCompanyName"] = value;
                }
            }
        }
    }
}
