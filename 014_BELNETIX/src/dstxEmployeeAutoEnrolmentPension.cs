/*
 * Holds rows of two integer columns in a typed table nested inside a DataSet subclass, alongside a
 * row type whose properties read and write those columns by name. The table's NewRowFromBuilder
 * override makes each row it creates an instance of the typed row, which is what lets the indexer
 * and the New...Row method cast without failing. Reading a column that holds DBNull throws
 * StrongTypingException instead of returning a default value.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxEmployeeAutoEnrolmentPension : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwEmployeeAutoEnrolmentPensionByEmployeeDataTable : global::System.Data.TypedTableBase<vwEmployeeAutoEnrolmentPensionByEmployeeRow> {
            
            /// <summary>
            /// Both columns are added with default settings, so they accept DBNull and no key or
            /// unique rule is declared here; two rows with the same lngPKEmployeePensionFund are
            /// both accepted.
            /// </summary>
            public vwEmployeeAutoEnrolmentPensionByEmployeeDataTable() {
                this.TableName = "vwEmployeeAutoEnrolmentPensionByEmployee";
                this.Columns.Add("lngPKEmployeePensionFund", typeof(int));
                this.Columns.Add("lngFKEmployee", typeof(int));
            }
            
            /// <summary>
            /// Reads Rows.Count, so rows marked Deleted still count until AcceptChanges removes
            /// them.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwEmployeeAutoEnrolmentPensionByEmployeeRow this[int index] {
                get {
                    return ((vwEmployeeAutoEnrolmentPensionByEmployeeRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row comes back detached: Count stays the same and the indexer can't reach it
            /// until the caller passes it to Rows.Add.
            /// </summary>
            public vwEmployeeAutoEnrolmentPensionByEmployeeRow NewvwEmployeeAutoEnrolmentPensionByEmployeeRow() {
                return ((vwEmployeeAutoEnrolmentPensionByEmployeeRow)(this.NewRow()));
            }
            
            /// <summary>
            /// DataTable calls this whenever it builds a row, so returning the typed row here is
            /// what makes the casts in the indexer and
            /// NewvwEmployeeAutoEnrolmentPensionByEmployeeRow succeed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwEmployeeAutoEnrolmentPensionByEmployeeRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwEmployeeAutoEnrolmentPensionByEmployeeRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwEmployeeAutoEnrolmentPensionByEmployeeRow : global::System.Data.DataRow {
            
            internal vwEmployeeAutoEnrolmentPensionByEmployeeRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The column's type is int, so a stored value is either an int or DBNull; only DBNull
            /// fails the cast, and it is rethrown as StrongTypingException with the cast error as
            /// the inner exception.
            /// </summary>
            public int lngPKEmployeePensionFund {
                get {
                    try {
                        return ((int)(this["lngPKEmployeePensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKEmployeePensionFund\' in table \'vwEmployeeAutoEnrolmentPensionByEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKEmployeePensionFund"] = value;
                }
            }
            
            public int lngFKEmployee {
                get {
                    try {
                        return ((int)(this["lngFKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployee\' in table \'vwEmployeeAutoEnrolmentPensionByEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployee"] = value;
                }
            }
        }
    }
}
