/*
 * Defines a typed table and row for tblPortalPayAEO, a six-column table that holds only integer
 * identifiers: three Int64 and three Int32 columns. The constructor fixes the schema,
 * NewtblPortalPayAEORow obtains rows through the overridden NewRowFromBuilder, and the row
 * properties read and write those columns by name. Reading any column that still holds DBNull
 * throws StrongTypingException, so callers must fill each column before reading it.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalPayAEO : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalPayAEODataTable : global::System.Data.TypedTableBase<tblPortalPayAEORow> {
            
            /// <summary>
            /// Add order sets ItemArray order, so a row's ItemArray[1] is lngWFKPortalPay and
            /// ItemArray[5] is lngFKLUAEO. The first three columns are Int64 and the last three are
            /// Int32, and the typed properties below match those types one for one.
            /// </summary>
            public tblPortalPayAEODataTable() {
                this.TableName = "tblPortalPayAEO";
                this.Columns.Add("lngWPKPortalPayAEO", typeof(long));
                this.Columns.Add("lngWFKPortalPay", typeof(long));
                this.Columns.Add("lngWFKPortalRegistration", typeof(long));
                this.Columns.Add("lngFKPay", typeof(int));
                this.Columns.Add("lngFKEmployeeAEO", typeof(int));
                this.Columns.Add("lngFKLUAEO", typeof(int));
            }
            
            /// <summary>
            /// Counts the rows still in Rows, including Deleted ones whose changes have not been
            /// accepted.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Throws for an index outside 0 to Count-1; the cast is valid for rows this table
            /// built.
            /// </summary>
            public tblPortalPayAEORow this[int index] {
                get {
                    return ((tblPortalPayAEORow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// All six columns of the new row are DBNull, and the row stays detached until it is
            /// added to Rows.
            /// </summary>
            public tblPortalPayAEORow NewtblPortalPayAEORow() {
                return ((tblPortalPayAEORow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this for each row it creates, which gives every row this class.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalPayAEORow(builder);
            }
            
            /// <summary>
            /// Lets the base table build arrays typed as tblPortalPayAEORow.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalPayAEORow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalPayAEORow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so code outside this assembly cannot construct rows directly; they come
            /// through the table.
            /// </summary>
            internal tblPortalPayAEORow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Stored as Int64. Unboxing DBNull throws InvalidCastException, which is rethrown with
            /// the column and table named.
            /// </summary>
            public long lngWPKPortalPayAEO {
                get {
                    try {
                        return ((long)(this["lngWPKPortalPayAEO"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPortalPayAEO\' in table \'tblPortalPayAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKPortalPayAEO"] = value;
                }
            }
            
            /// <summary>
            /// Setting a value on a row that is already in the table moves an Unchanged row to
            /// Modified.
            /// </summary>
            public long lngWFKPortalPay {
                get {
                    try {
                        return ((long)(this["lngWFKPortalPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalPay\' in table \'tblPortalPayAEO\' is DBNull.", e);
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
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalRegistration\' in table \'tblPortalPayAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalRegistration"] = value;
                }
            }
            
            /// <summary>
            /// Int32 column, so lngFKPay holds values only within the int range, -2147483648 to
            /// 2147483647.
            /// </summary>
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPortalPayAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
            
            /// <summary>
            /// Like the other Int32 columns, reading it on an unset row throws
            /// StrongTypingException instead of returning 0.
            /// </summary>
            public int lngFKEmployeeAEO {
                get {
                    try {
                        return ((int)(this["lngFKEmployeeAEO"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKEmployeeAEO\' in table \'tblPortalPayAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKEmployeeAEO"] = value;
                }
            }
            
            /// <summary>
            /// Shares the Int32 type of lngPKPortalLUAEO in tblPortalLUAEO, but no constraint here
            /// ties the two columns together.
            /// </summary>
            public int lngFKLUAEO {
                get {
                    try {
                        return ((int)(this["lngFKLUAEO"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUAEO\' in table \'tblPortalPayAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUAEO"] = value;
                }
            }
        }
    }
}
