/*
 * Defines a typed table and row for tblPortalPayAdditionDeduction, seven identifier columns: five
 * Int64 and two Int32. Rows come from NewtblPortalPayAdditionDeductionRow, which reaches the
 * overridden NewRowFromBuilder through the base NewRow, and the indexer casts stored rows back to
 * the typed class. Each row property reads or writes one column by a name string that must match
 * the constructor exactly. A DBNull read becomes a StrongTypingException that names the column and
 * table.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalPayAdditionDeduction : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalPayAdditionDeductionDataTable : global::System.Data.TypedTableBase<tblPortalPayAdditionDeductionRow> {
            
            /// <summary>
            /// ItemArray follows this order: 0 is lngWPKPortalPayAdditionDeduction, 1 is
            /// lngWFKPortalPay, and so on through 6, lngFKAdditionDeduction. No default value, key
            /// or uniqueness is declared, so new rows start as DBNull and two rows may carry
            /// identical values.
            /// </summary>
            public tblPortalPayAdditionDeductionDataTable() {
                this.TableName = "tblPortalPayAdditionDeduction";
                this.Columns.Add("lngWPKPortalPayAdditionDeduction", typeof(long));
                this.Columns.Add("lngWFKPortalPay", typeof(long));
                this.Columns.Add("lngWFKPortalAdditionDeduction", typeof(long));
                this.Columns.Add("lngWFKPortalDepartment", typeof(long));
                this.Columns.Add("lngWFKPortalRegistration", typeof(long));
                this.Columns.Add("lngFKPay", typeof(int));
                this.Columns.Add("lngFKAdditionDeduction", typeof(int));
            }
            
            /// <summary>
            /// Returns Rows.Count, which still includes rows marked Deleted until their changes are
            /// accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The index range is 0 to Count-1; outside it, the base collection throws before the
            /// cast.
            /// </summary>
            public tblPortalPayAdditionDeductionRow this[int index] {
                get {
                    return ((tblPortalPayAdditionDeductionRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// NewRow builds the row through NewRowFromBuilder, so this cast holds. The row stays
            /// detached until it is added to Rows.
            /// </summary>
            public tblPortalPayAdditionDeductionRow NewtblPortalPayAdditionDeductionRow() {
                return ((tblPortalPayAdditionDeductionRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Base-table hook that decides the class of every row this table creates.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalPayAdditionDeductionRow(builder);
            }
            
            /// <summary>
            /// Lets the base table create arrays of this row type.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalPayAdditionDeductionRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalPayAdditionDeductionRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so rows are created only through the table.
            /// </summary>
            internal tblPortalPayAdditionDeductionRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// DBNull here throws StrongTypingException, so test the row with IsNull before reading
            /// a key that may be unset.
            /// </summary>
            public long lngWPKPortalPayAdditionDeduction {
                get {
                    try {
                        return ((long)(this["lngWPKPortalPayAdditionDeduction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPortalPayAdditionDeduction\' in table \'tblPortalPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKPortalPayAdditionDeduction"] = value;
                }
            }
            
            /// <summary>
            /// Int64 column; the typed setter passes a long that matches the column's type.
            /// </summary>
            public long lngWFKPortalPay {
                get {
                    try {
                        return ((long)(this["lngWFKPortalPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalPay\' in table \'tblPortalPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalPay"] = value;
                }
            }
            
            /// <summary>
            /// Same Int64 type as lngWPKPortalPayAdditionDeduction, but nothing here checks that a
            /// row with that value exists anywhere.
            /// </summary>
            public long lngWFKPortalAdditionDeduction {
                get {
                    try {
                        return ((long)(this["lngWFKPortalAdditionDeduction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalAdditionDeduction\' in table \'tblPortalPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalAdditionDeduction"] = value;
                }
            }
            
            /// <summary>
            /// Changing this on a row already in the table moves an Unchanged row to Modified.
            /// </summary>
            public long lngWFKPortalDepartment {
                get {
                    try {
                        return ((long)(this["lngWFKPortalDepartment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalDepartment\' in table \'tblPortalPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalDepartment"] = value;
                }
            }
            
            /// <summary>
            /// Uses the same column name and Int64 type as the other Portal tables in these
            /// datasets, but each table stores its value independently.
            /// </summary>
            public long lngWFKPortalRegistration {
                get {
                    try {
                        return ((long)(this["lngWFKPortalRegistration"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalRegistration\' in table \'tblPortalPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalRegistration"] = value;
                }
            }
            
            /// <summary>
            /// Int32, unlike the Int64 lngWFKPortalPay beside it.
            /// </summary>
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPortalPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
            
            /// <summary>
            /// Last column in the table. Its getter throws StrongTypingException on a fresh row
            /// until a value is set.
            /// </summary>
            public int lngFKAdditionDeduction {
                get {
                    try {
                        return ((int)(this["lngFKAdditionDeduction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKAdditionDeduction\' in table \'tblPortalPayAdditionDeduction\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKAdditionDeduction"] = value;
                }
            }
        }
    }
}
