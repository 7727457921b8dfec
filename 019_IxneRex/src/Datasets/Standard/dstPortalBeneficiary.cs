/*
 * Defines the tblPortalBeneficiary typed table together with its row. The table constructor adds
 * nineteen columns, each with a fixed .NET type. Each row property reads its value by column name
 * and unboxes it to that same type. A value that is still DBNull makes the cast throw
 * InvalidCastException, which the property rethrows as StrongTypingException naming the column.
 * Setters hand the value straight to the row's indexer.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalBeneficiary : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalBeneficiaryDataTable : global::System.Data.TypedTableBase<tblPortalBeneficiaryRow> {
            
            /// <summary>
            /// Column types here must match the row properties exactly, since each getter unboxes
            /// rather than converts: lngPKPortalBeneficiary is int while the other two lng columns
            /// are long.
            /// </summary>
            public tblPortalBeneficiaryDataTable() {
                this.TableName = "tblPortalBeneficiary";
                // Columns are added with default settings, so each allows DBNull and a newly
                // created row holds DBNull in all nineteen until they are set.
                this.Columns.Add("lngWPKPortalBeneficiary", typeof(long));
                this.Columns.Add("blnDefaultRecord", typeof(bool));
                this.Columns.Add("blnPensions", typeof(bool));
                this.Columns.Add("lngPKPortalBeneficiary", typeof(int));
                this.Columns.Add("lngWFKPortalRegistration", typeof(long));
                this.Columns.Add("strAddress1", typeof(string));
                this.Columns.Add("strAddress2", typeof(string));
                this.Columns.Add("strAddress3", typeof(string));
                this.Columns.Add("strAddress4", typeof(string));
                this.Columns.Add("strBeneficiary", typeof(string));
                this.Columns.Add("strEmail", typeof(string));
                this.Columns.Add("strNESTEmployerRef", typeof(string));
                this.Columns.Add("strNOWEmployerIdentifier", typeof(string));
                this.Columns.Add("strNOWPayPointCode", typeof(string));
                this.Columns.Add("strNOWScheme", typeof(string));
                this.Columns.Add("strNOWSchemeCategory", typeof(string));
                this.Columns.Add("strNOWSchemeIndicator", typeof(string));
                this.Columns.Add("strPhoneNumber", typeof(string));
                this.Columns.Add("strPostcode", typeof(string));
            }
            
            /// <summary>
            /// Reads Rows.Count, which still includes rows marked deleted until changes are
            /// accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts the row at the given position, and the builder override below guarantees its
            /// type.
            /// </summary>
            public tblPortalBeneficiaryRow this[int index] {
                get {
                    return ((tblPortalBeneficiaryRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row whose columns are all DBNull, so any property read on it
            /// throws before a value is assigned.
            /// </summary>
            public tblPortalBeneficiaryRow NewtblPortalBeneficiaryRow() {
                return ((tblPortalBeneficiaryRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalBeneficiaryRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalBeneficiaryRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalBeneficiaryRow : global::System.Data.DataRow {
            
            internal tblPortalBeneficiaryRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Unboxes the stored long; on a new row the value is DBNull, so the cast fails and the
            /// catch reports the column as DBNull.
            /// </summary>
            public long lngWPKPortalBeneficiary {
                get {
                    try {
                        return ((long)(this["lngWPKPortalBeneficiary"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // Only InvalidCastException is translated; other errors from the indexer,
                        // such as reading a deleted row, pass through unchanged.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPortalBeneficiary\' in table \'tblPortalBeneficiary\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKPortalBeneficiary"] = value;
                }
            }
            
            /// <summary>
            /// Reads the flag as bool; an unset value raises StrongTypingException rather than
            /// yielding false.
            /// </summary>
            public bool blnDefaultRecord {
                get {
                    try {
                        return ((bool)(this["blnDefaultRecord"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnDefaultRecord\' in table \'tblPortalBeneficiary\' is DBNull.", e);
                    }
                }
                // Assigning false stores false, and because the parameter is a plain bool this
                // property cannot put DBNull back.
                set {
                    this["blnDefaultRecord"] = value;
                }
            }
            
            /// <summary>
            /// Same unbox-or-translate pattern as blnDefaultRecord; callers that may meet DBNull
            /// can test IsNull("blnPensions") on the row before reading.
            /// </summary>
            public bool blnPensions {
                get {
                    try {
                        return ((bool)(this["blnPensions"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnPensions\' in table \'tblPortalBeneficiary\' is DBNull.", e);
                    }
                }
                set {
                    this["blnPensions"] = value;
                }
            }
            
            /// <summary>
            /// Typed int to match the column created in the constructor; changing one of the two
            /// without the other would make every read fail the unbox and be reported with the
            /// DBNull message.
            /// </summary>
            public int lngPKPortalBeneficiary {
                get {
                    try {
                        return ((int)(this["lngPKPortalBeneficiary"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPortalBeneficiary\' in table \'tblPortalBeneficiary\' is DBNull.", e);
                    }
                }
                // The setter takes an int, so a long value must be narrowed by the caller before
                // it is assigned.
                set {
                    this["lngPKPortalBeneficiary"] = value;
                }
            }
            
            /// <summary>
            /// Returns the long held in lngWFKPortalRegistration; the exception text names this
            /// column and table so that a failed read can be traced.
            /// </summary>
            public long lngWFKPortalRegistration {
                get {
                    try {
                        return ((long)(this["lngWFKPortalRegistration"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalRegistration\' in table \'tblPortalBeneficiary\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalRegistration"] = value;
                }
            }
            
            /// <summary>
            /// String reads use a reference cast, and DBNull.Value is not a string, so an unset
            /// address line throws here instead of returning null or an empty string.
            /// </summary>
            public string strAddress1 {
                get {
                    try {
                        return ((string)(this["strAddress1"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress1\' in table \'tblPortalBeneficiary\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress1"] = value;
                }
            }
            
            /// <summary>
            /// Follows strAddress1: the cast either yields the stored text or, for DBNull, raises
            /// StrongTypingException.
            /// </summary>
            public string strAddress2 {
                get {
                    try {
                        return ((string)(this["strAddress2"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress2\' in table \'tblPortalBeneficiary\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress2"] = value;
                }
            }
            
            /// <summary>
            /// Reads the third address line by its string name, so renaming the column in the
            /// constructor breaks this property at run time, not at compile time.
            /// </summary>
            public string strAddress3 {
                get {
                    try {
                        return ((string)(this["strAddress3"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress3\' in table \'tblPortalBeneficiary\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress3"] = value;
                }
            }
            
            /// <summary>
            /// Fourth address line; as with the others, only an InvalidCastException is wrapped, so
            /// a wrong column name still surfaces as the indexer's own exception.
            /// </summary>
            public string strAddress4 {
                get {
                    try {
                        return ((string)(this["strAddress4"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress4\' in table \'tblPortalBeneficiary\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress4"] = value;
                }
            }
            
            /// <summary>
            /// Returns the stored beneficiary text; an empty string comes back as is, and only
            /// DBNull fails.
            /// </summary>
            public string strBeneficiary {
                get {
                    try {
                        return ((string)(this["strBeneficiary"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strBeneficiary\' in table \'tblPortalBeneficiary\' is DBNull.", e);
                    }
                }
                // Passes the new text straight to the row, with no length or content check.
                set {
                    this["strBeneficiary"] = value;
                }
            }
            
            /// <summary>
            /// Reads strEmail with the same cast; no format is checked on read or on write.
            /// </summary>
            public string strEmail {
                get {
                    try {
                        return ((string)(this["strEmail"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEmail\' in table \'tblPortalBeneficiary\' is DBNull.", e);
                    }
                }
                set {
                    this["strEmail"] = value;
                }
            }
            
            /// <summary>
            /// Plain string read; the setter writes any string unchanged, as the constructor sets
            /// no MaxLength on the column.
            /// </summary>
            public string strNESTEmployerRef {
                get {
                    try {
                        return ((string)(this["strNESTEmployerRef"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNESTEmployerRef\' in table \'tblPortalBeneficiary\' is DBNull.", e);
                    }
                }
                set {
                    this["strNESTEmployerRef"] = value;
                }
            }
            
            /// <summary>
            /// This column and the three after it are independent, and nothing here keeps their
            /// values consistent with one another.
            /// </summary>
            public string strNOWEmployerIdentifier {
                get {
                    try {
                        return ((string)(this["strNOWEmployerIdentifier"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNOWEmployerIdentifier\' in table \'tblPortalBeneficiary\' is DBNull.", e);
                    }
                }
                set {
                    this["strNOWEmployerIdentifier"] = value;
                }
            }
            
            /// <summary>
            /// Returns the stored text, throwing StrongTypingException when the column was never
            /// assigned.
            /// </summary>
            public string strNOWPayPointCode {
                get {
                    try {
                        return ((string)(this["strNOWPayPointCode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNOWPayPointCode\' in table \'tblPortalBeneficiary\' is DBNull.", e);
                    }
                }
                set {
                    this["strNOWPayPointCode"] = value;
                }
            }
            
            /// <summary>
            /// The column name appears twice, in the lookup and in the message, and both must
            /// change together.
            /// </summary>
            public string strNOWScheme {
                get {
                    try {
                        return ((string)(this["strNOWScheme"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNOWScheme\' in table \'tblPortalBeneficiary\' is DBNull.", e);
                    }
                }
                set {
                    this["strNOWScheme"] = value;
                }
            }
            
            /// <summary>
            /// Unboxes the value as string; the setter hands the value to the indexer without
            /// conversion.
            /// </summary>
            public string strNOWSchemeCategory {
                get {
                    try {
                        return ((string)(this["strNOWSchemeCategory"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNOWSchemeCategory\' in table \'tblPortalBeneficiary\' is DBNull.", e);
                    }
                }
                set {
                    this["strNOWSchemeCategory"] = value;
                }
            }
            
            /// <summary>
            /// Same rule as the neighbouring columns: text comes back as stored, and DBNull becomes
            /// StrongTypingException.
            /// </summary>
            public string strNOWSchemeIndicator {
                get {
                    try {
                        return ((string)(this["strNOWSchemeIndicator"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNOWSchemeIndicator\' in table \'tblPortalBeneficiary\' is DBNull.", e);
                    }
                }
                set {
                    this["strNOWSchemeIndicator"] = value;
                }
            }
            
            /// <summary>
            /// Returns strPhoneNumber as stored text, keeping whatever characters were assigned.
            /// </summary>
            public string strPhoneNumber {
                get {
                    try {
                        return ((string)(this["strPhoneNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPhoneNumber\' in table \'tblPortalBeneficiary\' is DBNull.", e);
                    }
                }
                set {
                    this["strPhoneNumber"] = value;
                }
            }
            
            /// <summary>
            /// Last property of the row, reading strPostcode, the final column added by the
            /// constructor.
            /// </summary>
            public string strPostcode {
                get {
                    try {
                        return ((string)(this["strPostcode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPostcode\' in table \'tblPortalBeneficiary\' is DBNull.", e);
                    }
                }
                // Assigns the postcode text through the row indexer, with no trimming or change of
                // case.
                set {
                    this["strPostcode"] = value;
                }
            }
        }
    }
}
