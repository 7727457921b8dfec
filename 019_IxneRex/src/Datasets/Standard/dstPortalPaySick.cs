/*
 * Defines a typed DataTable for tblPortalPaySick and its row class, with four columns: three long
 * and one int. The table builds its schema in the constructor and routes row creation through
 * NewRowFromBuilder so that its typed casts hold. Each row property reads or writes one column by
 * name, and reading a column that is still DBNull throws StrongTypingException.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalPaySick : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalPaySickDataTable : global::System.Data.TypedTableBase<tblPortalPaySickRow> {
            
            /// <summary>
            /// Ordinals follow the order of the Add calls, 0 to 3, and lngFKPay comes last here,
            /// unlike in the other tables. No defaults, key or constraints are set.
            /// </summary>
            public tblPortalPaySickDataTable() {
                this.TableName = "tblPortalPaySick";
                this.Columns.Add("lngWPKPortalPaySick", typeof(long));
                this.Columns.Add("lngWFKPortalPay", typeof(long));
                this.Columns.Add("lngWFKPortalRegistration", typeof(long));
                // lngFKPay is int while the other three columns are long.
                this.Columns.Add("lngFKPay", typeof(int));
            }
            
            /// <summary>
            /// Rows.Count, which includes Deleted rows until AcceptChanges runs.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Valid indexes are 0 to Count - 1, for example only 0 when Count is 1.
            /// </summary>
            public tblPortalPaySickRow this[int index] {
                get {
                    return ((tblPortalPaySickRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row with all four columns at DBNull.
            /// </summary>
            public tblPortalPaySickRow NewtblPortalPaySickRow() {
                return ((tblPortalPaySickRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Creating every row here keeps the typed casts in the indexer and the row factory
            /// valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalPaySickRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalPaySickRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalPaySickRow : global::System.Data.DataRow {
            
            internal tblPortalPaySickRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// An unset column yields DBNull.Value, the long unbox throws, and the catch rethrows
            /// the failure as StrongTypingException.
            /// </summary>
            public long lngWPKPortalPaySick {
                get {
                    try {
                        return ((long)(this["lngWPKPortalPaySick"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPortalPaySick\' in table \'tblPortalPaySick\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKPortalPaySick"] = value;
                }
            }
            
            public long lngWFKPortalPay {
                get {
                    try {
                        return ((long)(this["lngWFKPortalPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalPay\' in table \'tblPortalPaySick\' is DBNull.", e);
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
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalRegistration\' in table \'tblPortalPaySick\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalRegistration"] = value;
                }
            }
            
            /// <summary>
            /// Unboxes to int to match the int column; reading it as long through the untyped
            /// indexer would fail the unbox.
            /// </summary>
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPortalPaySick\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
        }
    }
}
