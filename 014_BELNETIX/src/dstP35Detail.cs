/*
 * Keeps rows in memory that hold, under an int primary key, an int lngFKCompany and six bool
 * flags: blnEmpOutOfUK, blnEmpPaidtoThirdParty, blnExpensesorBenefits, blnFreeOfTaxPayments,
 * blnP11DDue and blnServicePayments. The table constructor defines the columns and key, and
 * NewtblP35DetailRow returns detached rows to fill and pass to Rows.Add. Each row property reads
 * or writes one column by name. Every getter except the key's rethrows a failed cast on DBNull as
 * a StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstP35Detail : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblP35DetailDataTable : global::System.Data.TypedTableBase<tblP35DetailRow> {
            
            /// <summary>
            /// The column order set here fixes the position of each column in Columns.
            /// </summary>
            public tblP35DetailDataTable() {
                this.TableName = "tblP35Detail";
                global::System.Data.DataColumn columnlngPKP35Detail = this.Columns.Add("lngPKP35Detail", typeof(int));
                columnlngPKP35Detail.AutoIncrement = true;
                // Keys count down from -1, so new rows get -1, -2, -3 in order of creation.
                columnlngPKP35Detail.AutoIncrementSeed = -1;
                columnlngPKP35Detail.AutoIncrementStep = -1;
                columnlngPKP35Detail.AllowDBNull = false;
                // As primary key the column is unique and non-null. Adding a row whose key is
                // already present throws ConstraintException, and Rows.Find(int) looks rows up by
                // this key.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKP35Detail };
                // Only the key is unique, so several rows may hold the same lngFKCompany.
                this.Columns.Add("lngFKCompany", typeof(int));
                // The flag columns allow DBNull and have no default of false, so a new row holds
                // DBNull in each flag until it is set.
                this.Columns.Add("blnEmpOutOfUK", typeof(bool));
                this.Columns.Add("blnEmpPaidtoThirdParty", typeof(bool));
                this.Columns.Add("blnExpensesorBenefits", typeof(bool));
                this.Columns.Add("blnFreeOfTaxPayments", typeof(bool));
                this.Columns.Add("blnP11DDue", typeof(bool));
                this.Columns.Add("blnServicePayments", typeof(bool));
            }
            
            /// <summary>
            /// Reads Rows.Count, so rows marked Deleted still count until changes are accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// An index outside 0 to Count - 1 makes Rows throw IndexOutOfRangeException.
            /// </summary>
            public tblP35DetailRow this[int index] {
                get {
                    return ((tblP35DetailRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row carrying its next negative key; the row appears in Rows only
            /// after Rows.Add.
            /// </summary>
            public tblP35DetailRow NewtblP35DetailRow() {
                return ((tblP35DetailRow)(this.NewRow()));
            }
            
            /// <summary>
            /// NewRow builds each row through this override, so rows from this table are
            /// tblP35DetailRow instances.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblP35DetailRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblP35DetailRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblP35DetailRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so callers outside the assembly get rows only through the table.
            /// </summary>
            internal tblP35DetailRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No DBNull guard, because the key column does not accept DBNull.
            /// </summary>
            public int lngPKP35Detail {
                get {
                    return ((int)(this["lngPKP35Detail"]));
                }
                set {
                    this["lngPKP35Detail"] = value;
                }
            }
            
            /// <summary>
            /// Holds any int; nothing here checks it against another table.
            /// </summary>
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblP35Detail\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            /// <summary>
            /// Reading an unset flag fails the bool cast on DBNull and throws
            /// StrongTypingException; use IsNull("blnEmpOutOfUK") to tell an unset flag from false.
            /// </summary>
            public bool blnEmpOutOfUK {
                get {
                    try {
                        return ((bool)(this["blnEmpOutOfUK"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmpOutOfUK\' in table \'tblP35Detail\' is DBNull.", e);
                    }
                }
                // Assigning true or false replaces DBNull, and on a row already in a table it
                // marks the row Modified.
                set {
                    this["blnEmpOutOfUK"] = value;
                }
            }
            
            public bool blnEmpPaidtoThirdParty {
                get {
                    try {
                        return ((bool)(this["blnEmpPaidtoThirdParty"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnEmpPaidtoThirdParty\' in table \'tblP35Detail\' is DBNull.", e);
                    }
                }
                set {
                    this["blnEmpPaidtoThirdParty"] = value;
                }
            }
            
            /// <summary>
            /// Follows the same pattern as the other flags: the InvalidCastException from unboxing
            /// DBNull becomes the inner exception of the StrongTypingException.
            /// </summary>
            public bool blnExpensesorBenefits {
                get {
                    try {
                        return ((bool)(this["blnExpensesorBenefits"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnExpensesorBenefits\' in table \'tblP35Detail\' is DBNull.", e);
                    }
                }
                set {
                    this["blnExpensesorBenefits"] = value;
                }
            }
            
            public bool blnFreeOfTaxPayments {
                get {
                    try {
                        return ((bool)(this["blnFreeOfTaxPayments"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnFreeOfTaxPayments\' in table \'tblP35Detail\' is DBNull.", e);
                    }
                }
                set {
                    this["blnFreeOfTaxPayments"] = value;
                }
            }
            
            /// <summary>
            /// As with every flag here, a DBNull value is not read as false; the getter throws
            /// instead.
            /// </summary>
            public bool blnP11DDue {
                get {
                    try {
                        return ((bool)(this["blnP11DDue"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnP11DDue\' in table \'tblP35Detail\' is DBNull.", e);
                    }
                }
                set {
                    this["blnP11DDue"] = value;
                }
            }
            
            /// <summary>
            /// This is the last flag column, and its getter and setter follow the same DBNull rule
            /// as the other five.
            /// </summary>
            public bool blnServicePayments {
                get {
                    try {
                        return ((bool)(this["blnServicePayments"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnServicePayments\' in table \'tblP35Detail\' is DBNull.", e);
                    }
                }
                set {
                    this["blnServicePayments"] = value;
                }
            }
        }
    }
}
