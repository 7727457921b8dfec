/*
 * Defines a typed DataTable for tblPortalPaySPP and its row class, following the same pattern as
 * the other tables in this namespace: the constructor fixes the schema, row creation goes through
 * NewRowFromBuilder, and each row property reads or writes one column by name. The schema mixes
 * long, int, bool, double, DateTime and string columns. Any getter on a column still at DBNull
 * throws StrongTypingException, so a new row's columns must be set before they are read.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalPaySPP : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalPaySPPDataTable : global::System.Data.TypedTableBase<tblPortalPaySPPRow> {
            
            /// <summary>
            /// Adds the columns in declaration order, so ordinal 0 is lngWPKPortalPaySPP and
            /// ordinal 8 is strSPPNotDueReason. No defaults, key or constraints are set, so new
            /// rows start with DBNull everywhere and duplicate key values are accepted.
            /// </summary>
            public tblPortalPaySPPDataTable() {
                this.TableName = "tblPortalPaySPP";
                this.Columns.Add("lngWPKPortalPaySPP", typeof(long));
                this.Columns.Add("blnSPPNotDue", typeof(bool));
                this.Columns.Add("dblSPPAmount", typeof(double));
                // The DateTime columns keep the default DateTimeMode, UnspecifiedLocal. This
                // constructor applies no check that dtmSPPEndDate falls on or after
                // dtmSPPStartDate.
                this.Columns.Add("dtmSPPEndDate", typeof(global::System.DateTime));
                this.Columns.Add("dtmSPPStartDate", typeof(global::System.DateTime));
                // lngFKPay is an int column here, as in the other tables, while lngWFKPortalPay
                // and lngWFKPortalRegistration are long.
                this.Columns.Add("lngFKPay", typeof(int));
                this.Columns.Add("lngWFKPortalPay", typeof(long));
                this.Columns.Add("lngWFKPortalRegistration", typeof(long));
                this.Columns.Add("strSPPNotDueReason", typeof(string));
            }
            
            /// <summary>
            /// Counts every entry in Rows, including Deleted rows that are waiting for
            /// AcceptChanges.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast is valid because NewRowFromBuilder creates only tblPortalPaySPPRow. An
            /// index outside 0 to Count - 1 throws IndexOutOfRangeException.
            /// </summary>
            public tblPortalPaySPPRow this[int index] {
                get {
                    return ((tblPortalPaySPPRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row is detached and all DBNull; add it with Rows.Add to make it part of the
            /// table and of Count.
            /// </summary>
            public tblPortalPaySPPRow NewtblPortalPaySPPRow() {
                return ((tblPortalPaySPPRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Every row the base table creates passes through here, which keeps the typed casts in
            /// this class valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalPaySPPRow(builder);
            }
            
            /// <summary>
            /// Must name the same type that NewRowFromBuilder builds.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalPaySPPRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalPaySPPRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so rows are made only through the table, which binds
            /// each row to its schema.
            /// </summary>
            internal tblPortalPaySPPRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Reading an unset column gives DBNull.Value, and the long unbox fails. The catch
            /// turns that failure into StrongTypingException, keeping the original exception as the
            /// inner one.
            /// </summary>
            public long lngWPKPortalPaySPP {
                get {
                    try {
                        return ((long)(this["lngWPKPortalPaySPP"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPortalPaySPP\' in table \'tblPortalPaySPP\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKPortalPaySPP"] = value;
                }
            }
            
            /// <summary>
            /// blnSPPNotDue and strSPPNotDueReason are separate columns; the row does not require
            /// the reason to be set when the flag is true.
            /// </summary>
            public bool blnSPPNotDue {
                get {
                    try {
                        return ((bool)(this["blnSPPNotDue"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSPPNotDue\' in table \'tblPortalPaySPP\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSPPNotDue"] = value;
                }
            }
            
            public double dblSPPAmount {
                get {
                    try {
                        return ((double)(this["dblSPPAmount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblSPPAmount\' in table \'tblPortalPaySPP\' is DBNull.", e);
                    }
                }
                set {
                    this["dblSPPAmount"] = value;
                }
            }
            
            /// <summary>
            /// The DateTime unbox fails on DBNull just like the numeric columns, so an unset date
            /// throws instead of returning DateTime.MinValue.
            /// </summary>
            public global::System.DateTime dtmSPPEndDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmSPPEndDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmSPPEndDate\' in table \'tblPortalPaySPP\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmSPPEndDate"] = value;
                }
            }
            
            public global::System.DateTime dtmSPPStartDate {
                get {
                    try {
                        return ((global::System.DateTime)(this["dtmSPPStartDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dtmSPPStartDate\' in table \'tblPortalPaySPP\' is DBNull.", e);
                    }
                }
                set {
                    this["dtmSPPStartDate"] = value;
                }
            }
            
            /// <summary>
            /// Unboxes to int, matching the int column type; a long value must be cast down before
            /// it is assigned.
            /// </summary>
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPortalPaySPP\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
            
            public long lngWFKPortalPay {
                get {
                    try {
                        return ((long)(this["lngWFKPortalPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalPay\' in table \'tblPortalPaySPP\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalPay"] = value;
                }
            }
            
            public long lngWFKPortalRegistration {
                get {
                    try {
                        return ((long)(this["lngWFKPortalRegistration"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalRegistration\' in table \'tblPortalPaySPP\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalRegistration"] = value;
                }
            }
            
            /// <summary>
            /// A DBNull value fails the string cast as well and surfaces as StrongTypingException,
            /// while a stored null is returned as null.
            /// </summary>
            public string strSPPNotDueReason {
                get {
                    try {
                        return ((string)(this["strSPPNotDueReason"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSPPNotDueReason\' in table \'tblPortalPaySPP\' is DBNull.", e);
                    }
                }
                set {
                    this["strSPPNotDueReason"] = value;
                }
            }
        }
    }
}
