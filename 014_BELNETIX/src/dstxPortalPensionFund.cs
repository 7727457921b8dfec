/*
 * Keeps rows of the vwPortalPensionFund view in memory, with one typed property for each of its 29
 * columns: ten bool, six double, eight int and five string. The table constructor fixes each
 * column's name and type. Each row property reads or writes the column of exactly the same name,
 * so the two must change together. NewRowFromBuilder makes the base table produce
 * vwPortalPensionFundRow for new and filled rows, and the indexer and NewvwPortalPensionFundRow
 * rely on this when they cast. Every getter, including the string ones, turns a DBNull column into
 * a StrongTypingException rather than a default value.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPortalPensionFund : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalPensionFundDataTable : global::System.Data.TypedTableBase<vwPortalPensionFundRow> {
            
            /// <summary>
            /// Columns are added in this order, so ItemArray has 29 entries. The ten bool columns
            /// sit at 0 to 9, the six double columns at 10 to 15, the eight int columns at 16 to 23
            /// and the five string columns at 24 to 28, with lngPKPensionFund at index 21. No
            /// primary key is declared, so equal lngPKPensionFund values are accepted and Rows.Find
            /// cannot be used.
            /// </summary>
            public vwPortalPensionFundDataTable() {
                this.TableName = "vwPortalPensionFund";
                this.Columns.Add("blnDefaultAEPension", typeof(bool));
                this.Columns.Add("blnERNISavingIncluded", typeof(bool));
                this.Columns.Add("blnEmployeeCalcBetweenAELowerAndUpper", typeof(bool));
                this.Columns.Add("blnErCalcBetweenAELowerAndUpper", typeof(bool));
                this.Columns.Add("blnMaxContribution", typeof(bool));
                this.Columns.Add("blnNetPayArrangement", typeof(bool));
                this.Columns.Add("blnPapdisFormat", typeof(bool));
                this.Columns.Add("blnQualifyingScheme", typeof(bool));
                this.Columns.Add("blnSalaryExchange", typeof(bool));
                this.Columns.Add("blnSelfCertified", typeof(bool));
                this.Columns.Add("dblEePercentage", typeof(double));
                this.Columns.Add("dblErNICReinvestment", typeof(double));
                this.Columns.Add("dblErPercentage", typeof(double));
                this.Columns.Add("dblMaximumContribution", typeof(double));
                this.Columns.Add("dblMinEEContribution", typeof(double));
                this.Columns.Add("dblMinTotalContribution", typeof(double));
                this.Columns.Add("lngAEPensionType", typeof(int));
                this.Columns.Add("lngFKAEGroup", typeof(int));
                this.Columns.Add("lngFKBeneficiary", typeof(int));
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKPaymentSource", typeof(int));
                this.Columns.Add("lngPKPensionFund", typeof(int));
                this.Columns.Add("lngWPKPensionFund", typeof(int));
                this.Columns.Add("lngenmPortalRowStatus", typeof(int));
                this.Columns.Add("strNOWERCode", typeof(string));
                this.Columns.Add("strNOWPayCode", typeof(string));
                this.Columns.Add("strNOWSchemeCode", typeof(string));
                this.Columns.Add("strPensionFundName", typeof(string));
                this.Columns.Add("strSchemeRef", typeof(string));
            }
            
            /// <summary>
            /// Counts every entry in Rows, including rows marked Deleted that AcceptChanges has not
            /// yet removed. An empty table gives 0.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The index is zero-based; any value outside 0 to Count minus 1 throws
            /// IndexOutOfRangeException. The cast holds because the rows of this table are created
            /// by NewRowFromBuilder.
            /// </summary>
            public vwPortalPensionFundRow this[int index] {
                get {
                    return ((vwPortalPensionFundRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// No column is given a DefaultValue, so the returned row holds DBNull in all 29
            /// columns, and every typed getter on it throws until that column is assigned. The row
            /// stays detached until it is passed to Rows.Add.
            /// </summary>
            public vwPortalPensionFundRow NewvwPortalPensionFundRow() {
                return ((vwPortalPensionFundRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this for every row it creates, including NewRow and rows added
            /// during a fill. Returning the typed class here is what keeps the casts in this table
            /// from failing.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalPensionFundRow(builder);
            }
            
            /// <summary>
            /// Tells the base table which row class to use as the element type of the row arrays it
            /// builds.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalPensionFundRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalPensionFundRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so outside code cannot call it; rows come from the
            /// table through a DataRowBuilder.
            /// </summary>
            internal vwPortalPensionFundRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The getter unboxes a bool. A DBNull column fails that cast with
            /// InvalidCastException, which is rethrown as StrongTypingException with the original
            /// inside it, so an unset flag throws rather than reading as false.
            /// </summary>
            public bool blnDefaultAEPension {
                get {
                    try {
                        return ((bool)(this["blnDefaultAEPension"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnDefaultAEPension\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                // Setting a value through the base indexer changes an Unchanged row that belongs
                // to the table to Modified. The typed setter cannot store DBNull.
                set {
                    this["blnDefaultAEPension"] = value;
                }
            }
            
            public bool blnERNISavingIncluded {
                get {
                    try {
                        return ((bool)(this["blnERNISavingIncluded"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnERNISavingIncluded\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnERNISavingIncluded"] = value;
                }
            }
            
            /// <summary>
            /// This column and blnErCalcBetweenAELowerAndUpper are separate bool columns; setting
            /// one leaves the other as it was.
            /// </summary>
            public bool blnEmployeeCalcBetweenAELowerAndUpper {
                get {
                    try {
                        return ((bool)(this["blnEmployeeCalcBetweenAELowerAndUpper"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmployeeCalcBetweenAELowerAndUpper\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmployeeCalcBetweenAELowerAndUpper"] = value;
                }
            }
            
            public bool blnErCalcBetweenAELowerAndUpper {
                get {
                    try {
                        return ((bool)(this["blnErCalcBetweenAELowerAndUpper"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnErCalcBetweenAELowerAndUpper\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnErCalcBetweenAELowerAndUpper"] = value;
                }
            }
            
            /// <summary>
            /// This flag and dblMaximumContribution are separate columns, and nothing in this row
            /// class ties one to the other.
            /// </summary>
            public bool blnMaxContribution {
                get {
                    try {
                        return ((bool)(this["blnMaxContribution"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnMaxContribution\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnMaxContribution"] = value;
                }
            }
            
            public bool blnNetPayArrangement {
                get {
                    try {
                        return ((bool)(this["blnNetPayArrangement"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnNetPayArrangement\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnNetPayArrangement"] = value;
                }
            }
            
            /// <summary>
            /// Like every bool column here, it throws on DBNull; call IsNull("blnPapdisFormat")
            /// first when a row may lack it.
            /// </summary>
            public bool blnPapdisFormat {
                get {
                    try {
                        return ((bool)(this["blnPapdisFormat"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPapdisFormat\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPapdisFormat"] = value;
                }
            }
            
            public bool blnQualifyingScheme {
                get {
                    try {
                        return ((bool)(this["blnQualifyingScheme"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnQualifyingScheme\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnQualifyingScheme"] = value;
                }
            }
            
            public bool blnSalaryExchange {
                get {
                    try {
                        return ((bool)(this["blnSalaryExchange"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSalaryExchange\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSalaryExchange"] = value;
                }
            }
            
            public bool blnSelfCertified {
                get {
                    try {
                        return ((bool)(this["blnSelfCertified"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSelfCertified\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSelfCertified"] = value;
                }
            }
            
            /// <summary>
            /// The getter returns the stored double with no scaling, so a stored 5 reads back as 5,
            /// not 0.05. A DBNull column throws StrongTypingException.
            /// </summary>
            public double dblEePercentage {
                get {
                    try {
                        return ((double)(this["dblEePercentage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEePercentage\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                // Any double is accepted, including negative values; the setter does no range
                // check.
                set {
                    this["dblEePercentage"] = value;
                }
            }
            
            public double dblErNICReinvestment {
                get {
                    try {
                        return ((double)(this["dblErNICReinvestment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblErNICReinvestment\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblErNICReinvestment"] = value;
                }
            }
            
            /// <summary>
            /// Read and written the same way as dblEePercentage. The two are independent columns,
            /// and neither is derived from the other here.
            /// </summary>
            public double dblErPercentage {
                get {
                    try {
                        return ((double)(this["dblErPercentage"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblErPercentage\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblErPercentage"] = value;
                }
            }
            
            /// <summary>
            /// A DBNull column throws here instead of reading as 0, so callers cannot treat an
            /// unset maximum as zero without checking IsNull first.
            /// </summary>
            public double dblMaximumContribution {
                get {
                    try {
                        return ((double)(this["dblMaximumContribution"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblMaximumContribution\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblMaximumContribution"] = value;
                }
            }
            
            /// <summary>
            /// This class does not compare dblMinEEContribution with dblMinTotalContribution, so
            /// any pair of values can be stored.
            /// </summary>
            public double dblMinEEContribution {
                get {
                    try {
                        return ((double)(this["dblMinEEContribution"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblMinEEContribution\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblMinEEContribution"] = value;
                }
            }
            
            public double dblMinTotalContribution {
                get {
                    try {
                        return ((double)(this["dblMinTotalContribution"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblMinTotalContribution\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblMinTotalContribution"] = value;
                }
            }
            
            /// <summary>
            /// The getter returns the raw int; it does no mapping of the value to a named type.
            /// </summary>
            public int lngAEPensionType {
                get {
                    try {
                        return ((int)(this["lngAEPensionType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngAEPensionType\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngAEPensionType"] = value;
                }
            }
            
            /// <summary>
            /// Holds only the key value; the getter does no lookup of a related row and throws on
            /// DBNull like the other int columns.
            /// </summary>
            public int lngFKAEGroup {
                get {
                    try {
                        return ((int)(this["lngFKAEGroup"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAEGroup\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKAEGroup"] = value;
                }
            }
            
            /// <summary>
            /// The getter unboxes an int and throws StrongTypingException when the column is
            /// DBNull, for example on a new row that was never assigned.
            /// </summary>
            public int lngFKBeneficiary {
                get {
                    try {
                        return ((int)(this["lngFKBeneficiary"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBeneficiary\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBeneficiary"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngFKPaymentSource {
                get {
                    try {
                        return ((int)(this["lngFKPaymentSource"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPaymentSource\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPaymentSource"] = value;
                }
            }
            
            /// <summary>
            /// Nothing in this table makes this value unique; the constructor declares no primary
            /// key.
            /// </summary>
            public int lngPKPensionFund {
                get {
                    try {
                        return ((int)(this["lngPKPensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPensionFund\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKPensionFund"] = value;
                }
            }
            
            /// <summary>
            /// This is a separate int column from lngPKPensionFund; writing one does not change the
            /// other.
            /// </summary>
            public int lngWPKPensionFund {
                get {
                    try {
                        return ((int)(this["lngWPKPensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPensionFund\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKPensionFund"] = value;
                }
            }
            
            /// <summary>
            /// The column holds a plain int, not an enum type. Callers convert it themselves, and
            /// the setter accepts any int.
            /// </summary>
            public int lngenmPortalRowStatus {
                get {
                    try {
                        return ((int)(this["lngenmPortalRowStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmPortalRowStatus\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmPortalRowStatus"] = value;
                }
            }
            
            /// <summary>
            /// DBNull cannot be cast to string, so an unset column throws StrongTypingException
            /// instead of returning null. A stored empty string is returned as is.
            /// </summary>
            public string strNOWERCode {
                get {
                    try {
                        return ((string)(this["strNOWERCode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNOWERCode\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["strNOWERCode"] = value;
                }
            }
            
            public string strNOWPayCode {
                get {
                    try {
                        return ((string)(this["strNOWPayCode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNOWPayCode\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["strNOWPayCode"] = value;
                }
            }
            
            public string strNOWSchemeCode {
                get {
                    try {
                        return ((string)(this["strNOWSchemeCode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNOWSchemeCode\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["strNOWSchemeCode"] = value;
                }
            }
            
            /// <summary>
            /// No MaxLength is set on the column, so the setter accepts a string of any length.
            /// </summary>
            public string strPensionFundName {
                get {
                    try {
                        return ((string)(this["strPensionFundName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPensionFundName\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["strPensionFundName"] = value;
                }
            }
            
            /// <summary>
            /// This column follows the same DBNull rule as the other string columns; test
            /// IsNull("strSchemeRef") before reading a row that may lack it.
            /// </summary>
            public string strSchemeRef {
                get {
                    try {
                        return ((string)(this["strSchemeRef"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSchemeRef\' in table \'vwPortalPensionFund\' is DBNull.", e);
                    }
                }
                // Writes through the base indexer, which marks an Unchanged row in the table as
                // Modified.
                set {
                    this["strSchemeRef"] = value;
                }
            }
        }
    }
}
