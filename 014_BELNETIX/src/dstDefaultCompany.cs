/*
 * Defines an in-memory table of default company settings, together with a typed row class that
 * exposes each column as a property. A row holds a key the table generates itself, eleven nullable
 * integer key columns and eight nullable date columns. The dates come in four pairs, each an end
 * date for the first pay period and a date for the first payslip, one pair for each of the weekly,
 * two-weekly, four-weekly and monthly columns. The constructor builds the schema, and
 * NewRowFromBuilder makes every row a tblDefaultCompanyRow, which the indexer and the factory rely
 * on when they cast. Every nullable getter turns a DBNull value into StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstDefaultCompany : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblDefaultCompanyDataTable : global::System.Data.TypedTableBase<tblDefaultCompanyRow> {
            
            public tblDefaultCompanyDataTable() {
                this.TableName = "tblDefaultCompany";
                global::System.Data.DataColumn columnlngPKDefaultCompany = this.Columns.Add("lngPKDefaultCompany", typeof(int));
                columnlngPKDefaultCompany.AutoIncrement = true;
                columnlngPKDefaultCompany.AutoIncrementSeed = -1;
                // A seed and step of -1 make the first row created get key -1 and the next -2,
                // keeping local keys negative.
                columnlngPKDefaultCompany.AutoIncrementStep = -1;
                columnlngPKDefaultCompany.AllowDBNull = false;
                // Setting PrimaryKey makes the key unique, so a duplicate key throws
                // ConstraintException when the row is added or the key is changed.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKDefaultCompany };
                // Each integer column from here on allows DBNull and has no default, so a new row
                // holds DBNull in all eleven of them until each is set.
                this.Columns.Add("lngFKBankAccount", typeof(int));
                this.Columns.Add("lngFKContact", typeof(int));
                this.Columns.Add("lngFKLUBACSFileFormat", typeof(int));
                this.Columns.Add("lngFKLUCHAPSFileFormat", typeof(int));
                this.Columns.Add("lngFKLUNICode", typeof(int));
                this.Columns.Add("lngFKLUPayFrequency", typeof(int));
                this.Columns.Add("lngFKLUPaymentMethod", typeof(int));
                this.Columns.Add("lngFKLUPensionSchemeType", typeof(int));
                this.Columns.Add("lngFKPayslipReport", typeof(int));
                this.Columns.Add("lngFKSection", typeof(int));
                this.Columns.Add("lngFKTaxDistrict", typeof(int));
                // The eight date columns also start as DBNull, and no check in this class orders a
                // payslip date against its period end date.
                this.Columns.Add("dtmFirstFourWeeklyPayPeriodEndDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmFirstFourWeeklyPayslipDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmFirstMonthlyPayPeriodEndDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmFirstMonthlyPayslipDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmFirstTwoWeeklyPayPeriodEndDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmFirstTwoWeeklyPayslipDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmFirstWeeklyPayPeriodEndDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmFirstWeeklyPayslipDate", typeof(global::System.DateTime));
            }
            
            /// <summary>
            /// Counts all rows in Rows, including deleted rows that are not yet accepted; detached
            /// new rows are not counted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts the row at the given position; an index outside 0 to Count-1 throws from Rows.
            /// </summary>
            public tblDefaultCompanyRow this[int index] {
                get {
                    return ((tblDefaultCompanyRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row whose generated key is set and whose other nineteen columns
            /// are DBNull, ready to be filled in and then passed to Rows.Add.
            /// </summary>
            public tblDefaultCompanyRow NewtblDefaultCompanyRow() {
                return ((tblDefaultCompanyRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Every row the base table creates comes through here, which is why the casts in this
            /// class hold.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblDefaultCompanyRow(builder);
            }
            
            /// <summary>
            /// Tells the base table the row class, so the row arrays it builds are typed
            /// tblDefaultCompanyRow.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblDefaultCompanyRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblDefaultCompanyRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Rows can only be made by the table's builder, so each one carries this table's
            /// schema.
            /// </summary>
            internal tblDefaultCompanyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Has no DBNull guard because the key column is declared not nullable.
            /// </summary>
            public int lngPKDefaultCompany {
                get {
                    return ((int)(this["lngPKDefaultCompany"]));
                }
                set {
                    this["lngPKDefaultCompany"] = value;
                }
            }
            
            /// <summary>
            /// Reading this while the column is DBNull throws StrongTypingException. The value is a
            /// bare int, and no check here ties it to another row.
            /// </summary>
            public int lngFKBankAccount {
                get {
                    try {
                        // Unboxing DBNull to int throws InvalidCastException, which the catch
                        // below wraps with the column and table names.
                        return ((int)(this["lngFKBankAccount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBankAccount\' in table \'tblDefaultCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBankAccount"] = value;
                }
            }
            
            /// <summary>
            /// Follows the same DBNull rule as lngFKBankAccount; set it before reading it.
            /// </summary>
            public int lngFKContact {
                get {
                    try {
                        return ((int)(this["lngFKContact"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKContact\' in table \'tblDefaultCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKContact"] = value;
                }
            }
            
            /// <summary>
            /// Holds an integer key as a plain int, and nothing here limits its range.
            /// </summary>
            public int lngFKLUBACSFileFormat {
                get {
                    try {
                        return ((int)(this["lngFKLUBACSFileFormat"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUBACSFileFormat\' in table \'tblDefaultCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUBACSFileFormat"] = value;
                }
            }
            
            /// <summary>
            /// Stored and read exactly like the BACS column; reading it while it is DBNull raises
            /// StrongTypingException.
            /// </summary>
            public int lngFKLUCHAPSFileFormat {
                get {
                    try {
                        return ((int)(this["lngFKLUCHAPSFileFormat"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUCHAPSFileFormat\' in table \'tblDefaultCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUCHAPSFileFormat"] = value;
                }
            }
            
            /// <summary>
            /// Throws StrongTypingException when read unset; otherwise it returns the stored int
            /// unchanged.
            /// </summary>
            public int lngFKLUNICode {
                get {
                    try {
                        return ((int)(this["lngFKLUNICode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUNICode\' in table \'tblDefaultCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUNICode"] = value;
                }
            }
            
            /// <summary>
            /// The setter takes a non-nullable int, so this property cannot return the column to
            /// DBNull.
            /// </summary>
            public int lngFKLUPayFrequency {
                get {
                    try {
                        return ((int)(this["lngFKLUPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPayFrequency\' in table \'tblDefaultCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPayFrequency"] = value;
                }
            }
            
            /// <summary>
            /// Reading it unset fails the unboxing cast and is rethrown as StrongTypingException
            /// naming lngFKLUPaymentMethod.
            /// </summary>
            public int lngFKLUPaymentMethod {
                get {
                    try {
                        return ((int)(this["lngFKLUPaymentMethod"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPaymentMethod\' in table \'tblDefaultCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPaymentMethod"] = value;
                }
            }
            
            /// <summary>
            /// Follows the same DBNull rule as the other integer key columns of this row.
            /// </summary>
            public int lngFKLUPensionSchemeType {
                get {
                    try {
                        return ((int)(this["lngFKLUPensionSchemeType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPensionSchemeType\' in table \'tblDefaultCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPensionSchemeType"] = value;
                }
            }
            
            /// <summary>
            /// An unset value throws on read; any int, including zero or a negative, is accepted on
            /// write.
            /// </summary>
            public int lngFKPayslipReport {
                get {
                    try {
                        return ((int)(this["lngFKPayslipReport"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPayslipReport\' in table \'tblDefaultCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPayslipReport"] = value;
                }
            }
            
            /// <summary>
            /// Reading it unset raises StrongTypingException instead of returning zero.
            /// </summary>
            public int lngFKSection {
                get {
                    try {
                        return ((int)(this["lngFKSection"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKSection\' in table \'tblDefaultCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKSection"] = value;
                }
            }
            
            /// <summary>
            /// This is the last integer key column; like the others, it starts as DBNull in a new
            /// row.
            /// </summary>
            public int lngFKTaxDistrict {
                get {
                    try {
                        return ((int)(this["lngFKTaxDistrict"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKTaxDistrict\' in table \'tblDefaultCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKTaxDistrict"] = value;
                }
            }
            
            /// <summary>
            /// Reading an unset date throws StrongTypingException rather than returning
            /// DateTime.MinValue.
            /// </summary>
            public global::System.DateTime dtmFirstFourWeeklyPayPeriodEndDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmFirstFourWeeklyPayPeriodEndDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmFirstFourWeeklyPayPeriodEndDate\' in table \'tblDefaultCompany\' is DBNull.", e);
                    }
                }
                // The setter stores the DateTime as given. Nothing here compares it with
                // dtmFirstFourWeeklyPayslipDate.
                set {
                    this["dtmFirstFourWeeklyPayPeriodEndDate"] = value;
                }
            }
            
            /// <summary>
            /// Pairs with dtmFirstFourWeeklyPayPeriodEndDate, and follows the same DBNull rule on
            /// read.
            /// </summary>
            public global::System.DateTime dtmFirstFourWeeklyPayslipDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmFirstFourWeeklyPayslipDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmFirstFourWeeklyPayslipDate\' in table \'tblDefaultCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmFirstFourWeeklyPayslipDate"] = value;
                }
            }
            
            /// <summary>
            /// Unboxing DBNull to DateTime fails, so an unset value surfaces as
            /// StrongTypingException naming this column.
            /// </summary>
            public global::System.DateTime dtmFirstMonthlyPayPeriodEndDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmFirstMonthlyPayPeriodEndDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmFirstMonthlyPayPeriodEndDate\' in table \'tblDefaultCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmFirstMonthlyPayPeriodEndDate"] = value;
                }
            }
            
            /// <summary>
            /// Setting this on an Unchanged row in a table marks the row Modified until
            /// AcceptChanges is called.
            /// </summary>
            public global::System.DateTime dtmFirstMonthlyPayslipDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmFirstMonthlyPayslipDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmFirstMonthlyPayslipDate\' in table \'tblDefaultCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmFirstMonthlyPayslipDate"] = value;
                }
            }
            
            /// <summary>
            /// Follows the same read and write rules as the monthly and four-weekly end dates.
            /// </summary>
            public global::System.DateTime dtmFirstTwoWeeklyPayPeriodEndDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmFirstTwoWeeklyPayPeriodEndDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmFirstTwoWeeklyPayPeriodEndDate\' in table \'tblDefaultCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmFirstTwoWeeklyPayPeriodEndDate"] = value;
                }
            }
            
            /// <summary>
            /// Reading this unset throws, so a caller that might see DBNull has to check first.
            /// </summary>
            public global::System.DateTime dtmFirstTwoWeeklyPayslipDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmFirstTwoWeeklyPayslipDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmFirstTwoWeeklyPayslipDate\' in table \'tblDefaultCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmFirstTwoWeeklyPayslipDate"] = value;
                }
            }
            
            /// <summary>
            /// A non-nullable DateTime setter means this property cannot clear the column back to
            /// DBNull.
            /// </summary>
            public global::System.DateTime dtmFirstWeeklyPayPeriodEndDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmFirstWeeklyPayPeriodEndDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmFirstWeeklyPayPeriodEndDate\' in table \'tblDefaultCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmFirstWeeklyPayPeriodEndDate"] = value;
                }
            }
            
            /// <summary>
            /// This is the last column of the row; reading it while it is DBNull raises
            /// StrongTypingException naming tblDefaultCompany.
            /// </summary>
            public global::System.DateTime dtmFirstWeeklyPayslipDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmFirstWeeklyPayslipDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmFirstWeeklyPayslipDate\' in table \'tblDefaultCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmFirstWeeklyPayslipDate"] = value;
                }
            }
        }
    }
}
