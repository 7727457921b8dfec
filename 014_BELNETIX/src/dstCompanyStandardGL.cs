/*
 * Keeps tblCompanyStandardGL rows in memory. Each row holds a negative-seeded integer key, a
 * company reference and forty-three further integer columns whose names start with lngFKBS_ or
 * lngFKPL. The table constructor fixes all forty-five columns and the key.
 * NewtblCompanyStandardGLRow goes through the base NewRow, which calls NewRowFromBuilder, so rows
 * the table creates are tblCompanyStandardGLRow and the indexer cast holds. Each row property
 * reads or writes one cell by column name, and every getter except the key's turns a DBNull cell
 * into a StrongTypingException naming that column. A new row is detached and counts in Count only
 * once the caller adds it to Rows.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstCompanyStandardGL : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblCompanyStandardGLDataTable : global::System.Data.TypedTableBase<tblCompanyStandardGLRow> {
            
            public tblCompanyStandardGLDataTable() {
                this.TableName = "tblCompanyStandardGL";
                // The key column sits at ordinal 0. Seed -1 and step -1 number new rows -1, -2,
                // -3, so these keys cannot equal a positive key loaded into the column.
                global::System.Data.DataColumn columnlngPKCompanyStandardGL = this.Columns.Add("lngPKCompanyStandardGL", typeof(int));
                columnlngPKCompanyStandardGL.AutoIncrement = true;
                columnlngPKCompanyStandardGL.AutoIncrementSeed = -1;
                columnlngPKCompanyStandardGL.AutoIncrementStep = -1;
                columnlngPKCompanyStandardGL.AllowDBNull = false;
                // PrimaryKey also makes the column unique, so a duplicate key on add or load
                // throws ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKCompanyStandardGL };
                // Twenty lngFKBS_ columns follow at ordinals 1 to 20. Like every column after the
                // key, they allow DBNull and have no default, so a new row reads DBNull in each
                // until it is set.
                this.Columns.Add("lngFKBS_AEODeductions", typeof(int));
                this.Columns.Add("lngFKBS_ASPCompensation", typeof(int));
                this.Columns.Add("lngFKBS_ASPRecovery", typeof(int));
                this.Columns.Add("lngFKBS_EmployeePension", typeof(int));
                this.Columns.Add("lngFKBS_EmployerPension", typeof(int));
                this.Columns.Add("lngFKBS_LoanDeductions", typeof(int));
                this.Columns.Add("lngFKBS_NetEmployeeNI", typeof(int));
                this.Columns.Add("lngFKBS_NetEmployerNI", typeof(int));
                this.Columns.Add("lngFKBS_NetPay", typeof(int));
                this.Columns.Add("lngFKBS_SAPCompensation", typeof(int));
                this.Columns.Add("lngFKBS_SAPRecovery", typeof(int));
                this.Columns.Add("lngFKBS_SMPCompensation", typeof(int));
                this.Columns.Add("lngFKBS_SMPRecovery", typeof(int));
                this.Columns.Add("lngFKBS_SPPCompensation", typeof(int));
                this.Columns.Add("lngFKBS_SPPRecovery", typeof(int));
                this.Columns.Add("lngFKBS_SSPRecovery", typeof(int));
                this.Columns.Add("lngFKBS_ShPPCompensation", typeof(int));
                this.Columns.Add("lngFKBS_ShPPRecovery", typeof(int));
                this.Columns.Add("lngFKBS_StudentLoan", typeof(int));
                this.Columns.Add("lngFKBS_TaxPaid", typeof(int));
                // lngFKCompany sits at ordinal 21, between the two groups, so code reading cells
                // by index must follow this add order.
                this.Columns.Add("lngFKCompany", typeof(int));
                // lngFKPLSalarayExchange takes ordinal 22, and the twenty-two lngFKPL_ columns
                // follow it at ordinals 23 to 44.
                this.Columns.Add("lngFKPLSalarayExchange", typeof(int));
                this.Columns.Add("lngFKPL_AEOAdminCharges", typeof(int));
                this.Columns.Add("lngFKPL_ASPCompensation", typeof(int));
                this.Columns.Add("lngFKPL_ASPPaid", typeof(int));
                this.Columns.Add("lngFKPL_ASPRecovery", typeof(int));
                this.Columns.Add("lngFKPL_BasicPay", typeof(int));
                this.Columns.Add("lngFKPL_EmployerPension", typeof(int));
                this.Columns.Add("lngFKPL_NetEmployerNI", typeof(int));
                this.Columns.Add("lngFKPL_SAPCompensation", typeof(int));
                this.Columns.Add("lngFKPL_SAPPaid", typeof(int));
                this.Columns.Add("lngFKPL_SAPRecovery", typeof(int));
                this.Columns.Add("lngFKPL_SMPCompensation", typeof(int));
                this.Columns.Add("lngFKPL_SMPPaid", typeof(int));
                this.Columns.Add("lngFKPL_SMPRecovery", typeof(int));
                this.Columns.Add("lngFKPL_SPPCompensation", typeof(int));
                this.Columns.Add("lngFKPL_SPPPaid", typeof(int));
                this.Columns.Add("lngFKPL_SPPRecovery", typeof(int));
                this.Columns.Add("lngFKPL_SSPPaid", typeof(int));
                this.Columns.Add("lngFKPL_SSPRecovery", typeof(int));
                this.Columns.Add("lngFKPL_ShPPCompensation", typeof(int));
                this.Columns.Add("lngFKPL_ShPPPaid", typeof(int));
                this.Columns.Add("lngFKPL_ShPPRecovery", typeof(int));
                // This is the last column added, at ordinal 44, so the table holds forty-five
                // columns in all.
                this.Columns.Add("lngFKPL_TotalGrossPay", typeof(int));
            }
            
            /// <summary>
            /// Counts all of Rows, including rows marked deleted but not yet accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblCompanyStandardGLRow this[int index] {
                get {
                    // An index outside 0 to Count - 1 throws from the Rows collection.
                    return ((tblCompanyStandardGLRow)(this.Rows[index]));
                }
            }
            
            public tblCompanyStandardGLRow NewtblCompanyStandardGLRow() {
                // The row comes back detached, with its next negative key set and the other
                // forty-four cells DBNull. It joins Rows only through Rows.Add.
                return ((tblCompanyStandardGLRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // The base table calls this for each row it builds, whether from NewRow or while
                // loading data.
                return new tblCompanyStandardGLRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                // Lets the base table build arrays of this row type, such as those Select returns.
                return typeof(tblCompanyStandardGLRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblCompanyStandardGLRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so rows are built only inside this assembly, from the builder the table
            /// supplies.
            /// </summary>
            internal tblCompanyStandardGLRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Read without a try/catch, because the column disallows DBNull and each new row gets
            /// an auto-increment value.
            /// </summary>
            public int lngPKCompanyStandardGL {
                get {
                    return ((int)(this["lngPKCompanyStandardGL"]));
                }
                set {
                    // Changing the key on an attached row is checked against the primary key, so a
                    // value already held by another row throws.
                    this["lngPKCompanyStandardGL"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 1. A DBNull cell fails the int cast and is rethrown as
            /// StrongTypingException, with the cast error kept as the inner exception. Test with
            /// IsNull before reading a cell that may be unset.
            /// </summary>
            public int lngFKBS_AEODeductions {
                get {
                    try {
                        return ((int)(this["lngFKBS_AEODeductions"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_AEODeductions\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    // Any int is accepted, with no range check. On an accepted row the old value
                    // stays as the original version until AcceptChanges or RejectChanges.
                    this["lngFKBS_AEODeductions"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 2. This is a separate column from lngFKPL_ASPCompensation at ordinal 24, and
            /// nothing in this class keeps the two in step.
            /// </summary>
            public int lngFKBS_ASPCompensation {
                get {
                    try {
                        return ((int)(this["lngFKBS_ASPCompensation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_ASPCompensation\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBS_ASPCompensation"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 3. Any int is stored and returned unchanged, zero and negative values
            /// included.
            /// </summary>
            public int lngFKBS_ASPRecovery {
                get {
                    try {
                        return ((int)(this["lngFKBS_ASPRecovery"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_ASPRecovery\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBS_ASPRecovery"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 4, so row[4] and row["lngFKBS_EmployeePension"] reach the same cell. The
            /// lngFKPL_ group has only an employer pension column, at 28.
            /// </summary>
            public int lngFKBS_EmployeePension {
                get {
                    try {
                        return ((int)(this["lngFKBS_EmployeePension"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_EmployeePension\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBS_EmployeePension"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 5. Its counterpart lngFKPL_EmployerPension is at 28, and the two are read
            /// and written independently.
            /// </summary>
            public int lngFKBS_EmployerPension {
                get {
                    try {
                        return ((int)(this["lngFKBS_EmployerPension"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_EmployerPension\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBS_EmployerPension"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 6. Reading this on a row deleted but not yet accepted throws
            /// DeletedRowInaccessibleException from the base indexer before the cast is reached.
            /// </summary>
            public int lngFKBS_LoanDeductions {
                get {
                    try {
                        return ((int)(this["lngFKBS_LoanDeductions"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_LoanDeductions\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBS_LoanDeductions"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 7. Only InvalidCastException is caught, so other errors from the base
            /// indexer, such as reading a deleted row, pass through unwrapped.
            /// </summary>
            public int lngFKBS_NetEmployeeNI {
                get {
                    try {
                        return ((int)(this["lngFKBS_NetEmployeeNI"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_NetEmployeeNI\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBS_NetEmployeeNI"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 8. It is paired by name with lngFKPL_NetEmployerNI at ordinal 29.
            /// </summary>
            public int lngFKBS_NetEmployerNI {
                get {
                    try {
                        return ((int)(this["lngFKBS_NetEmployerNI"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_NetEmployerNI\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBS_NetEmployerNI"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 9. On a detached row fresh from NewtblCompanyStandardGLRow this cell is
            /// DBNull, so the getter throws until a value is set.
            /// </summary>
            public int lngFKBS_NetPay {
                get {
                    try {
                        return ((int)(this["lngFKBS_NetPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_NetPay\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    // Between BeginEdit and EndEdit this writes the proposed value, and the getter
                    // reads it back; CancelEdit discards it.
                    this["lngFKBS_NetPay"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 10. lngFKPL_SAPCompensation is at 30.
            /// </summary>
            public int lngFKBS_SAPCompensation {
                get {
                    try {
                        return ((int)(this["lngFKBS_SAPCompensation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_SAPCompensation\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBS_SAPCompensation"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 11. lngFKPL_SAPRecovery is at 32, with lngFKPL_SAPPaid at 31 between them;
            /// that column has no lngFKBS_ counterpart.
            /// </summary>
            public int lngFKBS_SAPRecovery {
                get {
                    try {
                        return ((int)(this["lngFKBS_SAPRecovery"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_SAPRecovery\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBS_SAPRecovery"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 12. The lngFKPL_ column with the same suffix is at 33.
            /// </summary>
            public int lngFKBS_SMPCompensation {
                get {
                    try {
                        return ((int)(this["lngFKBS_SMPCompensation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_SMPCompensation\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBS_SMPCompensation"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 13. lngFKPL_SMPRecovery is at 35.
            /// </summary>
            public int lngFKBS_SMPRecovery {
                get {
                    try {
                        return ((int)(this["lngFKBS_SMPRecovery"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_SMPRecovery\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBS_SMPRecovery"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 14. lngFKPL_SPPCompensation is at 36.
            /// </summary>
            public int lngFKBS_SPPCompensation {
                get {
                    try {
                        return ((int)(this["lngFKBS_SPPCompensation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_SPPCompensation\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBS_SPPCompensation"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 15. lngFKPL_SPPRecovery is at 38.
            /// </summary>
            public int lngFKBS_SPPRecovery {
                get {
                    try {
                        return ((int)(this["lngFKBS_SPPRecovery"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_SPPRecovery\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBS_SPPRecovery"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 16. No SSPCompensation column exists in either group; lngFKPL_SSPRecovery is
            /// at 40.
            /// </summary>
            public int lngFKBS_SSPRecovery {
                get {
                    try {
                        return ((int)(this["lngFKBS_SSPRecovery"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_SSPRecovery\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    // Raises ColumnChanging and ColumnChanged on the table, so handlers attached
                    // there see each assignment.
                    this["lngFKBS_SSPRecovery"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 17. lngFKPL_ShPPCompensation is at 41.
            /// </summary>
            public int lngFKBS_ShPPCompensation {
                get {
                    try {
                        return ((int)(this["lngFKBS_ShPPCompensation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_ShPPCompensation\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBS_ShPPCompensation"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 18. lngFKPL_ShPPRecovery is at 43.
            /// </summary>
            public int lngFKBS_ShPPRecovery {
                get {
                    try {
                        return ((int)(this["lngFKBS_ShPPRecovery"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_ShPPRecovery\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBS_ShPPRecovery"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 19. No lngFKPL_ column shares this suffix.
            /// </summary>
            public int lngFKBS_StudentLoan {
                get {
                    try {
                        return ((int)(this["lngFKBS_StudentLoan"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_StudentLoan\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBS_StudentLoan"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 20, the last of the lngFKBS_ group. No lngFKPL_ column shares this suffix.
            /// </summary>
            public int lngFKBS_TaxPaid {
                get {
                    try {
                        return ((int)(this["lngFKBS_TaxPaid"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBS_TaxPaid\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBS_TaxPaid"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 21, and the only company reference in the row. This class does not check its
            /// value against any other table.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 22. Its name has no underscore after lngFKPL, so lookups by name must use
            /// this spelling.
            /// </summary>
            public int lngFKPLSalarayExchange {
                get {
                    try {
                        return ((int)(this["lngFKPLSalarayExchange"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPLSalarayExchange\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPLSalarayExchange"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 23. The lngFKBS_ group has lngFKBS_AEODeductions rather than a matching
            /// column.
            /// </summary>
            public int lngFKPL_AEOAdminCharges {
                get {
                    try {
                        return ((int)(this["lngFKPL_AEOAdminCharges"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_AEOAdminCharges\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPL_AEOAdminCharges"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 24. lngFKBS_ASPCompensation is at 2.
            /// </summary>
            public int lngFKPL_ASPCompensation {
                get {
                    try {
                        return ((int)(this["lngFKPL_ASPCompensation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_ASPCompensation\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPL_ASPCompensation"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 25, the first of six Paid columns. All six are in the lngFKPL_ group, and
            /// none has a lngFKBS_ counterpart.
            /// </summary>
            public int lngFKPL_ASPPaid {
                get {
                    try {
                        return ((int)(this["lngFKPL_ASPPaid"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_ASPPaid\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    // A write here does not touch lngFKPL_ASPCompensation or lngFKPL_ASPRecovery;
                    // each cell changes only through its own property.
                    this["lngFKPL_ASPPaid"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 26. lngFKBS_ASPRecovery is at 3.
            /// </summary>
            public int lngFKPL_ASPRecovery {
                get {
                    try {
                        return ((int)(this["lngFKPL_ASPRecovery"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_ASPRecovery\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPL_ASPRecovery"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 27. No lngFKBS_ column shares this suffix.
            /// </summary>
            public int lngFKPL_BasicPay {
                get {
                    try {
                        return ((int)(this["lngFKPL_BasicPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_BasicPay\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPL_BasicPay"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 28. lngFKBS_EmployerPension is at 5.
            /// </summary>
            public int lngFKPL_EmployerPension {
                get {
                    try {
                        return ((int)(this["lngFKPL_EmployerPension"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_EmployerPension\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPL_EmployerPension"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 29. lngFKBS_NetEmployerNI is at 8.
            /// </summary>
            public int lngFKPL_NetEmployerNI {
                get {
                    try {
                        return ((int)(this["lngFKPL_NetEmployerNI"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_NetEmployerNI\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPL_NetEmployerNI"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 30. lngFKBS_SAPCompensation is at 10.
            /// </summary>
            public int lngFKPL_SAPCompensation {
                get {
                    try {
                        return ((int)(this["lngFKPL_SAPCompensation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_SAPCompensation\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPL_SAPCompensation"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 31. This is a Paid column with no lngFKBS_ counterpart.
            /// </summary>
            public int lngFKPL_SAPPaid {
                get {
                    try {
                        return ((int)(this["lngFKPL_SAPPaid"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_SAPPaid\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPL_SAPPaid"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 32. lngFKBS_SAPRecovery is at 11.
            /// </summary>
            public int lngFKPL_SAPRecovery {
                get {
                    try {
                        return ((int)(this["lngFKPL_SAPRecovery"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_SAPRecovery\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPL_SAPRecovery"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 33. lngFKBS_SMPCompensation is at 12.
            /// </summary>
            public int lngFKPL_SMPCompensation {
                get {
                    try {
                        return ((int)(this["lngFKPL_SMPCompensation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_SMPCompensation\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPL_SMPCompensation"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 34. This is a Paid column with no lngFKBS_ counterpart.
            /// </summary>
            public int lngFKPL_SMPPaid {
                get {
                    try {
                        return ((int)(this["lngFKPL_SMPPaid"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_SMPPaid\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPL_SMPPaid"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 35. lngFKBS_SMPRecovery is at 13.
            /// </summary>
            public int lngFKPL_SMPRecovery {
                get {
                    try {
                        return ((int)(this["lngFKPL_SMPRecovery"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_SMPRecovery\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    // After RejectChanges on an accepted row, this cell returns to the value it
                    // had when last accepted.
                    this["lngFKPL_SMPRecovery"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 36. lngFKBS_SPPCompensation is at 14.
            /// </summary>
            public int lngFKPL_SPPCompensation {
                get {
                    try {
                        return ((int)(this["lngFKPL_SPPCompensation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_SPPCompensation\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPL_SPPCompensation"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 37. This is a Paid column with no lngFKBS_ counterpart.
            /// </summary>
            public int lngFKPL_SPPPaid {
                get {
                    try {
                        return ((int)(this["lngFKPL_SPPPaid"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_SPPPaid\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPL_SPPPaid"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 38. lngFKBS_SPPRecovery is at 15.
            /// </summary>
            public int lngFKPL_SPPRecovery {
                get {
                    try {
                        return ((int)(this["lngFKPL_SPPRecovery"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_SPPRecovery\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPL_SPPRecovery"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 39. This is a Paid column with no lngFKBS_ counterpart.
            /// </summary>
            public int lngFKPL_SSPPaid {
                get {
                    try {
                        return ((int)(this["lngFKPL_SSPPaid"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_SSPPaid\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPL_SSPPaid"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 40. lngFKBS_SSPRecovery is at 16.
            /// </summary>
            public int lngFKPL_SSPRecovery {
                get {
                    try {
                        return ((int)(this["lngFKPL_SSPRecovery"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_SSPRecovery\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPL_SSPRecovery"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 41. lngFKBS_ShPPCompensation is at 17.
            /// </summary>
            public int lngFKPL_ShPPCompensation {
                get {
                    try {
                        return ((int)(this["lngFKPL_ShPPCompensation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_ShPPCompensation\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPL_ShPPCompensation"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 42, the last of the six Paid columns.
            /// </summary>
            public int lngFKPL_ShPPPaid {
                get {
                    try {
                        return ((int)(this["lngFKPL_ShPPPaid"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_ShPPPaid\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPL_ShPPPaid"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 43. lngFKBS_ShPPRecovery is at 18.
            /// </summary>
            public int lngFKPL_ShPPRecovery {
                get {
                    try {
                        return ((int)(this["lngFKPL_ShPPRecovery"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_ShPPRecovery\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPL_ShPPRecovery"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 44, the last column in the table. No lngFKBS_ column shares this suffix.
            /// </summary>
            public int lngFKPL_TotalGrossPay {
                get {
                    try {
                        return ((int)(this["lngFKPL_TotalGrossPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The message names this column and the table, which is how a caller tells
                        // which of the forty-four guarded cells was unset.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPL_TotalGrossPay\' in table \'tblCompanyStandardGL\' is DBNull.", e);
                    }
                }
                set {
                    // Like every setter here, this boxes the int into the cell, so a typed
                    // property cannot store DBNull; clearing the cell needs the base indexer with
                    // DBNull.Value.
                    this["lngFKPL_TotalGrossPay"] = value;
                }
            }
        }
    }
}
