/*
 * Holds a typed table of fifteen columns nested inside a DataSet subclass, with a typed row that
 * reads and writes them by name. Two values appear twice, once typed and once as text:
 * dtmInvoiceDate with strInvoiceDate, and dblTotalNet with strTotalNet. Nothing here keeps either
 * pair in step. The table exposes every column as a DataColumn property for sorting, filtering or
 * binding, NewRowFromBuilder makes each created row the typed row, and each row property throws
 * StrongTypingException on DBNull.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxInvoiceDashboard : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwInvoiceDashboardDataTable : global::System.Data.TypedTableBase<vwInvoiceDashboardRow> {
            
            /// <summary>
            /// Add order fixes the ordinals, from lngFKSection at 0 through dtmPaymentDueDate at
            /// 14; all columns accept DBNull by default and no key is declared, so duplicate
            /// invoice numbers are accepted.
            /// </summary>
            public vwInvoiceDashboardDataTable() {
                this.TableName = "vwInvoiceDashboard";
                // lngFKSection and lngPKCompany are plain int columns here; this constructor adds
                // no relation or foreign-key constraint linking them to other tables.
                this.Columns.Add("lngFKSection", typeof(int));
                this.Columns.Add("lngPKCompany", typeof(int));
                this.Columns.Add("strClientNumber", typeof(string));
                this.Columns.Add("strCompanyName", typeof(string));
                this.Columns.Add("strInvoiceNumber", typeof(string));
                // dtmInvoiceDate is the column to sort or compare on; strInvoiceDate is
                // independent text and sorts character by character.
                this.Columns.Add("dtmInvoiceDate", typeof(global::System.DateTime));
                this.Columns.Add("strInvoiceDate", typeof(string));
                // dblTotalNet is the only double column, so numeric aggregation such as
                // Compute("Sum(dblTotalNet)", "") uses this column, while the other totals are
                // held as strings.
                this.Columns.Add("dblTotalNet", typeof(double));
                this.Columns.Add("strTotalGross", typeof(string));
                this.Columns.Add("strDiscountAmount", typeof(string));
                this.Columns.Add("strVATRate", typeof(string));
                this.Columns.Add("strVAT", typeof(string));
                this.Columns.Add("strTotalNet", typeof(string));
                // lngenmStatus is stored as a raw int; nothing here restricts it to a set of
                // values.
                this.Columns.Add("lngenmStatus", typeof(int));
                this.Columns.Add("dtmPaymentDueDate", typeof(global::System.DateTime));
            }
            
            /// <summary>
            /// Each column property looks up its column by name on every call and returns null, not
            /// an exception, if the name is absent.
            /// </summary>
            public global::System.Data.DataColumn lngFKSectionColumn {
                get {
                    return this.Columns["lngFKSection"];
                }
            }
            
            public global::System.Data.DataColumn lngPKCompanyColumn {
                get {
                    return this.Columns["lngPKCompany"];
                }
            }
            
            public global::System.Data.DataColumn strClientNumberColumn {
                get {
                    return this.Columns["strClientNumber"];
                }
            }
            
            public global::System.Data.DataColumn strCompanyNameColumn {
                get {
                    return this.Columns["strCompanyName"];
                }
            }
            
            public global::System.Data.DataColumn strInvoiceNumberColumn {
                get {
                    return this.Columns["strInvoiceNumber"];
                }
            }
            
            /// <summary>
            /// Sorting a DataView on this column orders rows by date, whereas strInvoiceDateColumn
            /// orders text, in which e.g. "10" sorts before "9".
            /// </summary>
            public global::System.Data.DataColumn dtmInvoiceDateColumn {
                get {
                    return this.Columns["dtmInvoiceDate"];
                }
            }
            
            public global::System.Data.DataColumn strInvoiceDateColumn {
                get {
                    return this.Columns["strInvoiceDate"];
                }
            }
            
            /// <summary>
            /// Aggregates run on this double column, e.g. rows of 100.0 and 250.5 give
            /// Compute("Sum(dblTotalNet)", "") a result of 350.5.
            /// </summary>
            public global::System.Data.DataColumn dblTotalNetColumn {
                get {
                    return this.Columns["dblTotalNet"];
                }
            }
            
            public global::System.Data.DataColumn strTotalGrossColumn {
                get {
                    return this.Columns["strTotalGross"];
                }
            }
            
            public global::System.Data.DataColumn strDiscountAmountColumn {
                get {
                    return this.Columns["strDiscountAmount"];
                }
            }
            
            /// <summary>
            /// Holds the VAT rate as text, so sorting on it compares strings, e.g. "5" sorts after
            /// "20".
            /// </summary>
            public global::System.Data.DataColumn strVATRateColumn {
                get {
                    return this.Columns["strVATRate"];
                }
            }
            
            public global::System.Data.DataColumn strVATColumn {
                get {
                    return this.Columns["strVAT"];
                }
            }
            
            public global::System.Data.DataColumn strTotalNetColumn {
                get {
                    return this.Columns["strTotalNet"];
                }
            }
            
            /// <summary>
            /// Filters on this column compare integers, e.g. RowFilter "lngenmStatus = 2" keeps
            /// rows whose stored value is 2.
            /// </summary>
            public global::System.Data.DataColumn lngenmStatusColumn {
                get {
                    return this.Columns["lngenmStatus"];
                }
            }
            
            /// <summary>
            /// Typed DateTime, so sorts and comparisons on it follow date order.
            /// </summary>
            public global::System.Data.DataColumn dtmPaymentDueDateColumn {
                get {
                    return this.Columns["dtmPaymentDueDate"];
                }
            }
            
            /// <summary>
            /// Counts every row in Rows, including rows marked Deleted that AcceptChanges hasn't
            /// yet removed.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// An index of Count or more throws from Rows; a Deleted row is returned, but reading
            /// its fields then throws.
            /// </summary>
            public vwInvoiceDashboardRow this[int index] {
                get {
                    return ((vwInvoiceDashboardRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row is detached, with every column DBNull until set, and becomes part of the
            /// table only through Rows.Add.
            /// </summary>
            public vwInvoiceDashboardRow NewvwInvoiceDashboardRow() {
                return ((vwInvoiceDashboardRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Every row the table creates passes through here, which is what makes the casts in
            /// the indexer and NewvwInvoiceDashboardRow hold.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwInvoiceDashboardRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwInvoiceDashboardRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwInvoiceDashboardRow : global::System.Data.DataRow {
            
            internal vwInvoiceDashboardRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The int cast fails only on DBNull, since the column stores ints; the failure is
            /// rethrown as StrongTypingException with the cast error inside.
            /// </summary>
            public int lngFKSection {
                get {
                    try {
                        return ((int)(this["lngFKSection"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKSection\' in table \'vwInvoiceDashboard\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKSection"] = value;
                }
            }
            
            public int lngPKCompany {
                get {
                    try {
                        return ((int)(this["lngPKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKCompany\' in table \'vwInvoiceDashboard\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKCompany"] = value;
                }
            }
            
            /// <summary>
            /// Returned as stored text; DBNull throws, but an empty string does not.
            /// </summary>
            public string strClientNumber {
                get {
                    try {
                        return ((string)(this["strClientNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strClientNumber\' in table \'vwInvoiceDashboard\' is DBNull.", e);
                    }
                }
                set {
                    this["strClientNumber"] = value;
                }
            }
            
            public string strCompanyName {
                get {
                    try {
                        return ((string)(this["strCompanyName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCompanyName\' in table \'vwInvoiceDashboard\' is DBNull.", e);
                    }
                }
                set {
                    this["strCompanyName"] = value;
                }
            }
            
            /// <summary>
            /// No uniqueness is enforced, so two rows may return the same invoice number.
            /// </summary>
            public string strInvoiceNumber {
                get {
                    try {
                        return ((string)(this["strInvoiceNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvoiceNumber\' in table \'vwInvoiceDashboard\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvoiceNumber"] = value;
                }
            }
            
            /// <summary>
            /// Unboxes the stored DateTime; DBNull throws StrongTypingException rather than giving
            /// a default date.
            /// </summary>
            public global::System.DateTime dtmInvoiceDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmInvoiceDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmInvoiceDate\' in table \'vwInvoiceDashboard\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmInvoiceDate"] = value;
                }
            }
            
            /// <summary>
            /// Read independently of dtmInvoiceDate; changing one through its setter leaves the
            /// other as it was.
            /// </summary>
            public string strInvoiceDate {
                get {
                    try {
                        return ((string)(this["strInvoiceDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strInvoiceDate\' in table \'vwInvoiceDashboard\' is DBNull.", e);
                    }
                }
                set {
                    this["strInvoiceDate"] = value;
                }
            }
            
            /// <summary>
            /// Unboxes the stored double, e.g. 350.5 reads back as 350.5, while DBNull throws.
            /// </summary>
            public double dblTotalNet {
                get {
                    try {
                        return ((double)(this["dblTotalNet"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblTotalNet\' in table \'vwInvoiceDashboard\' is DBNull.", e);
                    }
                }
                // Setting this leaves strTotalNet unchanged, so callers that change the amount
                // must update the text column themselves if both are shown.
                set {
                    this["dblTotalNet"] = value;
                }
            }
            
            public string strTotalGross {
                get {
                    try {
                        return ((string)(this["strTotalGross"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strTotalGross\' in table \'vwInvoiceDashboard\' is DBNull.", e);
                    }
                }
                set {
                    this["strTotalGross"] = value;
                }
            }
            
            public string strDiscountAmount {
                get {
                    try {
                        return ((string)(this["strDiscountAmount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strDiscountAmount\' in table \'vwInvoiceDashboard\' is DBNull.", e);
                    }
                }
                set {
                    this["strDiscountAmount"] = value;
                }
            }
            
            /// <summary>
            /// The rate comes back as text, so using it in arithmetic needs a parse, which the
            /// getter does not do.
            /// </summary>
            public string strVATRate {
                get {
                    try {
                        return ((string)(this["strVATRate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strVATRate\' in table \'vwInvoiceDashboard\' is DBNull.", e);
                    }
                }
                set {
                    this["strVATRate"] = value;
                }
            }
            
            public string strVAT {
                get {
                    try {
                        return ((string)(this["strVAT"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strVAT\' in table \'vwInvoiceDashboard\' is DBNull.", e);
                    }
                }
                set {
                    this["strVAT"] = value;
                }
            }
            
            /// <summary>
            /// The text form of the net total, independent of dblTotalNet; it holds whatever string
            /// was stored in the row.
            /// </summary>
            public string strTotalNet {
                get {
                    try {
                        return ((string)(this["strTotalNet"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strTotalNet\' in table \'vwInvoiceDashboard\' is DBNull.", e);
                    }
                }
                set {
                    this["strTotalNet"] = value;
                }
            }
            
            /// <summary>
            /// Returns the stored int with no mapping; DBNull throws StrongTypingException.
            /// </summary>
            public int lngenmStatus {
                get {
                    try {
                        return ((int)(this["lngenmStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmStatus\' in table \'vwInvoiceDashboard\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmStatus"] = value;
                }
            }
            
            /// <summary>
            /// A DBNull due date throws here, so check IsNull("dtmPaymentDueDate") before comparing
            /// it with another date.
            /// </summary>
            public global::System.DateTime dtmPaymentDueDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmPaymentDueDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmPaymentDueDate\' in table \'vwInvoiceDashboard\' is DBNull.", e);
                    }
                }
                // Writing through the DataRow indexer marks an Unchanged row as Modified and
                // raises the table's column-change events.
                set {
                    this["dtmPaymentDueDate"] = value;
                }
            }
        }
    }
}
