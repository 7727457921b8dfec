/*
 * Holds an in-memory table named tblTempEmployee with a negative auto-numbered integer key and one
 * nullable string column, strStaffNo. The constructor sets up the schema, and the overrides make
 * the base DataTable create tblTempEmployeeRow objects. The row class exposes both columns as
 * typed properties. A row from NewtblTempEmployeeRow joins the table only when it is added to
 * Rows.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstTempEmployee : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblTempEmployeeDataTable : global::System.Data.TypedTableBase<tblTempEmployeeRow> {
            
            public tblTempEmployeeDataTable() {
                this.TableName = "tblTempEmployee";
                global::System.Data.DataColumn columnlngPKTempEmployee = this.Columns.Add("lngPKTempEmployee", typeof(int));
                columnlngPKTempEmployee.AutoIncrement = true;
                // Seed -1 with step -1 hands out keys -1, -2, -3 in creation order, keeping
                // generated keys negative and distinct.
                columnlngPKTempEmployee.AutoIncrementSeed = -1;
                columnlngPKTempEmployee.AutoIncrementStep = -1;
                columnlngPKTempEmployee.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKTempEmployee };
                // strStaffNo allows DBNull, so rows may be added without a value in it.
                this.Columns.Add("strStaffNo", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast holds because NewRowFromBuilder builds every row; an index outside 0 to
            /// Count-1 throws from Rows.
            /// </summary>
            public tblTempEmployeeRow this[int index] {
                get {
                    return ((tblTempEmployeeRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row that already holds its key; Count and the indexer see it only
            /// after it is added to Rows.
            /// </summary>
            public tblTempEmployeeRow NewtblTempEmployeeRow() {
                return ((tblTempEmployeeRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Invoked by the base class for each row it creates, which makes the cast in
            /// NewtblTempEmployeeRow valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblTempEmployeeRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblTempEmployeeRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblTempEmployeeRow : global::System.Data.DataRow {
            
            internal tblTempEmployeeRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No DBNull guard is needed because the key column rejects DBNull.
            /// </summary>
            public int lngPKTempEmployee {
                get {
                    return ((int)(this["lngPKTempEmployee"]));
                }
                set {
                    this["lngPKTempEmployee"] = value;
                }
            }
            
            public string strStaffNo {
                get {
                    try {
                        return ((string)(this["strStaffNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // An unset strStaffNo is DBNull, which the string cast rejects; this
                        // rethrows the failure as StrongTypingException naming the column.
                        throw new global::System.Data.StrongTypingException("The value for column \'strStaffNo\' in table \'tblTempEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strStaffNo"] = value;
                }
            }
        }
    }
}
