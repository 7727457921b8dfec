/*
 * Defines tblEmployee, a wide typed table with one auto-numbered int key and 93 further columns of
 * int, bool, double, DateTime and string type, and tblEmployeeRow, which exposes each column as a
 * typed property. The constructor declares the schema and primary key. NewRowFromBuilder and
 * GetRowType make the base DataTable create and report tblEmployeeRow objects, which Count, the
 * indexer and NewtblEmployeeRow then hand out. Each row property works through the DataRow indexer
 * by column name, and each non-key getter turns a DBNull read into StrongTypingException. Only the
 * key has a value on a new row; every other column starts as DBNull.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstEmployee : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblEmployeeDataTable : global::System.Data.TypedTableBase<tblEmployeeRow> {
            
            /// <summary>
            /// Runs once per table instance and builds the whole schema. Because the row properties
            /// look columns up by name, each name string here must match its property's string
            /// exactly, or that property throws ArgumentException when used.
            /// </summary>
            public tblEmployeeDataTable() {
                // The table name is repeated as text inside each StrongTypingException message
                // below. Renaming the table here would leave those messages still naming
                // tblEmployee.
                this.TableName = "tblEmployee";
                global::System.Data.DataColumn columnlngPKEmployee = this.Columns.Add("lngPKEmployee", typeof(int));
                // Auto-increment fills lngPKEmployee when a row is created, so callers need not
                // assign it before Rows.Add.
                columnlngPKEmployee.AutoIncrement = true;
                columnlngPKEmployee.AutoIncrementSeed = -1;
                // With a seed of -1 and a step of -1, the first three rows this table makes get
                // -1, -2 and -3, so locally made keys stay negative.
                columnlngPKEmployee.AutoIncrementStep = -1;
                columnlngPKEmployee.AllowDBNull = false;
                // The key makes lngPKEmployee unique across Rows. Adding a row, or assigning a
                // key, that repeats an existing value throws ConstraintException, and
                // Rows.Find(-1) returns the row keyed -1 if it has been added.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKEmployee };
                // The fourteen int columns from here to lngFKPaymentSource allow DBNull and have
                // no default, so a new row leaves each as DBNull. The constructor ties none of
                // them to another table by a relation or constraint.
                this.Columns.Add("lngFKAEGroup", typeof(int));
                this.Columns.Add("lngFKBankAccount", typeof(int));
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKDepartment", typeof(int));
                this.Columns.Add("lngFKDivision", typeof(int));
                this.Columns.Add("lngFKLUNICode", typeof(int));
                this.Columns.Add("lngFKLUPayFrequency", typeof(int));
                this.Columns.Add("lngFKLUPaymentMethod", typeof(int));
                this.Columns.Add("lngFKLUPayrollStatus", typeof(int));
                this.Columns.Add("lngFKLUPensionSchemeType", typeof(int));
                this.Columns.Add("lngFKLUTitle", typeof(int));
                this.Columns.Add("lngFKLUVPDBName", typeof(int));
                this.Columns.Add("lngFKLocation", typeof(int));
                this.Columns.Add("lngFKPaymentSource", typeof(int));
                // The seventeen bool columns below also start as DBNull, not false. An unset flag
                // is a third state, which the typed getters report by throwing.
                this.Columns.Add("blnActiveAEPension", typeof(bool));
                this.Columns.Add("blnAlreadyInQualifyingScheme", typeof(bool));
                this.Columns.Add("blnApplyDirectorNIRules", typeof(bool));
                this.Columns.Add("blnCumulativeTaxBasis", typeof(bool));
                this.Columns.Add("blnDirector", typeof(bool));
                this.Columns.Add("blnEJTriggeredDuringQualifyingPension", typeof(bool));
                this.Columns.Add("blnEmpInQualifyingSchemePriorToStaging", typeof(bool));
                this.Columns.Add("blnExludedFromAE", typeof(bool));
                this.Columns.Add("blnHolidayHours", typeof(bool));
                this.Columns.Add("blnIrregularPayment", typeof(bool));
                this.Columns.Add("blnNoPostponement", typeof(bool));
                this.Columns.Add("blnOldPayrollIDUnknown", typeof(bool));
                this.Columns.Add("blnPostponementLetterReceived", typeof(bool));
                this.Columns.Add("blnQPayMode", typeof(bool));
                this.Columns.Add("blnSalaried", typeof(bool));
                this.Columns.Add("blnStudentLoan", typeof(bool));
                this.Columns.Add("blnSubcontractor", typeof(bool));
                // Ten double columns follow. Each stores a System.Double exactly as assigned, with
                // no rounding or scale imposed by the schema.
                this.Columns.Add("dblHolsAllowance", typeof(double));
                this.Columns.Add("dblHolsTaken", typeof(double));
                this.Columns.Add("dblP45GP", typeof(double));
                this.Columns.Add("dblP45Tax", typeof(double));
                this.Columns.Add("dblPartnershipUTR", typeof(double));
                this.Columns.Add("dblPayRate", typeof(double));
                this.Columns.Add("dblQualifyingEarnings", typeof(double));
                this.Columns.Add("dblSalary", typeof(double));
                this.Columns.Add("dblStdHours", typeof(double));
                this.Columns.Add("dblSubContractorUTR", typeof(double));
                // The sixteen DateTime columns store the value as assigned. An unset date is
                // DBNull, which differs from DateTime.MinValue, a real stored value.
                this.Columns.Add("dtmAEEmployeeEligibleDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmAESchemeJoinDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmCategorisationDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmContractualEnrolment", typeof(global::System.DateTime));
                this.Columns.Add("dtmDOB", typeof(global::System.DateTime));
                this.Columns.Add("dtmDateEmpCeasedContribs", typeof(global::System.DateTime));
                this.Columns.Add("dtmDateEmpLastOptedOut", typeof(global::System.DateTime));
                this.Columns.Add("dtmDirectorDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmEJPostponementDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmEmpPostponementEndDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmJobholderOptOut", typeof(global::System.DateTime));
                this.Columns.Add("dtmJoinDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmLeaveDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmOptInEnrolment", typeof(global::System.DateTime));
                this.Columns.Add("dtmPayDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmWorkerPostponeDate", typeof(global::System.DateTime));
                // Nine more int columns. As with the first group, any int value is accepted and no
                // range is checked.
                this.Columns.Add("lngAECategory", typeof(int));
                this.Columns.Add("lngBusinessType", typeof(int));
                this.Columns.Add("lngGender", typeof(int));
                this.Columns.Add("lngMaritalStatus", typeof(int));
                this.Columns.Add("lngNOWPensionRecordType", typeof(int));
                this.Columns.Add("lngRetirementAge", typeof(int));
                this.Columns.Add("lngTaxTreatment", typeof(int));
                this.Columns.Add("lngWPKEmployee", typeof(int));
                this.Columns.Add("lngenmPortalRowStatus", typeof(int));
                // The twenty-seven string columns have no MaxLength set, so values of any length
                // are stored. An empty string is a value and reads back as "" without an
                // exception.
                this.Columns.Add("strAddress1", typeof(string));
                this.Columns.Add("strAddress2", typeof(string));
                this.Columns.Add("strAddress3", typeof(string));
                this.Columns.Add("strAddress4", typeof(string));
                this.Columns.Add("strCISCorrelationID", typeof(string));
                this.Columns.Add("strCISError", typeof(string));
                this.Columns.Add("strCISStatus", typeof(string));
                this.Columns.Add("strCompanyRegistrationNumber", typeof(string));
                this.Columns.Add("strCurTaxCode", typeof(string));
                this.Columns.Add("strEmailAddress", typeof(string));
                this.Columns.Add("strForeignCountry", typeof(string));
                this.Columns.Add("strForenames", typeof(string));
                this.Columns.Add("strHRVerificatioNo", typeof(string));
                this.Columns.Add("strIRPRNumber", typeof(string));
                this.Columns.Add("strNINumber", typeof(string));
                this.Columns.Add("strNormalHoursWorked", typeof(string));
                this.Columns.Add("strOptoutRef", typeof(string));
                this.Columns.Add("strPartnershipName", typeof(string));
                this.Columns.Add("strPassportNo", typeof(string));
                this.Columns.Add("strPhoneNumber", typeof(string));
                this.Columns.Add("strPhoneNumber2", typeof(string));
                this.Columns.Add("strPostcode", typeof(string));
                this.Columns.Add("strStaffNo", typeof(string));
                this.Columns.Add("strSubcontractorVerificationNumber", typeof(string));
                this.Columns.Add("strSurname", typeof(string));
                this.Columns.Add("strTradingName", typeof(string));
                this.Columns.Add("strVATNumber", typeof(string));
            }
            
            /// <summary>
            /// Counts every entry in Rows. Rows marked Deleted still count until AcceptChanges,
            /// while rows from NewtblEmployeeRow that were never added do not.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Zero-based position in Rows. The cast holds because this table creates its rows
            /// through NewRowFromBuilder. An index below 0 or at Count throws
            /// IndexOutOfRangeException.
            /// </summary>
            public tblEmployeeRow this[int index] {
                get {
                    return ((tblEmployeeRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row with the next auto-increment key and DBNull in every other
            /// column. The row joins the table only when passed to Rows.Add, and the key's
            /// uniqueness is checked at that point.
            /// </summary>
            public tblEmployeeRow NewtblEmployeeRow() {
                return ((tblEmployeeRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Called by the base DataTable for each row it creates. If this returned a plain
            /// DataRow, the casts in NewtblEmployeeRow and the indexer would throw
            /// InvalidCastException.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblEmployeeRow(builder);
            }
            
            /// <summary>
            /// Reports tblEmployeeRow as the row type. The base table uses it when building typed
            /// row arrays, such as Select results.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblEmployeeRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblEmployeeRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Only the table builds rows, through NewRowFromBuilder. Other code gets a
            /// tblEmployeeRow from NewtblEmployeeRow, the indexer, or by enumerating the table.
            /// </summary>
            internal tblEmployeeRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The key getter has no DBNull guard. The column rejects DBNull in the table and is
            /// filled by auto-increment, so a row obtained from this table carries a value here.
            /// </summary>
            public int lngPKEmployee {
                get {
                    return ((int)(this["lngPKEmployee"]));
                }
                // Assigning a key that another row already uses throws ConstraintException once
                // the change is committed. Inside BeginEdit, the check waits for EndEdit.
                set {
                    this["lngPKEmployee"] = value;
                }
            }
            
            public int lngFKAEGroup {
                get {
                    // Each typed getter below follows the same pattern: it unboxes the stored
                    // object to the property's type. If that object is DBNull.Value, the cast
                    // throws InvalidCastException, which is rethrown as StrongTypingException with
                    // a message naming the column and table.
                    try {
                        return ((int)(this["lngFKAEGroup"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The original InvalidCastException is kept as the inner exception, so the
                        // trace of the failed cast remains available.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAEGroup\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                // Each setter below follows the same pattern: the value is boxed and written by
                // column name. A row in the table moves from Unchanged to Modified, or stays Added
                // if it was added since the last AcceptChanges.
                set {
                    this["lngFKAEGroup"] = value;
                }
            }
            
            public int lngFKBankAccount {
                get {
                    // Exceptions other than InvalidCastException pass through unchanged. A Deleted
                    // row raises DeletedRowInaccessibleException from the read below, and a
                    // misspelt column name raises ArgumentException.
                    try {
                        // To read a value that may be unset, test IsNull("lngFKBankAccount")
                        // first. Zero and DBNull are different states, and only 0 reads back
                        // without throwing.
                        return ((int)(this["lngFKBankAccount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBankAccount\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBankAccount"] = value;
                }
            }
            
            /// <summary>
            /// Other tables in this namespace also have a column named lngFKCompany. Here it is
            /// just a column of this table, and this constructor declares no link between the
            /// tables.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                // On a detached row from NewtblEmployeeRow, this only stores the value; constraint
                // checks wait until Rows.Add.
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngFKDepartment {
                get {
                    try {
                        return ((int)(this["lngFKDepartment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKDepartment\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKDepartment"] = value;
                }
            }
            
            /// <summary>
            /// No relation is declared between this column and lngPKDivision in
            /// vwDivisionKeyFields, so any int is accepted, including one that no division row
            /// carries.
            /// </summary>
            public int lngFKDivision {
                get {
                    try {
                        return ((int)(this["lngFKDivision"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKDivision\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKDivision"] = value;
                }
            }
            
            /// <summary>
            /// Same column name as in tblEYUNI, but each table holds its own value. Writing here
            /// changes no tblEYUNI row.
            /// </summary>
            public int lngFKLUNICode {
                get {
                    try {
                        return ((int)(this["lngFKLUNICode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUNICode\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUNICode"] = value;
                }
            }
            
            public int lngFKLUPayFrequency {
                get {
                    try {
                        // Write-then-read example: setting 4 stores a boxed int 4, and this line
                        // unboxes it back to 4. Before any write, the line throws.
                        return ((int)(this["lngFKLUPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPayFrequency\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPayFrequency"] = value;
                }
            }
            
            public int lngFKLUPaymentMethod {
                get {
                    try {
                        return ((int)(this["lngFKLUPaymentMethod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPaymentMethod\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPaymentMethod"] = value;
                }
            }
            
            public int lngFKLUPayrollStatus {
                get {
                    try {
                        // While the row is inside BeginEdit, this read returns the value proposed
                        // since BeginEdit. After CancelEdit, it returns the earlier value again.
                        return ((int)(this["lngFKLUPayrollStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPayrollStatus\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPayrollStatus"] = value;
                }
            }
            
            public int lngFKLUPensionSchemeType {
                get {
                    try {
                        return ((int)(this["lngFKLUPensionSchemeType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPensionSchemeType\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPensionSchemeType"] = value;
                }
            }
            
            public int lngFKLUTitle {
                get {
                    try {
                        // RejectChanges rolls back a value set since the last AcceptChanges. If
                        // the column was DBNull before, this getter goes from returning a number
                        // back to throwing.
                        return ((int)(this["lngFKLUTitle"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUTitle\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUTitle"] = value;
                }
            }
            
            public int lngFKLUVPDBName {
                get {
                    try {
                        return ((int)(this["lngFKLUVPDBName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUVPDBName\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUVPDBName"] = value;
                }
            }
            
            public int lngFKLocation {
                get {
                    try {
                        return ((int)(this["lngFKLocation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLocation\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLocation"] = value;
                }
            }
            
            /// <summary>
            /// Last int column of the first group. Its setter accepts any int, negative values
            /// included.
            /// </summary>
            public int lngFKPaymentSource {
                get {
                    try {
                        return ((int)(this["lngFKPaymentSource"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPaymentSource\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPaymentSource"] = value;
                }
            }
            
            /// <summary>
            /// Unboxes to bool. An unset flag throws instead of reading as false, so code that
            /// treats a missing value as false must check IsNull("blnActiveAEPension") first.
            /// </summary>
            public bool blnActiveAEPension {
                get {
                    try {
                        return ((bool)(this["blnActiveAEPension"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnActiveAEPension\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["blnActiveAEPension"] = value;
                }
            }
            
            /// <summary>
            /// Each bool column is independent. No constraint here stops, for instance,
            /// blnAlreadyInQualifyingScheme and blnExludedFromAE from both being true.
            /// </summary>
            public bool blnAlreadyInQualifyingScheme {
                get {
                    try {
                        return ((bool)(this["blnAlreadyInQualifyingScheme"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnAlreadyInQualifyingScheme\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["blnAlreadyInQualifyingScheme"] = value;
                }
            }
            
            /// <summary>
            /// Stored separately from blnDirector. Setting one leaves the other as it was, DBNull
            /// included.
            /// </summary>
            public bool blnApplyDirectorNIRules {
                get {
                    try {
                        return ((bool)(this["blnApplyDirectorNIRules"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnApplyDirectorNIRules\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["blnApplyDirectorNIRules"] = value;
                }
            }
            
            public bool blnCumulativeTaxBasis {
                get {
                    try {
                        return ((bool)(this["blnCumulativeTaxBasis"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnCumulativeTaxBasis\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["blnCumulativeTaxBasis"] = value;
                }
            }
            
            /// <summary>
            /// Independent of dtmDirectorDate: setting this flag does not fill the date, and
            /// reading the date still throws until it is assigned.
            /// </summary>
            public bool blnDirector {
                get {
                    try {
                        return ((bool)(this["blnDirector"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnDirector\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["blnDirector"] = value;
                }
            }
            
            public bool blnEJTriggeredDuringQualifyingPension {
                get {
                    try {
                        return ((bool)(this["blnEJTriggeredDuringQualifyingPension"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEJTriggeredDuringQualifyingPension\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEJTriggeredDuringQualifyingPension"] = value;
                }
            }
            
            public bool blnEmpInQualifyingSchemePriorToStaging {
                get {
                    try {
                        return ((bool)(this["blnEmpInQualifyingSchemePriorToStaging"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmpInQualifyingSchemePriorToStaging\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmpInQualifyingSchemePriorToStaging"] = value;
                }
            }
            
            public bool blnExludedFromAE {
                get {
                    try {
                        return ((bool)(this["blnExludedFromAE"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnExludedFromAE\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["blnExludedFromAE"] = value;
                }
            }
            
            /// <summary>
            /// Separate from dblHolsAllowance and dblHolsTaken. Changing this flag alters neither
            /// amount.
            /// </summary>
            public bool blnHolidayHours {
                get {
                    try {
                        return ((bool)(this["blnHolidayHours"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnHolidayHours\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["blnHolidayHours"] = value;
                }
            }
            
            public bool blnIrregularPayment {
                get {
                    try {
                        return ((bool)(this["blnIrregularPayment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnIrregularPayment\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["blnIrregularPayment"] = value;
                }
            }
            
            public bool blnNoPostponement {
                get {
                    try {
                        return ((bool)(this["blnNoPostponement"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnNoPostponement\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["blnNoPostponement"] = value;
                }
            }
            
            public bool blnOldPayrollIDUnknown {
                get {
                    try {
                        return ((bool)(this["blnOldPayrollIDUnknown"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnOldPayrollIDUnknown\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["blnOldPayrollIDUnknown"] = value;
                }
            }
            
            /// <summary>
            /// Setting false stores a real value. After that,
            /// IsNull("blnPostponementLetterReceived") returns false and this getter returns false.
            /// </summary>
            public bool blnPostponementLetterReceived {
                get {
                    try {
                        return ((bool)(this["blnPostponementLetterReceived"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPostponementLetterReceived\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPostponementLetterReceived"] = value;
                }
            }
            
            public bool blnQPayMode {
                get {
                    try {
                        return ((bool)(this["blnQPayMode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnQPayMode\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["blnQPayMode"] = value;
                }
            }
            
            public bool blnSalaried {
                get {
                    try {
                        return ((bool)(this["blnSalaried"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSalaried\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSalaried"] = value;
                }
            }
            
            public bool blnStudentLoan {
                get {
                    try {
                        return ((bool)(this["blnStudentLoan"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnStudentLoan\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["blnStudentLoan"] = value;
                }
            }
            
            /// <summary>
            /// Last bool column. Like the others, it reads through an unboxing cast that throws for
            /// DBNull.
            /// </summary>
            public bool blnSubcontractor {
                get {
                    try {
                        return ((bool)(this["blnSubcontractor"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSubcontractor\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSubcontractor"] = value;
                }
            }
            
            /// <summary>
            /// Unboxes to double. The column stores System.Double, so a value written as 25.5 reads
            /// back as 25.5.
            /// </summary>
            public double dblHolsAllowance {
                get {
                    try {
                        return ((double)(this["dblHolsAllowance"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblHolsAllowance\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dblHolsAllowance"] = value;
                }
            }
            
            /// <summary>
            /// Nothing here relates this column to dblHolsAllowance. A taken figure above the
            /// allowance, such as 30 against 25, is stored as given.
            /// </summary>
            public double dblHolsTaken {
                get {
                    try {
                        return ((double)(this["dblHolsTaken"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblHolsTaken\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dblHolsTaken"] = value;
                }
            }
            
            /// <summary>
            /// dblP45GP and dblP45Tax are written and read separately, so updating one leaves the
            /// other unchanged.
            /// </summary>
            public double dblP45GP {
                get {
                    try {
                        return ((double)(this["dblP45GP"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblP45GP\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dblP45GP"] = value;
                }
            }
            
            public double dblP45Tax {
                get {
                    try {
                        return ((double)(this["dblP45Tax"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblP45Tax\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dblP45Tax"] = value;
                }
            }
            
            /// <summary>
            /// Stored as a double, so a read returns a double value. Any text form has to be
            /// produced by the caller.
            /// </summary>
            public double dblPartnershipUTR {
                get {
                    try {
                        return ((double)(this["dblPartnershipUTR"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblPartnershipUTR\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dblPartnershipUTR"] = value;
                }
            }
            
            public double dblPayRate {
                get {
                    try {
                        return ((double)(this["dblPayRate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblPayRate\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dblPayRate"] = value;
                }
            }
            
            public double dblQualifyingEarnings {
                get {
                    try {
                        return ((double)(this["dblQualifyingEarnings"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblQualifyingEarnings\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dblQualifyingEarnings"] = value;
                }
            }
            
            /// <summary>
            /// Independent of blnSalaried and dblPayRate: setting the salary neither sets the flag
            /// nor changes the rate.
            /// </summary>
            public double dblSalary {
                get {
                    try {
                        return ((double)(this["dblSalary"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblSalary\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dblSalary"] = value;
                }
            }
            
            public double dblStdHours {
                get {
                    try {
                        return ((double)(this["dblStdHours"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblStdHours\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dblStdHours"] = value;
                }
            }
            
            /// <summary>
            /// Last double column, held as a double like dblPartnershipUTR.
            /// </summary>
            public double dblSubContractorUTR {
                get {
                    try {
                        return ((double)(this["dblSubContractorUTR"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblSubContractorUTR\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dblSubContractorUTR"] = value;
                }
            }
            
            /// <summary>
            /// Unboxes to DateTime. The stored value keeps both date and time as assigned, so
            /// comparisons with other dates in this row see the time part too.
            /// </summary>
            public global::System.DateTime dtmAEEmployeeEligibleDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmAEEmployeeEligibleDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmAEEmployeeEligibleDate\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmAEEmployeeEligibleDate"] = value;
                }
            }
            
            public global::System.DateTime dtmAESchemeJoinDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmAESchemeJoinDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmAESchemeJoinDate\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmAESchemeJoinDate"] = value;
                }
            }
            
            public global::System.DateTime dtmCategorisationDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmCategorisationDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmCategorisationDate\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmCategorisationDate"] = value;
                }
            }
            
            public global::System.DateTime dtmContractualEnrolment {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmContractualEnrolment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmContractualEnrolment\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmContractualEnrolment"] = value;
                }
            }
            
            /// <summary>
            /// No range is enforced here. A date in the future, or DateTime.MinValue, is stored and
            /// read back as given.
            /// </summary>
            public global::System.DateTime dtmDOB {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmDOB"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmDOB\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmDOB"] = value;
                }
            }
            
            public global::System.DateTime dtmDateEmpCeasedContribs {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmDateEmpCeasedContribs"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmDateEmpCeasedContribs\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmDateEmpCeasedContribs"] = value;
                }
            }
            
            /// <summary>
            /// Set independently of dtmJobholderOptOut and strOptoutRef. Writing any one of the
            /// three fills none of the others.
            /// </summary>
            public global::System.DateTime dtmDateEmpLastOptedOut {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmDateEmpLastOptedOut"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmDateEmpLastOptedOut\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmDateEmpLastOptedOut"] = value;
                }
            }
            
            public global::System.DateTime dtmDirectorDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmDirectorDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmDirectorDate\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmDirectorDate"] = value;
                }
            }
            
            public global::System.DateTime dtmEJPostponementDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmEJPostponementDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmEJPostponementDate\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmEJPostponementDate"] = value;
                }
            }
            
            /// <summary>
            /// Not checked against dtmEJPostponementDate or dtmWorkerPostponeDate. An end date
            /// earlier than either is stored as given.
            /// </summary>
            public global::System.DateTime dtmEmpPostponementEndDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmEmpPostponementEndDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmEmpPostponementEndDate\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmEmpPostponementEndDate"] = value;
                }
            }
            
            public global::System.DateTime dtmJobholderOptOut {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmJobholderOptOut"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmJobholderOptOut\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmJobholderOptOut"] = value;
                }
            }
            
            /// <summary>
            /// A row without a join date holds DBNull here. Test IsNull("dtmJoinDate") before
            /// reading this property to avoid StrongTypingException.
            /// </summary>
            public global::System.DateTime dtmJoinDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmJoinDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmJoinDate\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmJoinDate"] = value;
                }
            }
            
            /// <summary>
            /// Nothing checks dtmLeaveDate against dtmJoinDate. A leave date earlier than the join
            /// date is stored without error.
            /// </summary>
            public global::System.DateTime dtmLeaveDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmLeaveDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmLeaveDate\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmLeaveDate"] = value;
                }
            }
            
            public global::System.DateTime dtmOptInEnrolment {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmOptInEnrolment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmOptInEnrolment\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmOptInEnrolment"] = value;
                }
            }
            
            /// <summary>
            /// Assigning default(DateTime) stores 01/01/0001 as a real value, so IsNull then
            /// returns false. To clear the date, assign DBNull.Value through the row indexer rather
            /// than this property.
            /// </summary>
            public global::System.DateTime dtmPayDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmPayDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmPayDate\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmPayDate"] = value;
                }
            }
            
            /// <summary>
            /// Last DateTime column. Like the rest, the schema gives it no default, so it stays
            /// DBNull until set.
            /// </summary>
            public global::System.DateTime dtmWorkerPostponeDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmWorkerPostponeDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmWorkerPostponeDate\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmWorkerPostponeDate"] = value;
                }
            }
            
            /// <summary>
            /// First of the second int group. Reads unbox to int, and DBNull reads throw, as with
            /// the first group of ints.
            /// </summary>
            public int lngAECategory {
                get {
                    try {
                        return ((int)(this["lngAECategory"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngAECategory\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngAECategory"] = value;
                }
            }
            
            public int lngBusinessType {
                get {
                    try {
                        return ((int)(this["lngBusinessType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngBusinessType\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngBusinessType"] = value;
                }
            }
            
            /// <summary>
            /// Stores a plain int. No set of allowed values is declared, so any int is accepted.
            /// </summary>
            public int lngGender {
                get {
                    try {
                        return ((int)(this["lngGender"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngGender\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngGender"] = value;
                }
            }
            
            public int lngMaritalStatus {
                get {
                    try {
                        return ((int)(this["lngMaritalStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngMaritalStatus\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngMaritalStatus"] = value;
                }
            }
            
            public int lngNOWPensionRecordType {
                get {
                    try {
                        return ((int)(this["lngNOWPensionRecordType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngNOWPensionRecordType\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngNOWPensionRecordType"] = value;
                }
            }
            
            /// <summary>
            /// Any int is stored, including 0 and negative values. No range check is declared for
            /// this column.
            /// </summary>
            public int lngRetirementAge {
                get {
                    try {
                        return ((int)(this["lngRetirementAge"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngRetirementAge\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngRetirementAge"] = value;
                }
            }
            
            public int lngTaxTreatment {
                get {
                    try {
                        return ((int)(this["lngTaxTreatment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngTaxTreatment\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngTaxTreatment"] = value;
                }
            }
            
            /// <summary>
            /// Separate from lngPKEmployee: this column is not auto-incremented, not part of the
            /// key and not unique, so two rows may share a value or both leave it DBNull.
            /// </summary>
            public int lngWPKEmployee {
                get {
                    try {
                        return ((int)(this["lngWPKEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKEmployee\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKEmployee"] = value;
                }
            }
            
            /// <summary>
            /// Distinct from DataRow.RowState. Writing this column is itself a change, so it moves
            /// an Unchanged row in the table to Modified.
            /// </summary>
            public int lngenmPortalRowStatus {
                get {
                    try {
                        return ((int)(this["lngenmPortalRowStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmPortalRowStatus\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmPortalRowStatus"] = value;
                }
            }
            
            /// <summary>
            /// Casts the stored object to string. A DBNull value fails the cast and is rethrown,
            /// while "" is returned as it is.
            /// </summary>
            public string strAddress1 {
                get {
                    try {
                        return ((string)(this["strAddress1"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress1\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress1"] = value;
                }
            }
            
            public string strAddress2 {
                get {
                    try {
                        return ((string)(this["strAddress2"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress2\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress2"] = value;
                }
            }
            
            public string strAddress3 {
                get {
                    try {
                        return ((string)(this["strAddress3"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress3\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress3"] = value;
                }
            }
            
            /// <summary>
            /// The four address lines are independent columns, and unset ones stay DBNull. Code
            /// that joins them must test each line with IsNull first.
            /// </summary>
            public string strAddress4 {
                get {
                    try {
                        return ((string)(this["strAddress4"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress4\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress4"] = value;
                }
            }
            
            public string strCISCorrelationID {
                get {
                    try {
                        return ((string)(this["strCISCorrelationID"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCISCorrelationID\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strCISCorrelationID"] = value;
                }
            }
            
            /// <summary>
            /// Holds DBNull until assigned. Test IsNull("strCISError") to tell a never-set value
            /// from a stored "".
            /// </summary>
            public string strCISError {
                get {
                    try {
                        return ((string)(this["strCISError"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCISError\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strCISError"] = value;
                }
            }
            
            public string strCISStatus {
                get {
                    try {
                        return ((string)(this["strCISStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCISStatus\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strCISStatus"] = value;
                }
            }
            
            public string strCompanyRegistrationNumber {
                get {
                    try {
                        return ((string)(this["strCompanyRegistrationNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCompanyRegistrationNumber\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strCompanyRegistrationNumber"] = value;
                }
            }
            
            /// <summary>
            /// Stored as plain text with no format check. Whatever string is assigned, including
            /// "", reads back unchanged.
            /// </summary>
            public string strCurTaxCode {
                get {
                    try {
                        return ((string)(this["strCurTaxCode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCurTaxCode\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strCurTaxCode"] = value;
                }
            }
            
            public string strEmailAddress {
                get {
                    try {
                        return ((string)(this["strEmailAddress"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEmailAddress\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strEmailAddress"] = value;
                }
            }
            
            public string strForeignCountry {
                get {
                    try {
                        return ((string)(this["strForeignCountry"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strForeignCountry\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strForeignCountry"] = value;
                }
            }
            
            public string strForenames {
                get {
                    try {
                        return ((string)(this["strForenames"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strForenames\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strForenames"] = value;
                }
            }
            
            public string strHRVerificatioNo {
                get {
                    try {
                        return ((string)(this["strHRVerificatioNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strHRVerificatioNo\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strHRVerificatioNo"] = value;
                }
            }
            
            public string strIRPRNumber {
                get {
                    try {
                        return ((string)(this["strIRPRNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strIRPRNumber\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strIRPRNumber"] = value;
                }
            }
            
            /// <summary>
            /// No format, length or uniqueness rule is declared, so two rows may hold the same
            /// value.
            /// </summary>
            public string strNINumber {
                get {
                    try {
                        return ((string)(this["strNINumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNINumber\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strNINumber"] = value;
                }
            }
            
            /// <summary>
            /// Text, whereas dblStdHours is a double. The two are not linked, and a caller needing
            /// a numeric reading of this column must parse it.
            /// </summary>
            public string strNormalHoursWorked {
                get {
                    try {
                        return ((string)(this["strNormalHoursWorked"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNormalHoursWorked\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strNormalHoursWorked"] = value;
                }
            }
            
            public string strOptoutRef {
                get {
                    try {
                        return ((string)(this["strOptoutRef"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strOptoutRef\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strOptoutRef"] = value;
                }
            }
            
            public string strPartnershipName {
                get {
                    try {
                        return ((string)(this["strPartnershipName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPartnershipName\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strPartnershipName"] = value;
                }
            }
            
            public string strPassportNo {
                get {
                    try {
                        return ((string)(this["strPassportNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPassportNo\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strPassportNo"] = value;
                }
            }
            
            public string strPhoneNumber {
                get {
                    try {
                        return ((string)(this["strPhoneNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPhoneNumber\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strPhoneNumber"] = value;
                }
            }
            
            /// <summary>
            /// A second, independent phone column. Leaving it unset keeps it DBNull; it is not
            /// copied from strPhoneNumber.
            /// </summary>
            public string strPhoneNumber2 {
                get {
                    try {
                        return ((string)(this["strPhoneNumber2"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPhoneNumber2\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strPhoneNumber2"] = value;
                }
            }
            
            public string strPostcode {
                get {
                    try {
                        return ((string)(this["strPostcode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPostcode\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strPostcode"] = value;
                }
            }
            
            /// <summary>
            /// Not unique in this schema. Only lngPKEmployee carries a constraint, so duplicate
            /// staff numbers are accepted.
            /// </summary>
            public string strStaffNo {
                get {
                    try {
                        return ((string)(this["strStaffNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strStaffNo\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strStaffNo"] = value;
                }
            }
            
            /// <summary>
            /// Independent of blnSubcontractor. A false flag does not stop a value here, and a true
            /// flag does not require one.
            /// </summary>
            public string strSubcontractorVerificationNumber {
                get {
                    try {
                        return ((string)(this["strSubcontractorVerificationNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSubcontractorVerificationNumber\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strSubcontractorVerificationNumber"] = value;
                }
            }
            
            /// <summary>
            /// A new row holds DBNull here. Reading strSurname on a row straight from
            /// NewtblEmployeeRow throws StrongTypingException until a surname, even "", is
            /// assigned.
            /// </summary>
            public string strSurname {
                get {
                    try {
                        return ((string)(this["strSurname"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSurname\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strSurname"] = value;
                }
            }
            
            public string strTradingName {
                get {
                    try {
                        return ((string)(this["strTradingName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strTradingName\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                set {
                    this["strTradingName"] = value;
                }
            }
            
            /// <summary>
            /// Last column of the row. Like every other property here, its name string must match
            /// the constructor's Columns.Add entry, because lookup is by name.
            /// </summary>
            public string strVATNumber {
                get {
                    try {
                        return ((string)(this["strVATNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strVATNumber\' in table \'tblEmployee\' is DBNull.", e);
                    }
                }
                // Setting this on a row marked Deleted throws DeletedRowInaccessibleException. On
                // a detached row the value is kept and goes into the table with the row at
                // Rows.Add.
                set {
                    this["strVATNumber"] = value;
                }
            }
        }
    }
}
