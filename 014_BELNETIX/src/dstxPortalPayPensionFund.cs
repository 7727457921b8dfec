/*
 * Holds rows of the vwPortalPayPensionFund view in memory and gives typed access to them. The
 * table constructor declares nine columns by name and type. Each row property reads or writes the
 * column with exactly that name, so a renamed column must change in both places. NewRowFromBuilder
 * makes the base table create the typed row class, both for NewvwPortalPayPensionFundRow and for
 * rows added by a fill, and the indexer's cast depends on this. Reading a column that holds DBNull
 * throws StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPortalPayPensionFund : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwPortalPayPensionFundDataTable : global::System.Data.TypedTableBase<vwPortalPayPensionFundRow> {
            
            /// <summary>
            /// Columns are added in this order, so a row's ItemArray has nine entries, with
            /// lngPKPayPensionFund at index 0 and dblERContribution at index 8. No primary key or
            /// constraint is set. Rows with equal lngPKPayPensionFund values are all accepted, and
            /// Rows.Find throws MissingPrimaryKeyException.
            /// </summary>
            public vwPortalPayPensionFundDataTable() {
                this.TableName = "vwPortalPayPensionFund";
                this.Columns.Add("lngPKPayPensionFund", typeof(int));
                this.Columns.Add("lngFKAEGroup", typeof(int));
                this.Columns.Add("lngFKLUPensionSchemeType", typeof(int));
                this.Columns.Add("lngFKPay", typeof(int));
                this.Columns.Add("lngFKPaymentSource", typeof(int));
                this.Columns.Add("lngFKPensionFund", typeof(int));
                this.Columns.Add("blnSubmittedThroughAPI", typeof(bool));
                this.Columns.Add("dblEEContribution", typeof(double));
                this.Columns.Add("dblERContribution", typeof(double));
            }
            
            /// <summary>
            /// Returns Rows.Count, which includes rows marked Deleted until AcceptChanges removes
            /// them. An empty table gives 0.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The index is zero-based, and any value below 0 or at or above Count throws
            /// IndexOutOfRangeException. The cast succeeds because the rows of this table are
            /// created by NewRowFromBuilder.
            /// </summary>
            public vwPortalPayPensionFundRow this[int index] {
                get {
                    return ((vwPortalPayPensionFundRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The returned row is detached and joins the table only after Rows.Add. No column has
            /// a default value, so each typed getter on the new row throws until its column is set.
            /// </summary>
            public vwPortalPayPensionFundRow NewvwPortalPayPensionFundRow() {
                return ((vwPortalPayPensionFundRow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this whenever it creates a row, including NewRow and rows added
            /// during a fill. Returning the typed class here is what lets the casts in the indexer
            /// and NewvwPortalPayPensionFundRow succeed.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPortalPayPensionFundRow(builder);
            }
            
            /// <summary>
            /// Reports the typed row class to the base table, which uses it as the element type of
            /// the row arrays it builds.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(vwPortalPayPensionFundRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwPortalPayPensionFundRow : global::System.Data.DataRow {
            
            /// <summary>
            /// The constructor is internal, so outside code cannot call it; rows are built by the
            /// table through a DataRowBuilder.
            /// </summary>
            internal vwPortalPayPensionFundRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The getter unboxes the stored int. DBNull.Value fails that cast with
            /// InvalidCastException, which is rethrown as StrongTypingException with the original
            /// as its inner exception. Call IsNull("lngPKPayPensionFund") first when the column may
            /// be empty.
            /// </summary>
            public int lngPKPayPensionFund {
                get {
                    try {
                        return ((int)(this["lngPKPayPensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPayPensionFund\' in table \'vwPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                // The typed setter only takes an int, so it cannot store DBNull. To clear the
                // column, assign DBNull.Value through the base indexer.
                set {
                    this["lngPKPayPensionFund"] = value;
                }
            }
            
            public int lngFKAEGroup {
                get {
                    try {
                        return ((int)(this["lngFKAEGroup"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAEGroup\' in table \'vwPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKAEGroup"] = value;
                }
            }
            
            public int lngFKLUPensionSchemeType {
                get {
                    try {
                        return ((int)(this["lngFKLUPensionSchemeType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPensionSchemeType\' in table \'vwPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPensionSchemeType"] = value;
                }
            }
            
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'vwPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
            
            public int lngFKPaymentSource {
                get {
                    try {
                        return ((int)(this["lngFKPaymentSource"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPaymentSource\' in table \'vwPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPaymentSource"] = value;
                }
            }
            
            public int lngFKPensionFund {
                get {
                    try {
                        return ((int)(this["lngFKPensionFund"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPensionFund\' in table \'vwPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPensionFund"] = value;
                }
            }
            
            /// <summary>
            /// An unset flag throws here rather than reading as false.
            /// </summary>
            public bool blnSubmittedThroughAPI {
                get {
                    try {
                        return ((bool)(this["blnSubmittedThroughAPI"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnSubmittedThroughAPI\' in table \'vwPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["blnSubmittedThroughAPI"] = value;
                }
            }
            
            /// <summary>
            /// The getter returns the stored double without any scaling, so 12.5 set here reads
            /// back as 12.5. A DBNull column throws rather than reading as 0.
            /// </summary>
            public double dblEEContribution {
                get {
                    try {
                        return ((double)(this["dblEEContribution"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblEEContribution\' in table \'vwPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblEEContribution"] = value;
                }
            }
            
            public double dblERContribution {
                get {
                    try {
                        return ((double)(this["dblERContribution"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblERContribution\' in table \'vwPortalPayPensionFund\' is DBNull.", e);
                    }
                }
                set {
                    this["dblERContribution"] = value;
                }
            }
        }
    }
}
