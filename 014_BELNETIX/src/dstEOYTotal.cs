/*
 * Defines the tblEOYTotal typed table and its row class: an auto-numbered int key, four further
 * int columns, three double amounts and one bool flag. The constructor fixes the schema and key.
 * The row hooks make NewRow and NewtblEOYTotalRow return tblEOYTotalRow objects. Each row property
 * reads or writes one column by its name string, so the names in the constructor and in the
 * properties must stay identical, or the property throws ArgumentException when used. Reading any
 * non-key column that still holds DBNull raises StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstEOYTotal : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblEOYTotalDataTable : global::System.Data.TypedTableBase<tblEOYTotalRow> {
            
            public tblEOYTotalDataTable() {
                this.TableName = "tblEOYTotal";
                global::System.Data.DataColumn columnlngPKEOYTotal = this.Columns.Add("lngPKEOYTotal", typeof(int));
                // Rows created locally get keys counting down from -1: the first is -1, the second
                // -2, and so on, so they stay in the negative range.
                columnlngPKEOYTotal.AutoIncrement = true;
                columnlngPKEOYTotal.AutoIncrementSeed = -1;
                columnlngPKEOYTotal.AutoIncrementStep = -1;
                columnlngPKEOYTotal.AllowDBNull = false;
                // Making this column the primary key adds a unique constraint. Rows.Add of a
                // second row with the same lngPKEOYTotal throws ConstraintException, and Rows.Find
                // can look a row up by its key.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKEOYTotal };
                // The remaining columns allow DBNull and default to it, so a new row holds DBNull
                // in each of them until they are assigned.
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKRTILog", typeof(int));
                // Any int is accepted here. No range check is declared, so 0 or 13 is stored as
                // given.
                this.Columns.Add("lngMonthNumber", typeof(int));
                this.Columns.Add("lngWPKEOYTotal", typeof(int));
                this.Columns.Add("dblEmploymentAllowance", typeof(double));
                this.Columns.Add("dblIRPayment", typeof(double));
                this.Columns.Add("dblCalculatedIRReturns", typeof(double));
                this.Columns.Add("blnSubmittedInEPS", typeof(bool));
            }
            
            /// <summary>
            /// Rows.Count includes rows marked Deleted until AcceptChanges removes them. It
            /// excludes detached rows that have not yet been added.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Zero-based. The cast holds because this table builds its rows through
            /// NewRowFromBuilder. An index at or past Count throws IndexOutOfRangeException.
            /// </summary>
            public tblEOYTotalRow this[int index] {
                get {
                    return ((tblEOYTotalRow)(this.Rows[index]));
                }
            }
            
            public tblEOYTotalRow NewtblEOYTotalRow() {
                return ((tblEOYTotalRow)(this.NewRow()));
            }
            
            /// <summary>
            /// DataTable calls this each time it builds a row. If it returned a plain DataRow, the
            /// cast in NewtblEOYTotalRow would throw InvalidCastException.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblEOYTotalRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblEOYTotalRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblEOYTotalRow : global::System.Data.DataRow {
            
            internal tblEOYTotalRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// There is no DBNull guard here because the column rejects DBNull once the row is in
            /// the table and is filled by auto-increment when the row is created.
            /// </summary>
            public int lngPKEOYTotal {
                get {
                    return ((int)(this["lngPKEOYTotal"]));
                }
                // Assigning a key that another row in the table already has throws
                // ConstraintException. Inside BeginEdit, that check waits for EndEdit.
                set {
                    this["lngPKEOYTotal"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    // Unboxing DBNull.Value to int throws InvalidCastException. The column stores
                    // only int values, so that is the case this catch turns into
                    // StrongTypingException, keeping the original as the inner exception.
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblEOYTotal\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngFKRTILog {
                get {
                    try {
                        return ((int)(this["lngFKRTILog"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKRTILog\' in table \'tblEOYTotal\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKRTILog"] = value;
                }
            }
            
            public int lngMonthNumber {
                get {
                    try {
                        return ((int)(this["lngMonthNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngMonthNumber\' in table \'tblEOYTotal\' is DBNull.", e);
                    }
                }
                set {
                    this["lngMonthNumber"] = value;
                }
            }
            
            public int lngWPKEOYTotal {
                get {
                    try {
                        return ((int)(this["lngWPKEOYTotal"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKEOYTotal\' in table \'tblEOYTotal\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKEOYTotal"] = value;
                }
            }
            
            public double dblEmploymentAllowance {
                get {
                    try {
                        // Values come back exactly as stored: setting 1234.56 reads back as the
                        // same double. Test IsNull("dblEmploymentAllowance") first to tell an
                        // unset amount from 0.
                        return ((double)(this["dblEmploymentAllowance"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEmploymentAllowance\' in table \'tblEOYTotal\' is DBNull.", e);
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
                        throw new global::System.Data.StrongTypingException("The value for column \'dblIRPayment\' in table \'tblEOYTotal\' is DBNull.", e);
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
                        throw new global::System.Data.StrongTypingException("The value for column \'dblCalculatedIRReturns\' in table \'tblEOYTotal\' is DBNull.", e);
                    }
                }
                set {
                    this["dblCalculatedIRReturns"] = value;
                }
            }
            
            public bool blnSubmittedInEPS {
                get {
                    // An unset flag does not read as false; it throws. A caller must test
                    // IsNull("blnSubmittedInEPS") or assign a value first.
                    try {
                        return ((bool)(this["blnSubmittedInEPS"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSubmittedInEPS\' in table \'tblEOYTotal\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSubmittedInEPS"] = value;
                }
            }
        }
    }
}
