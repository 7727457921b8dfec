/*
 * Holds one table of 57 columns per row: the int key lngPKPayNI, 53 double columns, the int
 * lngFKPay and two string code columns. Twenty-six of the doubles carry a BF prefix, and each
 * pairs with an unprefixed column of the same remaining name, one pair differing only in letter
 * case. dblNIHolAmt is the one double without a BF twin. The nested table builds the schema and
 * creates every row through NewRowFromBuilder, and the nested row class gives each column a typed
 * property whose getter turns a DBNull read into StrongTypingException. Callers create rows with
 * NewvwPortalPayNIRow, set properties, then add the row to Rows.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPortalPayNI : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalPayNIDataTable : global::System.Data.TypedTableBase<vwPortalPayNIRow> {
            
            /// <summary>
            /// Column order sets the ordinals: lngPKPayNI is 0, the BF block runs 2 to 27, the
            /// unprefixed block from dblCOutContributions runs 28 to 53, then lngFKPay is 54,
            /// strNICode 55 and strNIRefundNICode 56. Inserting a column here shifts every ordinal
            /// after it.
            /// </summary>
            public vwPortalPayNIDataTable() {
                this.TableName = "vwPortalPayNI";
                this.Columns.Add("lngPKPayNI", typeof(int));
                // dblAboveUELEarn at ordinal 1 sits directly before its BF twin at 2, outside the
                // pattern of the two blocks below.
                this.Columns.Add("dblAboveUELEarn", typeof(double));
                this.Columns.Add("dblBFAboveUELEarn", typeof(double));
                // From here to dblBFNIGrs, each BF column's twin lies 25 ordinals later; for
                // example, dblBFCOutContributions is at 3 and dblCOutContributions at 28.
                this.Columns.Add("dblBFCOutContributions", typeof(double));
                this.Columns.Add("dblBFCOutEarn", typeof(double));
                this.Columns.Add("dblBFEeT2ErTEarn", typeof(double));
                this.Columns.Add("dblBFErT2UELEarn", typeof(double));
                this.Columns.Add("dblBFET2UAP", typeof(double));
                this.Columns.Add("dblBFET2UELEarn", typeof(double));
                this.Columns.Add("dblBFLEL2EeTEarn", typeof(double));
                this.Columns.Add("dblBFLEL2ETEarn", typeof(double));
                this.Columns.Add("dblBFLELToPriTEarn", typeof(double));
                this.Columns.Add("dblBFLELToSecTEarn", typeof(double));
                this.Columns.Add("dblBFNIEarnings", typeof(double));
                this.Columns.Add("dblBFNIEE", typeof(double));
                this.Columns.Add("dblBFNIEeRebate", typeof(double));
                this.Columns.Add("dblBFNIEeRefund", typeof(double));
                this.Columns.Add("dblBFNIER", typeof(double));
                this.Columns.Add("dblBFNIErRebate", typeof(double));
                this.Columns.Add("dblBFNIErRefund", typeof(double));
                this.Columns.Add("dblBFNIGrs", typeof(double));
                this.Columns.Add("dblBFNITotal", typeof(double));
                this.Columns.Add("dblBFPritToSecTEarn", typeof(double));
                this.Columns.Add("dblBFPriTToUAPEarn", typeof(double));
                this.Columns.Add("dblBFSecTToPriTEarn", typeof(double));
                this.Columns.Add("dblBFSecTToUAPEarn", typeof(double));
                this.Columns.Add("dblBFUAP2UEL", typeof(double));
                this.Columns.Add("dblBFUP2LELEarn", typeof(double));
                this.Columns.Add("dblCOutContributions", typeof(double));
                this.Columns.Add("dblCOutEarn", typeof(double));
                this.Columns.Add("dblEeT2ErTEarn", typeof(double));
                this.Columns.Add("dblErT2UELEarn", typeof(double));
                this.Columns.Add("dblET2UAP", typeof(double));
                this.Columns.Add("dblET2UELEarn", typeof(double));
                this.Columns.Add("dblLEL2EeTEarn", typeof(double));
                this.Columns.Add("dblLEL2ETEarn", typeof(double));
                this.Columns.Add("dblLELToPriTEarn", typeof(double));
                this.Columns.Add("dblLELToSecTEarn", typeof(double));
                this.Columns.Add("dblNIEarnings", typeof(double));
                this.Columns.Add("dblNIEE", typeof(double));
                this.Columns.Add("dblNIEeRebate", typeof(double));
                this.Columns.Add("dblNIEeRefund", typeof(double));
                this.Columns.Add("dblNIER", typeof(double));
                this.Columns.Add("dblNIErRebate", typeof(double));
                this.Columns.Add("dblNIErRefund", typeof(double));
                this.Columns.Add("dblNIGrs", typeof(double));
                // dblNIHolAmt at 46 has no BF twin; it is why dblBFNITotal at 21 pairs with
                // dblNITotal at 47, a gap of 26 instead of 25, for every pair from here on.
                this.Columns.Add("dblNIHolAmt", typeof(double));
                this.Columns.Add("dblNITotal", typeof(double));
                this.Columns.Add("dblPriTToSecTEarn", typeof(double));
                this.Columns.Add("dblPriTToUAPEarn", typeof(double));
                this.Columns.Add("dblSecTToPriTEarn", typeof(double));
                this.Columns.Add("dblSecTToUAPEarn", typeof(double));
                this.Columns.Add("dblUAP2UEL", typeof(double));
                this.Columns.Add("dblUP2LELEarn", typeof(double));
                // lngFKPay comes after all the doubles at ordinal 54, and no relation is set on
                // it.
                this.Columns.Add("lngFKPay", typeof(int));
                // No MaxLength is set on the two string columns, so strings of any length are
                // stored.
                this.Columns.Add("strNICode", typeof(string));
                this.Columns.Add("strNIRefundNICode", typeof(string));
            }
            
            /// <summary>
            /// Counts rows in Rows, including rows marked deleted until AcceptChanges; a detached
            /// row from NewvwPortalPayNIRow is not counted until it is added.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// With Count 2, this[0] and this[1] return rows and this[2] throws; the cast cannot
            /// fail because NewRowFromBuilder made each row.
            /// </summary>
            public vwPortalPayNIRow this[int index] {
                get {
                    return ((vwPortalPayNIRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row is detached, with all 57 columns at DBNull; it joins the table only
            /// through Rows.Add, after which Count and the indexer include it.
            /// </summary>
            public vwPortalPayNIRow NewvwPortalPayNIRow() {
                return ((vwPortalPayNIRow)(this.NewRow()));
            }
            
            /// <summary>
            /// DataTable calls this whenever it makes a row, including rows it loads itself, so
            /// every row in this table is a vwPortalPayNIRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalPayNIRow(builder);
            }
            
            /// <summary>
            /// Must agree with NewRowFromBuilder, since the base takes this as the row type of the
            /// table.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalPayNIRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalPayNIRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so code outside this assembly gets rows only from the table; the builder
            /// ties the row to this table's 57 columns.
            /// </summary>
            internal vwPortalPayNIRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// lngPKPayNI is at ordinal 0. The table sets no primary key, so Rows.Find throws
            /// MissingPrimaryKeyException and duplicate values are accepted.
            /// </summary>
            public int lngPKPayNI {
                get {
                    try {
                        // The column is resolved by name on every read; row[0] reaches the same
                        // stored value by ordinal, returning DBNull instead of throwing.
                        return ((int)(this["lngPKPayNI"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPayNI\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                // Between BeginEdit and EndEdit this write goes to the Proposed version and
                // CancelEdit discards it; outside an edit it changes the current value at once.
                set {
                    this["lngPKPayNI"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 1, twin of dblBFAboveUELEarn at 2; they are separate columns, and setting
            /// one leaves the other as it was.
            /// </summary>
            public double dblAboveUELEarn {
                get {
                    try {
                        // The column is typed double, so the stored object is a boxed double or
                        // DBNull; only DBNull fails this unbox.
                        return ((double)(this["dblAboveUELEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblAboveUELEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                // An int assigned to this property widens to double, so row.dblAboveUELEarn = 12
                // stores 12.0.
                set {
                    this["dblAboveUELEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 2. On a row where the BF columns were never set, each BF read throws, so
            /// code reading every twin needs them all filled or checked with IsNull.
            /// </summary>
            public double dblBFAboveUELEarn {
                get {
                    try {
                        return ((double)(this["dblBFAboveUELEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFAboveUELEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFAboveUELEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 3, twin dblCOutContributions at 28 (3 + 25).
            /// </summary>
            public double dblBFCOutContributions {
                get {
                    try {
                        return ((double)(this["dblBFCOutContributions"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFCOutContributions\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFCOutContributions"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 4, twin dblCOutEarn at 29. On a fresh row this read throws instead of giving
            /// 0.
            /// </summary>
            public double dblBFCOutEarn {
                get {
                    try {
                        return ((double)(this["dblBFCOutEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFCOutEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFCOutEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 5, twin at 30. After AcceptChanges and a later write, the earlier value
            /// stays readable through this["dblBFEeT2ErTEarn", DataRowVersion.Original].
            /// </summary>
            public double dblBFEeT2ErTEarn {
                get {
                    try {
                        return ((double)(this["dblBFEeT2ErTEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFEeT2ErTEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFEeT2ErTEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 6, twin dblErT2UELEarn at 31; RejectChanges on the row restores the value
            /// this setter overwrote since the last AcceptChanges.
            /// </summary>
            public double dblBFErT2UELEarn {
                get {
                    try {
                        return ((double)(this["dblBFErT2UELEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFErT2UELEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFErT2UELEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 7, twin at 32. The name has no Earn suffix, unlike most in this block, and
            /// the property string spells it exactly as the column does.
            /// </summary>
            public double dblBFET2UAP {
                get {
                    try {
                        return ((double)(this["dblBFET2UAP"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFET2UAP\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFET2UAP"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 8, twin at 33. A double column also holds NaN or infinity, and these read
            /// back without error, unlike DBNull.
            /// </summary>
            public double dblBFET2UELEarn {
                get {
                    try {
                        return ((double)(this["dblBFET2UELEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFET2UELEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFET2UELEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 9, twin at 34. Writing on a row in the table raises the table's
            /// ColumnChanging and ColumnChanged events for this column.
            /// </summary>
            public double dblBFLEL2EeTEarn {
                get {
                    try {
                        return ((double)(this["dblBFLEL2EeTEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFLEL2EeTEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFLEL2EeTEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 10, twin at 35. It differs from dblBFLEL2EeTEarn at 9 only by the Ee, so the
            /// two are easy to swap when wiring values.
            /// </summary>
            public double dblBFLEL2ETEarn {
                get {
                    try {
                        return ((double)(this["dblBFLEL2ETEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFLEL2ETEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFLEL2ETEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 11, twin dblLELToPriTEarn at 36. When a data adapter or reader fills the
            /// table, a source field must carry this exact name to land here.
            /// </summary>
            public double dblBFLELToPriTEarn {
                get {
                    try {
                        return ((double)(this["dblBFLELToPriTEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFLELToPriTEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFLELToPriTEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 12, twin at 37. Setting it on an Unchanged row moves the RowState to
            /// Modified.
            /// </summary>
            public double dblBFLELToSecTEarn {
                get {
                    try {
                        return ((double)(this["dblBFLELToSecTEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFLELToSecTEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFLELToSecTEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 13, twin dblNIEarnings at 38. WriteXml leaves out columns that hold DBNull,
            /// so an unset value here is absent from the written XML rather than written as 0.
            /// </summary>
            public double dblBFNIEarnings {
                get {
                    try {
                        return ((double)(this["dblBFNIEarnings"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFNIEarnings\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFNIEarnings"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 14, twin dblNIEE at 39. The exception message names dblBFNIEE, which tells a
            /// failed read here apart from one on the twin.
            /// </summary>
            public double dblBFNIEE {
                get {
                    try {
                        return ((double)(this["dblBFNIEE"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFNIEE\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFNIEE"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 15, twin at 40. A detached row reads the same way, so an unset value throws
            /// even before Rows.Add.
            /// </summary>
            public double dblBFNIEeRebate {
                get {
                    try {
                        return ((double)(this["dblBFNIEeRebate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFNIEeRebate\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFNIEeRebate"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 16, twin at 41. The property accepts only a double, so clearing a value once
            /// set means assigning DBNull.Value through this["dblBFNIEeRefund"].
            /// </summary>
            public double dblBFNIEeRefund {
                get {
                    try {
                        return ((double)(this["dblBFNIEeRefund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFNIEeRefund\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFNIEeRefund"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 17, twin dblNIER at 42. Note the capital R, which sets it apart from
            /// dblBFNIErRebate and dblBFNIErRefund at 18 and 19.
            /// </summary>
            public double dblBFNIER {
                get {
                    try {
                        return ((double)(this["dblBFNIER"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFNIER\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFNIER"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 18, twin at 43. The getter returns the value exactly as stored, with no
            /// rounding.
            /// </summary>
            public double dblBFNIErRebate {
                get {
                    try {
                        return ((double)(this["dblBFNIErRebate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFNIErRebate\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFNIErRebate"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 19, twin at 44. On a deleted row the indexer throws
            /// DeletedRowInaccessibleException, which passes this catch unchanged.
            /// </summary>
            public double dblBFNIErRefund {
                get {
                    try {
                        return ((double)(this["dblBFNIErRefund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFNIErRefund\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFNIErRefund"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 20, twin dblNIGrs at 45 (20 + 25), the last pair with a gap of 25.
            /// </summary>
            public double dblBFNIGrs {
                get {
                    try {
                        return ((double)(this["dblBFNIGrs"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFNIGrs\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFNIGrs"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 21, twin dblNITotal at 47 (21 + 26). No expression column in the table
            /// derives this total from other columns, so it holds only what was assigned.
            /// </summary>
            public double dblBFNITotal {
                get {
                    try {
                        return ((double)(this["dblBFNITotal"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFNITotal\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFNITotal"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 22. The name is spelled with a lower-case t in Prit, unlike its twin
            /// dblPriTToSecTEarn at 48 and dblBFPriTToUAPEarn at 23. The property and the column
            /// string share this spelling, so rename them together.
            /// </summary>
            public double dblBFPritToSecTEarn {
                get {
                    try {
                        return ((double)(this["dblBFPritToSecTEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFPritToSecTEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFPritToSecTEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 23, twin at 49. Assigning a whole row through ItemArray puts element 23 into
            /// this column.
            /// </summary>
            public double dblBFPriTToUAPEarn {
                get {
                    try {
                        return ((double)(this["dblBFPriTToUAPEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFPriTToUAPEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFPriTToUAPEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 24, twin at 50. Its name reverses that of dblBFPritToSecTEarn at 22, and the
            /// two are independent columns.
            /// </summary>
            public double dblBFSecTToPriTEarn {
                get {
                    try {
                        return ((double)(this["dblBFSecTToPriTEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFSecTToPriTEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFSecTToPriTEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 25, twin at 51. Writing its twin does not change it.
            /// </summary>
            public double dblBFSecTToUAPEarn {
                get {
                    try {
                        return ((double)(this["dblBFSecTToUAPEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFSecTToUAPEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFSecTToUAPEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 26, twin dblUAP2UEL at 52. Like dblBFET2UAP it has no Earn suffix, so look
            /// it up by its exact name.
            /// </summary>
            public double dblBFUAP2UEL {
                get {
                    try {
                        return ((double)(this["dblBFUAP2UEL"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFUAP2UEL\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFUAP2UEL"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 27, the last BF column, twin dblUP2LELEarn at 53 (27 + 26). It uses UP2, not
            /// the UAP2 of dblBFUAP2UEL just above.
            /// </summary>
            public double dblBFUP2LELEarn {
                get {
                    try {
                        return ((double)(this["dblBFUP2LELEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblBFUP2LELEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblBFUP2LELEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 28, first of the unprefixed block, with its BF twin at 3; setting it does
            /// not update dblBFCOutContributions.
            /// </summary>
            public double dblCOutContributions {
                get {
                    try {
                        return ((double)(this["dblCOutContributions"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblCOutContributions\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblCOutContributions"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 29, BF twin at 4. IsNull(29) or IsNull("dblCOutEarn") tells in advance
            /// whether this getter would throw.
            /// </summary>
            public double dblCOutEarn {
                get {
                    try {
                        return ((double)(this["dblCOutEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblCOutEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblCOutEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 30, BF twin at 5. The column has no range check, so negative amounts are
            /// stored and read back unchanged.
            /// </summary>
            public double dblEeT2ErTEarn {
                get {
                    try {
                        return ((double)(this["dblEeT2ErTEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEeT2ErTEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblEeT2ErTEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 31, BF twin at 6. It is a different column from dblEeT2ErTEarn at 30, whose
            /// name begins with Ee.
            /// </summary>
            public double dblErT2UELEarn {
                get {
                    try {
                        return ((double)(this["dblErT2UELEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblErT2UELEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblErT2UELEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 32, BF twin at 7, another name without the Earn suffix.
            /// </summary>
            public double dblET2UAP {
                get {
                    try {
                        return ((double)(this["dblET2UAP"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblET2UAP\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblET2UAP"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 33, BF twin at 8. A float assigned here widens to double, so 0.1f stores
            /// about 0.10000000149 rather than 0.1.
            /// </summary>
            public double dblET2UELEarn {
                get {
                    try {
                        return ((double)(this["dblET2UELEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblET2UELEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblET2UELEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 34, BF twin at 9. Its neighbour dblLEL2ETEarn at 35 differs only by the Ee.
            /// </summary>
            public double dblLEL2EeTEarn {
                get {
                    try {
                        return ((double)(this["dblLEL2EeTEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblLEL2EeTEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblLEL2EeTEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 35, BF twin at 10. A Select filter such as "dblLEL2ETEarn &gt; 0" leaves out
            /// rows where this column is DBNull, where this getter would throw.
            /// </summary>
            public double dblLEL2ETEarn {
                get {
                    try {
                        return ((double)(this["dblLEL2ETEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblLEL2ETEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblLEL2ETEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 36, BF twin at 11. It uses To where dblLEL2ETEarn uses 2, so both spellings
            /// occur among these columns.
            /// </summary>
            public double dblLELToPriTEarn {
                get {
                    try {
                        return ((double)(this["dblLELToPriTEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblLELToPriTEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblLELToPriTEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 37, BF twin at 12. The setter takes a double, so a decimal needs an explicit
            /// cast, and that cast rounds to the nearest double.
            /// </summary>
            public double dblLELToSecTEarn {
                get {
                    try {
                        return ((double)(this["dblLELToSecTEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblLELToSecTEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblLELToSecTEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 38, BF twin at 13. Compute("Sum(dblNIEarnings)", "") on the table skips
            /// DBNull values, while reading each row through this getter throws on them.
            /// </summary>
            public double dblNIEarnings {
                get {
                    try {
                        return ((double)(this["dblNIEarnings"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblNIEarnings\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblNIEarnings"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 39, BF twin at 14. It is one letter from dblNIER at 42.
            /// </summary>
            public double dblNIEE {
                get {
                    try {
                        return ((double)(this["dblNIEE"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblNIEE\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblNIEE"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 40, BF twin at 15. It and dblNIEeRefund at 41 are separate columns, and
            /// nothing here sums or nets them.
            /// </summary>
            public double dblNIEeRebate {
                get {
                    try {
                        return ((double)(this["dblNIEeRebate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblNIEeRebate\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblNIEeRebate"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 41, BF twin at 16. It is set and read apart from dblNIErRefund at 44, so on
            /// a new row setting one leaves the other at DBNull.
            /// </summary>
            public double dblNIEeRefund {
                get {
                    try {
                        return ((double)(this["dblNIEeRefund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblNIEeRefund\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblNIEeRefund"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 42, BF twin at 17. When the table is merged with another DataTable, this
            /// column is matched by the name dblNIER.
            /// </summary>
            public double dblNIER {
                get {
                    try {
                        return ((double)(this["dblNIER"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblNIER\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblNIER"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 43, BF twin at 18. It mirrors dblNIEeRebate at 40, with Er in place of Ee.
            /// </summary>
            public double dblNIErRebate {
                get {
                    try {
                        return ((double)(this["dblNIErRebate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblNIErRebate\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblNIErRebate"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 44, BF twin at 19. It mirrors dblNIEeRefund at 41.
            /// </summary>
            public double dblNIErRefund {
                get {
                    try {
                        return ((double)(this["dblNIErRefund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblNIErRefund\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblNIErRefund"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 45, BF twin at 20, the last unprefixed column before dblNIHolAmt.
            /// </summary>
            public double dblNIGrs {
                get {
                    try {
                        return ((double)(this["dblNIGrs"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblNIGrs\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblNIGrs"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 46, the one double with no BF twin, so code that walks BF and unprefixed
            /// columns in pairs has to skip it.
            /// </summary>
            public double dblNIHolAmt {
                get {
                    try {
                        return ((double)(this["dblNIHolAmt"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblNIHolAmt\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblNIHolAmt"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 47, BF twin at 21. Changing other columns of the row leaves this stored
            /// value as it was.
            /// </summary>
            public double dblNITotal {
                get {
                    try {
                        return ((double)(this["dblNITotal"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblNITotal\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblNITotal"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 48. Its BF twin at 22 is spelled dblBFPritToSecTEarn, so building the BF
            /// name by adding the prefix gives dblBFPriTToSecTEarn, a different string.
            /// </summary>
            public double dblPriTToSecTEarn {
                get {
                    try {
                        return ((double)(this["dblPriTToSecTEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblPriTToSecTEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblPriTToSecTEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 49, BF twin at 23. Before assignment, reading it on a row from
            /// NewvwPortalPayNIRow raises StrongTypingException naming this column and
            /// vwPortalPayNI.
            /// </summary>
            public double dblPriTToUAPEarn {
                get {
                    try {
                        return ((double)(this["dblPriTToUAPEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblPriTToUAPEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblPriTToUAPEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 50, BF twin at 24. Its name reverses that of dblPriTToSecTEarn at 48, and
            /// the two hold separate values.
            /// </summary>
            public double dblSecTToPriTEarn {
                get {
                    try {
                        return ((double)(this["dblSecTToPriTEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblSecTToPriTEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblSecTToPriTEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 51, BF twin at 25. row[51] reads the same boxed value without the typed cast
            /// and returns DBNull instead of throwing.
            /// </summary>
            public double dblSecTToUAPEarn {
                get {
                    try {
                        return ((double)(this["dblSecTToUAPEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblSecTToUAPEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblSecTToUAPEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 52, BF twin at 26. It has no Earn suffix and uses UAP2 where dblUP2LELEarn
            /// below uses UP2.
            /// </summary>
            public double dblUAP2UEL {
                get {
                    try {
                        return ((double)(this["dblUAP2UEL"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblUAP2UEL\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblUAP2UEL"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 53, the last double column, with its BF twin at 27 (27 + 26).
            /// </summary>
            public double dblUP2LELEarn {
                get {
                    try {
                        return ((double)(this["dblUP2LELEarn"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblUP2LELEarn\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["dblUP2LELEarn"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 54, an int column placed after the doubles. No relation is set on it, so any
            /// int is accepted and nothing checks it against a pay row.
            /// </summary>
            public int lngFKPay {
                get {
                    try {
                        // Because the column is typed int, only DBNull makes this unbox throw.
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 55. An unset code throws instead of returning null or an empty string, so
            /// call IsNull("strNICode") where a missing code is expected.
            /// </summary>
            public string strNICode {
                get {
                    try {
                        return ((string)(this["strNICode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNICode\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["strNICode"] = value;
                }
            }
            
            /// <summary>
            /// Ordinal 56, the last column. The getter's cast to string fails only for DBNull, and
            /// any string that was stored reads back as written.
            /// </summary>
            public string strNIRefundNICode {
                get {
                    try {
                        return ((string)(this["strNIRefundNICode"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strNIRefundNICode\' in table \'vwPortalPayNI\' is DBNull.", e);
                    }
                }
                set {
                    this["strNIRefundNICode"] = value;
                }
            }
        }
    }
}
