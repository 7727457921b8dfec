/*
 * Maps vwPortalAEContact into a typed table of seventeen columns: six ints for keys and codes,
 * then eleven strings for address lines, company, country, email, names, postcode and telephone.
 * Rows come only from the table's NewRowFromBuilder override, reached through NewRow or
 * NewvwPortalAEContactRow, and are read back through the typed indexer. Every row property looks
 * its cell up by column name, unboxes or casts the stored object, and turns the
 * InvalidCastException from a DBNull cell into a StrongTypingException naming the column and
 * table. Setters pass the value straight to the DataRow indexer.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPortalAEContact : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalAEContactDataTable : global::System.Data.TypedTableBase<vwPortalAEContactRow> {
            
            /// <summary>
            /// Adding order fixes each column's ordinal, e.g. lngPKAEContact is 0, strAddress1 is 6
            /// and strTelephoneNumber is 16. All seventeen allow DBNull by default, so a new row
            /// starts with every cell null.
            /// </summary>
            public vwPortalAEContactDataTable() {
                this.TableName = "vwPortalAEContact";
                this.Columns.Add("lngPKAEContact", typeof(int));
                this.Columns.Add("lngContactType", typeof(int));
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKLUTitle", typeof(int));
                this.Columns.Add("lngWPKAEContact", typeof(int));
                this.Columns.Add("lngenmPortalRowStatus", typeof(int));
                // No MaxLength is set on the string columns, so the table itself imposes no length
                // limit on address lines or names.
                this.Columns.Add("strAddress1", typeof(string));
                this.Columns.Add("strAddress2", typeof(string));
                this.Columns.Add("strAddress3", typeof(string));
                this.Columns.Add("strAddress4", typeof(string));
                this.Columns.Add("strCompanyName", typeof(string));
                this.Columns.Add("strCountry", typeof(string));
                this.Columns.Add("strEmail", typeof(string));
                this.Columns.Add("strForename", typeof(string));
                this.Columns.Add("strPostcode", typeof(string));
                this.Columns.Add("strSurname", typeof(string));
                this.Columns.Add("strTelephoneNumber", typeof(string));
            }
            
            /// <summary>
            /// Counts rows in Rows, including ones marked Deleted but not yet accepted; rows from
            /// the factory are not counted until added.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts the row at the index; valid positions run from 0 to Count-1, and anything else
            /// throws from the Rows collection.
            /// </summary>
            public vwPortalAEContactRow this[int index] {
                get {
                    return ((vwPortalAEContactRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row with all seventeen cells DBNull; set every property that will
            /// be read back, then add it with Rows.Add for Count to include it.
            /// </summary>
            public vwPortalAEContactRow NewvwPortalAEContactRow() {
                return ((vwPortalAEContactRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Called by the base NewRow; handing back the typed row is what keeps the indexer's
            /// cast to vwPortalAEContactRow valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalAEContactRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalAEContactRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalAEContactRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal and needs a DataRowBuilder from the table, so outside
            /// code gets rows only through the table.
            /// </summary>
            internal vwPortalAEContactRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Reading lngPKAEContact on a fresh row throws StrongTypingException, because the cell
            /// is still DBNull and unboxing it to int fails.
            /// </summary>
            public int lngPKAEContact {
                get {
                    try {
                        return ((int)(this["lngPKAEContact"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKAEContact\' in table \'vwPortalAEContact\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKAEContact"] = value;
                }
            }
            
            /// <summary>
            /// Same unboxing as the key above; a contact type left null cannot be read as 0.
            /// </summary>
            public int lngContactType {
                get {
                    try {
                        return ((int)(this["lngContactType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngContactType\' in table \'vwPortalAEContact\' is DBNull.", e);
                    }
                }
                set {
                    this["lngContactType"] = value;
                }
            }
            
            /// <summary>
            /// A null company key throws here, so callers joining on lngFKCompany should test
            /// IsNull before reading.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'vwPortalAEContact\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            /// <summary>
            /// Like the other int properties, a null cell throws StrongTypingException rather than
            /// yielding a default.
            /// </summary>
            public int lngFKLUTitle {
                get {
                    try {
                        return ((int)(this["lngFKLUTitle"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUTitle\' in table \'vwPortalAEContact\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUTitle"] = value;
                }
            }
            
            /// <summary>
            /// Held as a plain int alongside lngPKAEContact; the table sets no uniqueness or key
            /// rule on either column.
            /// </summary>
            public int lngWPKAEContact {
                get {
                    try {
                        return ((int)(this["lngWPKAEContact"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKAEContact\' in table \'vwPortalAEContact\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKAEContact"] = value;
                }
            }
            
            /// <summary>
            /// Returned as a plain int; the table keeps no list of allowed values, so any int can
            /// be stored and read back.
            /// </summary>
            public int lngenmPortalRowStatus {
                get {
                    try {
                        return ((int)(this["lngenmPortalRowStatus"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmPortalRowStatus\' in table \'vwPortalAEContact\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmPortalRowStatus"] = value;
                }
            }
            
            /// <summary>
            /// Casting DBNull.Value to string throws InvalidCastException, so a null address line
            /// throws rather than returning null or an empty string.
            /// </summary>
            public string strAddress1 {
                get {
                    try {
                        return ((string)(this["strAddress1"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress1\' in table \'vwPortalAEContact\' is DBNull.", e);
                    }
                }
                // Any string, including an empty one, is stored as given and read back unchanged
                // by the getter.
                set {
                    this["strAddress1"] = value;
                }
            }
            
            /// <summary>
            /// Optional address lines are the likeliest to be null; check IsNull before reading to
            /// avoid the exception.
            /// </summary>
            public string strAddress2 {
                get {
                    try {
                        return ((string)(this["strAddress2"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress2\' in table \'vwPortalAEContact\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress2"] = value;
                }
            }
            
            /// <summary>
            /// Same cast-and-rewrap pattern as strAddress1; only InvalidCastException is caught, so
            /// other errors pass through unchanged.
            /// </summary>
            public string strAddress3 {
                get {
                    try {
                        return ((string)(this["strAddress3"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress3\' in table \'vwPortalAEContact\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress3"] = value;
                }
            }
            
            /// <summary>
            /// The last address line follows the same rule: DBNull in the cell means
            /// StrongTypingException on read.
            /// </summary>
            public string strAddress4 {
                get {
                    try {
                        return ((string)(this["strAddress4"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAddress4\' in table \'vwPortalAEContact\' is DBNull.", e);
                    }
                }
                set {
                    this["strAddress4"] = value;
                }
            }
            
            /// <summary>
            /// A null company name throws on read, so it cannot be told apart from other failures
            /// without catching StrongTypingException or testing IsNull.
            /// </summary>
            public string strCompanyName {
                get {
                    try {
                        return ((string)(this["strCompanyName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCompanyName\' in table \'vwPortalAEContact\' is DBNull.", e);
                    }
                }
                set {
                    this["strCompanyName"] = value;
                }
            }
            
            /// <summary>
            /// No conversion or validation of country text happens here; the stored string is
            /// returned as is.
            /// </summary>
            public string strCountry {
                get {
                    try {
                        return ((string)(this["strCountry"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCountry\' in table \'vwPortalAEContact\' is DBNull.", e);
                    }
                }
                set {
                    this["strCountry"] = value;
                }
            }
            
            /// <summary>
            /// The email value is returned as stored, with no format checks by the table or the
            /// property.
            /// </summary>
            public string strEmail {
                get {
                    try {
                        return ((string)(this["strEmail"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strEmail\' in table \'vwPortalAEContact\' is DBNull.", e);
                    }
                }
                set {
                    this["strEmail"] = value;
                }
            }
            
            /// <summary>
            /// A null forename throws on read, so building a display name from it needs an IsNull
            /// check first.
            /// </summary>
            public string strForename {
                get {
                    try {
                        return ((string)(this["strForename"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strForename\' in table \'vwPortalAEContact\' is DBNull.", e);
                    }
                }
                set {
                    this["strForename"] = value;
                }
            }
            
            /// <summary>
            /// Postcode text is kept exactly as assigned, with no trimming or case change by the
            /// row.
            /// </summary>
            public string strPostcode {
                get {
                    try {
                        return ((string)(this["strPostcode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPostcode\' in table \'vwPortalAEContact\' is DBNull.", e);
                    }
                }
                set {
                    this["strPostcode"] = value;
                }
            }
            
            /// <summary>
            /// Like strForename, a null surname surfaces as StrongTypingException on read.
            /// </summary>
            public string strSurname {
                get {
                    try {
                        return ((string)(this["strSurname"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSurname\' in table \'vwPortalAEContact\' is DBNull.", e);
                    }
                }
                set {
                    this["strSurname"] = value;
                }
            }
            
            /// <summary>
            /// The last column, ordinal 16; the telephone number is a string, so any leading zeros
            /// are kept as written.
            /// </summary>
            public string strTelephoneNumber {
                get {
                    try {
                        return ((string)(this["strTelephoneNumber"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strTelephoneNumber\' in table \'vwPortalAEContact\' is DBNull.", e);
                    }
                }
                set {
                    this["strTelephoneNumber"] = value;
                }
            }
        }
    }
}
