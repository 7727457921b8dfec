/*
 * Holds company records in a typed DataSet. A nested table class defines fifty-two typed columns
 * in its constructor, and a nested row class exposes them as typed properties that read and write
 * each cell by column name. The table overrides row creation, so every row it makes or loads is
 * the typed row class, which lets its indexer and factory method cast without checks. A new row
 * starts with DBNull in every cell, so callers must set a value before reading it. A row joins the
 * table only once it is passed to Rows.Add.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPortalCompany : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalCompanyDataTable : global::System.Data.TypedTableBase<vwPortalCompanyRow> {
            
            /// <summary>
            /// Builds the schema when the table is constructed, so every instance starts with all
            /// columns and no rows. Each column keeps the Columns.Add defaults: it allows DBNull
            /// and its default value is DBNull. That is why a fresh row's properties throw until
            /// they are set.
            /// </summary>
            public vwPortalCompanyDataTable() {
                // The row properties' StrongTypingException messages quote this table name as
                // literal text, so renaming the table here means changing those messages as well.
                this.TableName = "vwPortalCompany";
                // Add order sets column ordinals: this column is ordinal 0 and each later Add
                // takes the next number. Code that reads cells by position depends on this
                // sequence. The row properties look columns up by these exact names, so a rename
                // here must be matched there.
                this.Columns.Add("blnAllowQtacToAssessWorkers", typeof(bool));
                this.Columns.Add("blnClosed", typeof(bool));
                this.Columns.Add("blnDefineOwnPostponementOnStaging", typeof(bool));
                this.Columns.Add("blnDisplayForenames", typeof(bool));
                this.Columns.Add("blnEnableEJPostponement", typeof(bool));
                this.Columns.Add("blnForenamesOnPayslip", typeof(bool));
                this.Columns.Add("blnPRPalignedToTaxperiod", typeof(bool));
                this.Columns.Add("blnPostponeAssessonStaging", typeof(bool));
                this.Columns.Add("blnPostponeNewEmployees", typeof(bool));
                this.Columns.Add("blnProRataAgreement", typeof(bool));
                this.Columns.Add("blnSERelief", typeof(bool));
                this.Columns.Add("blnWholeMonthPostponementOnEJ", typeof(bool));
                this.Columns.Add("blnWholeMonthPostponementOnNewEmp", typeof(bool));
                // DateTime columns. Assigning a value of another type is converted by the column
                // or rejected, so a stored cell is always a DateTime or DBNull.
                this.Columns.Add("dtmDelayAssessmentDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmDutyStart", typeof(global::System.DateTime));
                this.Columns.Add("dtmThreeYearAnniversary", typeof(global::System.DateTime));
                // Integer columns are Int32. The row getters unbox straight to int, which works
                // only because the column stores Int32. For example, redefining a column as long
                // would make the unbox fail for every stored value.
                this.Columns.Add("lngEmploymentAllowance", typeof(int));
                this.Columns.Add("lngFKAEPensionSchemeType", typeof(int));
                this.Columns.Add("lngFKTaxDistrict", typeof(int));
                this.Columns.Add("lngFourWeeklyPostponement", typeof(int));
                this.Columns.Add("lngFourWeeklyPostponementEJ", typeof(int));
                this.Columns.Add("lngFourWeeklyPostponementNewEmp", typeof(int));
                this.Columns.Add("lngMonthlyPostponement", typeof(int));
                this.Columns.Add("lngMonthlyPostponementEJ", typeof(int));
                this.Columns.Add("lngMonthlyPostponementNewEmp", typeof(int));
                this.Columns.Add("lngPostponeAllEJs", typeof(int));
                this.Columns.Add("lngPostponeAllNewEmps", typeof(int));
                this.Columns.Add("lngTwoWeeklyPostponement", typeof(int));
                this.Columns.Add("lngTwoWeeklyPostponementEJ", typeof(int));
                this.Columns.Add("lngTwoWeeklyPostponementNewEmp", typeof(int));
                this.Columns.Add("lngWPKCompany", typeof(int));
                this.Columns.Add("lngWeeklyPostponement", typeof(int));
                this.Columns.Add("lngWeeklyPostponementEJ", typeof(int));
                this.Columns.Add("lngWeeklyPostponementNewEmp", typeof(int));
                this.Columns.Add("lngenmPortalRowStatus", typeof(int));
                this.Columns.Add("lngenmPortalStatus", typeof(int));
                // String columns. An unset cell holds DBNull, not null, so the string getters
                // throw rather than return null. Columns.Add sets no length limit, so long text is
                // stored whole.
                this.Columns.Add("strAccountNo", typeof(string));
                this.Columns.Add("strAccountOffice", typeof(string));
                this.Columns.Add("strAccountOfficeRef", typeof(string));
                this.Columns.Add("strAddress1", typeof(string));
                this.Columns.Add("strAddress2", typeof(string));
                this.Columns.Add("strAddress3", typeof(string));
                this.Columns.Add("strAddress4", typeof(string));
                this.Columns.Add("strCoRegNo", typeof(string));
                this.Columns.Add("strCountry", typeof(string));
                this.Columns.Add("strPhoneNumber", typeof(string));
                this.Columns.Add("strPostcode", typeof(string));
                this.Columns.Add("strTaxRef", typeof(string));
                this.Columns.Add("strVATNo", typeof(string));
                // These three come after the alphabetical run, so counting from
                // blnAllowQtacToAssessWorkers at 0, lngPKCompany is ordinal 49, strCompanyName is
                // 50 and strTaxDistrict is 51.
                this.Columns.Add("lngPKCompany", typeof(int));
                this.Columns.Add("strCompanyName", typeof(string));
                this.Columns.Add("strTaxDistrict", typeof(string));
            }
            
            /// <summary>
            /// Counts the entries in Rows. This includes rows marked Deleted until AcceptChanges
            /// removes them, and excludes rows that were created but never added. Example: add
            /// three rows and delete one, and this returns 3 until changes are accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts by position without a type check. The cast holds because NewRowFromBuilder
            /// makes every row in this table the typed class. An index below 0, or at or above
            /// Count, is rejected by the Rows collection. A returned row may be Deleted, and
            /// reading its properties then throws.
            /// </summary>
            public vwPortalCompanyRow this[int index] {
                get {
                    return ((vwPortalCompanyRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Creates a detached row with this table's columns, all set to DBNull. NewRow goes
            /// through NewRowFromBuilder, so the cast cannot fail. The row is not counted or
            /// reachable by index until the caller sets its values and passes it to Rows.Add.
            /// </summary>
            public vwPortalCompanyRow NewvwPortalCompanyRow() {
                return ((vwPortalCompanyRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base DataTable calls this whenever it needs a row object, both from NewRow and
            /// when it creates rows while loading data. This is what guarantees that every row held
            /// here is a vwPortalCompanyRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalCompanyRow(builder);
            }
            
            /// <summary>
            /// Reports the row class to the base table, so arrays of rows it builds, for example
            /// from Select, are created with this element type.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalCompanyRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalCompanyRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so code outside the assembly gets rows only through the table. The builder
            /// ties the new row to the table that created it.
            /// </summary>
            internal vwPortalCompanyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Reads and writes one bool cell by column name. Because the column is typed bool, the
            /// cell holds either a bool or DBNull, so the cast below can fail only on DBNull.
            /// </summary>
            public bool blnAllowQtacToAssessWorkers {
                get {
                    try {
                        // A direct unbox. A stored true or false is returned as is, while DBNull
                        // raises InvalidCastException, which the catch turns into a named error
                        // instead of quietly returning false.
                        return ((bool)(this["blnAllowQtacToAssessWorkers"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // Wraps the cast error so callers see which column and table were unset,
                        // and keeps the original exception as the inner one. Other errors, such as
                        // reading a deleted row or naming an unknown column, are not
                        // InvalidCastException and pass through unwrapped.
                        throw new global::System.Data.StrongTypingException("The value for column \'blnAllowQtacToAssessWorkers\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                // Stores the value in the cell. On a row that is already in the table and
                // unchanged, this marks the row Modified and raises the table's column and row
                // change events.
                set {
                    this["blnAllowQtacToAssessWorkers"] = value;
                }
            }
            
            /// <summary>
            /// A row fresh from NewvwPortalCompanyRow holds DBNull here, so reading blnClosed
            /// before setting it throws instead of yielding false.
            /// </summary>
            public bool blnClosed {
                get {
                    try {
                        return ((bool)(this["blnClosed"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnClosed\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnClosed"] = value;
                }
            }
            
            public bool blnDefineOwnPostponementOnStaging {
                get {
                    try {
                        return ((bool)(this["blnDefineOwnPostponementOnStaging"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnDefineOwnPostponementOnStaging\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnDefineOwnPostponementOnStaging"] = value;
                }
            }
            
            /// <summary>
            /// Rows filled from a data source where this field is null come back with DBNull, and
            /// reading them throws here. Such rows must be assigned a value before being read.
            /// </summary>
            public bool blnDisplayForenames {
                get {
                    try {
                        return ((bool)(this["blnDisplayForenames"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnDisplayForenames\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnDisplayForenames"] = value;
                }
            }
            
            /// <summary>
            /// Each property repeats its column name three times: in the getter, in the message and
            /// in the setter. A rename must change all three, or reads hit an unknown column and
            /// throw an ArgumentException that the catch does not wrap.
            /// </summary>
            public bool blnEnableEJPostponement {
                get {
                    try {
                        return ((bool)(this["blnEnableEJPostponement"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEnableEJPostponement\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEnableEJPostponement"] = value;
                }
            }
            
            public bool blnForenamesOnPayslip {
                get {
                    try {
                        return ((bool)(this["blnForenamesOnPayslip"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnForenamesOnPayslip\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnForenamesOnPayslip"] = value;
                }
            }
            
            public bool blnPRPalignedToTaxperiod {
                get {
                    try {
                        return ((bool)(this["blnPRPalignedToTaxperiod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPRPalignedToTaxperiod\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPRPalignedToTaxperiod"] = value;
                }
            }
            
            /// <summary>
            /// The row enforces no link between this flag and the postponement counts. Each
            /// property reads or writes its own cell only.
            /// </summary>
            public bool blnPostponeAssessonStaging {
                get {
                    try {
                        return ((bool)(this["blnPostponeAssessonStaging"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPostponeAssessonStaging\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPostponeAssessonStaging"] = value;
                }
            }
            
            public bool blnPostponeNewEmployees {
                get {
                    try {
                        return ((bool)(this["blnPostponeNewEmployees"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPostponeNewEmployees\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPostponeNewEmployees"] = value;
                }
            }
            
            public bool blnProRataAgreement {
                get {
                    try {
                        return ((bool)(this["blnProRataAgreement"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnProRataAgreement\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnProRataAgreement"] = value;
                }
            }
            
            public bool blnSERelief {
                get {
                    try {
                        return ((bool)(this["blnSERelief"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSERelief\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSERelief"] = value;
                }
            }
            
            /// <summary>
            /// A bool always fits this column, so the setter cannot hit a type error. Assigning on
            /// a deleted row still throws.
            /// </summary>
            public bool blnWholeMonthPostponementOnEJ {
                get {
                    try {
                        return ((bool)(this["blnWholeMonthPostponementOnEJ"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnWholeMonthPostponementOnEJ\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnWholeMonthPostponementOnEJ"] = value;
                }
            }
            
            public bool blnWholeMonthPostponementOnNewEmp {
                get {
                    try {
                        return ((bool)(this["blnWholeMonthPostponementOnNewEmp"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnWholeMonthPostponementOnNewEmp\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["blnWholeMonthPostponementOnNewEmp"] = value;
                }
            }
            
            /// <summary>
            /// Dates follow the same pattern. An unset date throws instead of returning
            /// DateTime.MinValue, so a missing date cannot be mistaken for a real one.
            /// </summary>
            public global::System.DateTime dtmDelayAssessmentDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmDelayAssessmentDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmDelayAssessmentDate\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmDelayAssessmentDate"] = value;
                }
            }
            
            /// <summary>
            /// Reads use the row's default version. Between BeginEdit and EndEdit or CancelEdit,
            /// that is the proposed value just assigned; otherwise it is the current one.
            /// </summary>
            public global::System.DateTime dtmDutyStart {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmDutyStart"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmDutyStart\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmDutyStart"] = value;
                }
            }
            
            /// <summary>
            /// Any stored date, DateTime.MinValue included, counts as a real value. Only a DBNull
            /// cell counts as missing and reaches the catch.
            /// </summary>
            public global::System.DateTime dtmThreeYearAnniversary {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmThreeYearAnniversary"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmThreeYearAnniversary\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmThreeYearAnniversary"] = value;
                }
            }
            
            /// <summary>
            /// Integer properties unbox straight to int. Example: a cell holding 5 reads back as 5,
            /// and only DBNull reaches the catch.
            /// </summary>
            public int lngEmploymentAllowance {
                get {
                    try {
                        return ((int)(this["lngEmploymentAllowance"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngEmploymentAllowance\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngEmploymentAllowance"] = value;
                }
            }
            
            /// <summary>
            /// The column type and this cast must change together. If the column were redefined as
            /// another numeric type, every read would fail and be reported as DBNull even though a
            /// value exists.
            /// </summary>
            public int lngFKAEPensionSchemeType {
                get {
                    try {
                        return ((int)(this["lngFKAEPensionSchemeType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAEPensionSchemeType\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    // Any int fits the Int32 column, so this assignment needs no conversion. The
                    // base indexer handles boxing and change tracking.
                    this["lngFKAEPensionSchemeType"] = value;
                }
            }
            
            public int lngFKTaxDistrict {
                get {
                    try {
                        return ((int)(this["lngFKTaxDistrict"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKTaxDistrict\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKTaxDistrict"] = value;
                }
            }
            
            /// <summary>
            /// The weekly, two-weekly, four-weekly and monthly values each come in a plain, EJ and
            /// NewEmp form, and all twelve are separate cells. Nothing in this row keeps them
            /// consistent with each other or with the bool flags.
            /// </summary>
            public int lngFourWeeklyPostponement {
                get {
                    try {
                        return ((int)(this["lngFourWeeklyPostponement"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFourWeeklyPostponement\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFourWeeklyPostponement"] = value;
                }
            }
            
            public int lngFourWeeklyPostponementEJ {
                get {
                    try {
                        return ((int)(this["lngFourWeeklyPostponementEJ"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFourWeeklyPostponementEJ\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFourWeeklyPostponementEJ"] = value;
                }
            }
            
            public int lngFourWeeklyPostponementNewEmp {
                get {
                    try {
                        return ((int)(this["lngFourWeeklyPostponementNewEmp"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFourWeeklyPostponementNewEmp\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFourWeeklyPostponementNewEmp"] = value;
                }
            }
            
            /// <summary>
            /// A stored 0 reads back as 0 and is distinct from DBNull. The getter never substitutes
            /// 0 for a missing value.
            /// </summary>
            public int lngMonthlyPostponement {
                get {
                    try {
                        return ((int)(this["lngMonthlyPostponement"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngMonthlyPostponement\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngMonthlyPostponement"] = value;
                }
            }
            
            public int lngMonthlyPostponementEJ {
                get {
                    try {
                        return ((int)(this["lngMonthlyPostponementEJ"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngMonthlyPostponementEJ\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngMonthlyPostponementEJ"] = value;
                }
            }
            
            public int lngMonthlyPostponementNewEmp {
                get {
                    try {
                        return ((int)(this["lngMonthlyPostponementNewEmp"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngMonthlyPostponementNewEmp\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngMonthlyPostponementNewEmp"] = value;
                }
            }
            
            /// <summary>
            /// Stored as an int rather than a bool, so any Int32 value is accepted. The row applies
            /// no range check.
            /// </summary>
            public int lngPostponeAllEJs {
                get {
                    try {
                        return ((int)(this["lngPostponeAllEJs"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPostponeAllEJs\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPostponeAllEJs"] = value;
                }
            }
            
            public int lngPostponeAllNewEmps {
                get {
                    try {
                        return ((int)(this["lngPostponeAllNewEmps"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPostponeAllNewEmps\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPostponeAllNewEmps"] = value;
                }
            }
            
            public int lngTwoWeeklyPostponement {
                get {
                    try {
                        return ((int)(this["lngTwoWeeklyPostponement"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngTwoWeeklyPostponement\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngTwoWeeklyPostponement"] = value;
                }
            }
            
            public int lngTwoWeeklyPostponementEJ {
                get {
                    try {
                        return ((int)(this["lngTwoWeeklyPostponementEJ"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngTwoWeeklyPostponementEJ\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngTwoWeeklyPostponementEJ"] = value;
                }
            }
            
            public int lngTwoWeeklyPostponementNewEmp {
                get {
                    try {
                        return ((int)(this["lngTwoWeeklyPostponementNewEmp"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngTwoWeeklyPostponementNewEmp\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngTwoWeeklyPostponementNewEmp"] = value;
                }
            }
            
            public int lngWPKCompany {
                get {
                    try {
                        return ((int)(this["lngWPKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKCompany\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKCompany"] = value;
                }
            }
            
            public int lngWeeklyPostponement {
                get {
                    try {
                        return ((int)(this["lngWeeklyPostponement"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWeeklyPostponement\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWeeklyPostponement"] = value;
                }
            }
            
            public int lngWeeklyPostponementEJ {
                get {
                    try {
                        return ((int)(this["lngWeeklyPostponementEJ"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWeeklyPostponementEJ\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWeeklyPostponementEJ"] = value;
                }
            }
            
            public int lngWeeklyPostponementNewEmp {
                get {
                    try {
                        return ((int)(this["lngWeeklyPostponementNewEmp"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWeeklyPostponementNewEmp\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWeeklyPostponementNewEmp"] = value;
                }
            }
            
            /// <summary>
            /// Both lngenm columns hold plain Int32 values and are not converted to an enum type
            /// here. Callers convert the result themselves, and any integer can be stored.
            /// </summary>
            public int lngenmPortalRowStatus {
                get {
                    try {
                        return ((int)(this["lngenmPortalRowStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmPortalRowStatus\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmPortalRowStatus"] = value;
                }
            }
            
            public int lngenmPortalStatus {
                get {
                    try {
                        return ((int)(this["lngenmPortalStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmPortalStatus\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmPortalStatus"] = value;
                }
            }
            
            /// <summary>
            /// String getters use a reference cast. It succeeds for any stored text, including an
            /// empty string, and fails only for DBNull, which is a different object from null.
            /// </summary>
            public string strAccountNo {
                get {
                    try {
                        return ((string)(this["strAccountNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAccountNo\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                // Stores the string as given. The schema applies no trimming, format check or
                // length limit.
                set {
                    this["strAccountNo"] = value;
                }
            }
            
            public string strAccountOffice {
                get {
                    try {
                        return ((string)(this["strAccountOffice"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAccountOffice\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAccountOffice"] = value;
                }
            }
            
            public string strAccountOfficeRef {
                get {
                    try {
                        return ((string)(this["strAccountOfficeRef"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAccountOfficeRef\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAccountOfficeRef"] = value;
                }
            }
            
            /// <summary>
            /// The four address lines are independent cells, and leaving any of them unset makes
            /// its getter throw. Storing an empty string for a blank line keeps reads from failing.
            /// </summary>
            public string strAddress1 {
                get {
                    try {
                        return ((string)(this["strAddress1"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress1\' in table \'vwPortalCompany\' is DBNull.", e);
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
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress2\' in table \'vwPortalCompany\' is DBNull.", e);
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
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress3\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress3"] = value;
                }
            }
            
            public string strAddress4 {
                get {
                    try {
                        return ((string)(this["strAddress4"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress4\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress4"] = value;
                }
            }
            
            public string strCoRegNo {
                get {
                    try {
                        return ((string)(this["strCoRegNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCoRegNo\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strCoRegNo"] = value;
                }
            }
            
            public string strCountry {
                get {
                    try {
                        return ((string)(this["strCountry"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCountry\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strCountry"] = value;
                }
            }
            
            /// <summary>
            /// No format is checked at this level, so whatever text is assigned is returned
            /// unchanged.
            /// </summary>
            public string strPhoneNumber {
                get {
                    try {
                        return ((string)(this["strPhoneNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPhoneNumber\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strPhoneNumber"] = value;
                }
            }
            
            public string strPostcode {
                get {
                    try {
                        return ((string)(this["strPostcode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPostcode\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strPostcode"] = value;
                }
            }
            
            public string strTaxRef {
                get {
                    try {
                        return ((string)(this["strTaxRef"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strTaxRef\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strTaxRef"] = value;
                }
            }
            
            public string strVATNo {
                get {
                    try {
                        return ((string)(this["strVATNo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strVATNo\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strVATNo"] = value;
                }
            }
            
            /// <summary>
            /// The table constructor gives this column no primary key, uniqueness or non-null rule.
            /// Rows may share the same value or leave it DBNull.
            /// </summary>
            public int lngPKCompany {
                get {
                    try {
                        return ((int)(this["lngPKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKCompany\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKCompany"] = value;
                }
            }
            
            public string strCompanyName {
                get {
                    try {
                        // Returns the stored text. An empty string is a valid value and is
                        // returned as is, unlike an unset DBNull cell, which throws.
                        return ((string)(this["strCompanyName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCompanyName\' in table \'vwPortalCompany\' is DBNull.", e);
                    }
                }
                // Storing through the name indexer runs the base row's check against the column
                // type. For a row already in the table, it also runs change tracking. The typed
                // property adds nothing beyond supplying the column name.
                set {
                    this["strCompanyName"] = value;
                }
            }
        }
    }
}
