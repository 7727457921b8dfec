/*
 * Holds vwPortalEOYTotal rows in memory as a typed ADO.NET table of eight columns: four int, three
 * double and one bool. The constructor fixes that schema, and the table overrides make every row
 * it builds a vwPortalEOYTotalRow. Each row property casts one column's stored object to int,
 * double or bool. A row comes from NewvwPortalEOYTotalRow, is filled through the setters, and
 * becomes part of the table only when passed to Rows.Add.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPortalEOYTotal : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalEOYTotalDataTable : global::System.Data.TypedTableBase<vwPortalEOYTotalRow> {
            
            /// <summary>
            /// Ordinals follow the call order: lngFKCompany 0, lngPKEOYTotal 1, lngWPKEOYTotal 2,
            /// lngMonthNumber 3, the three double columns 4 to 6 and blnSubmittedInEPS 7. An object
            /// array given to LoadDataRow or ItemArray is matched to columns by that position. No
            /// key, constraint or range rule is declared here.
            /// </summary>
            public vwPortalEOYTotalDataTable() {
                this.TableName = "vwPortalEOYTotal";
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngPKEOYTotal", typeof(int));
                this.Columns.Add("lngWPKEOYTotal", typeof(int));
                this.Columns.Add("lngMonthNumber", typeof(int));
                this.Columns.Add("dblEmploymentAllowance", typeof(double));
                this.Columns.Add("dblIRPayment", typeof(double));
                this.Columns.Add("dblCalculatedIRReturns", typeof(double));
                this.Columns.Add("blnSubmittedInEPS", typeof(bool));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Positions are those of the Rows collection and shift on removal: with three rows,
            /// removing the one at 0 moves the row at 2 to index 1.
            /// </summary>
            public vwPortalEOYTotalRow this[int index] {
                get {
                    return ((vwPortalEOYTotalRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row is Detached and every column is DBNull, because none of these columns
            /// sets a DefaultValue. Reading any property before its setter has run therefore throws
            /// StrongTypingException.
            /// </summary>
            public vwPortalEOYTotalRow NewvwPortalEOYTotalRow() {
                return ((vwPortalEOYTotalRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalEOYTotalRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalEOYTotalRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalEOYTotalRow : global::System.Data.DataRow {
            
            internal vwPortalEOYTotalRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'vwPortalEOYTotal\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngPKEOYTotal {
                get {
                    try {
                        return ((int)(this["lngPKEOYTotal"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKEOYTotal\' in table \'vwPortalEOYTotal\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKEOYTotal"] = value;
                }
            }
            
            public int lngWPKEOYTotal {
                get {
                    try {
                        return ((int)(this["lngWPKEOYTotal"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKEOYTotal\' in table \'vwPortalEOYTotal\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKEOYTotal"] = value;
                }
            }
            
            /// <summary>
            /// Neither the column nor the setter checks a range, so 0, 13 or -1 is stored as given
            /// and read back unchanged.
            /// </summary>
            public int lngMonthNumber {
                get {
                    try {
                        return ((int)(this["lngMonthNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngMonthNumber\' in table \'vwPortalEOYTotal\' is DBNull.", e);
                    }
                }
                set {
                    this["lngMonthNumber"] = value;
                }
            }
            
            public double dblEmploymentAllowance {
                get {
                    try {
                        // The column converts a written int such as 5 to 5.0, so the stored object
                        // is a double and only DBNull fails here. Sums of these amounts run in
                        // binary floating point, where 0.1 + 0.2 gives 0.30000000000000004, so
                        // round or compare with a tolerance.
                        return ((double)(this["dblEmploymentAllowance"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEmploymentAllowance\' in table \'vwPortalEOYTotal\' is DBNull.", e);
                    }
                }
                set {
                    this["dblEmploymentAllowance"] = value;
                }
            }
            
            public double dblIRPayment {
                get {
                    try {
                        return ((double)(this["dblIRPayment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblIRPayment\' in table \'vwPortalEOYTotal\' is DBNull.", e);
                    }
                }
                set {
                    this["dblIRPayment"] = value;
                }
            }
            
            public double dblCalculatedIRReturns {
                get {
                    try {
                        return ((double)(this["dblCalculatedIRReturns"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblCalculatedIRReturns\' in table \'vwPortalEOYTotal\' is DBNull.", e);
                    }
                }
                set {
                    this["dblCalculatedIRReturns"] = value;
                }
            }
            
            public bool blnSubmittedInEPS {
                get {
                    try {
                        // An unset flag is DBNull, not false, so this getter throws instead of
                        // reporting false. Callers wanting false in that case test
                        // IsNull("blnSubmittedInEPS") first.
                        return ((bool)(this["blnSubmittedInEPS"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSubmittedInEPS\' in table \'vwPortalEOYTotal\' is DBNull.", e);
                    }
                }
                set {
                    // On a row already in the table, this write raises ColumnChanging and
                    // ColumnChanged, and an Unchanged row moves to Modified until AcceptChanges is
                    // called.
                    this["blnSubmittedInEPS"] = value;
                }
            }
        }
    }
}
