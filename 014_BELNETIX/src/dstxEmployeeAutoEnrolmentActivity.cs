/*
 * Defines a typed DataSet for the vwEmployeeAutoEnrolmentActivity table, with an int lngPKEmployee
 * and two DateTime columns, dtmCreated and dtmTypeDate. The row class offers a typed property for
 * lngPKEmployee. The two date cells are reached through the table's DataColumn properties, for
 * example row[table.dtmCreatedColumn]. New rows come from NewvwEmployeeAutoEnrolmentActivityRow
 * and are counted after Rows.Add.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxEmployeeAutoEnrolmentActivity : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwEmployeeAutoEnrolmentActivityDataTable : global::System.Data.TypedTableBase<vwEmployeeAutoEnrolmentActivityRow> {
            
            public vwEmployeeAutoEnrolmentActivityDataTable() {
                this.TableName = "vwEmployeeAutoEnrolmentActivity";
                this.Columns.Add("lngPKEmployee", typeof(int));
                // The date columns are typed DateTime, so reading them by column returns a boxed
                // DateTime or DBNull, which the caller must test and cast.
                this.Columns.Add("dtmCreated", typeof(global::System.DateTime));
                this.Columns.Add("dtmTypeDate", typeof(global::System.DateTime));
            }
            
            /// <summary>
            /// Looked up by name on each call; the result is null if no column with that name
            /// exists.
            /// </summary>
            public global::System.Data.DataColumn dtmCreatedColumn {
                get {
                    return this.Columns["dtmCreated"];
                }
            }
            
            public global::System.Data.DataColumn dtmTypeDateColumn {
                get {
                    return this.Columns["dtmTypeDate"];
                }
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwEmployeeAutoEnrolmentActivityRow this[int index] {
                get {
                    return ((vwEmployeeAutoEnrolmentActivityRow)(this.Rows[index]));
                }
            }
            
            public vwEmployeeAutoEnrolmentActivityRow NewvwEmployeeAutoEnrolmentActivityRow() {
                return ((vwEmployeeAutoEnrolmentActivityRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwEmployeeAutoEnrolmentActivityRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwEmployeeAutoEnrolmentActivityRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwEmployeeAutoEnrolmentActivityRow : global::System.Data.DataRow {
            
            internal vwEmployeeAutoEnrolmentActivityRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// A DBNull cell fails the int cast and is rethrown as StrongTypingException; check
            /// IsNull("lngPKEmployee") first if it may be empty.
            /// </summary>
            public int lngPKEmployee {
                get {
                    try {
                        return ((int)(this["lngPKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKEmployee\' in table \'vwEmployeeAutoEnrolmentActivity\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKEmployee"] = value;
                }
            }
        }
    }
}
