/*
 * Defines a typed DataTable and DataRow pair for a five-column table named tblPortalLUAEO. The
 * table constructor fixes the column names and CLR types. NewtblPortalLUAEORow goes through the
 * base NewRow, which calls the overridden NewRowFromBuilder, so every row the table makes is a
 * tblPortalLUAEORow. Row properties look up columns by the same name strings the constructor uses,
 * so a mismatch only shows at run time, as an ArgumentException from the base row indexer.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalLUAEO : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalLUAEODataTable : global::System.Data.TypedTableBase<tblPortalLUAEORow> {
            
            /// <summary>
            /// Add order sets ItemArray order: index 0 is lngWPKPortalLUAEO and index 4 is
            /// strDescription. No DefaultValue, key or uniqueness is declared, so new rows start as
            /// DBNull in every column and duplicate values are accepted.
            /// </summary>
            public tblPortalLUAEODataTable() {
                this.TableName = "tblPortalLUAEO";
                this.Columns.Add("lngWPKPortalLUAEO", typeof(long));
                this.Columns.Add("blnCFDeficit", typeof(bool));
                this.Columns.Add("lngPKPortalLUAEO", typeof(int));
                this.Columns.Add("lngSortOrder", typeof(int));
                this.Columns.Add("strDescription", typeof(string));
            }
            
            /// <summary>
            /// Includes rows marked Deleted until changes are accepted; a table holding three rows
            /// gives 3.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast holds because NewRowFromBuilder only creates this row type; an index
            /// outside 0 to Count-1 throws before the cast is reached.
            /// </summary>
            public tblPortalLUAEORow this[int index] {
                get {
                    return ((tblPortalLUAEORow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row is detached, with DBNull in every column, until the caller adds it, for
            /// example with Rows.Add.
            /// </summary>
            public tblPortalLUAEORow NewtblPortalLUAEORow() {
                return ((tblPortalLUAEORow)(this.NewRow()));
            }
            
            /// <summary>
            /// The base table calls this for every row it builds, which is what makes the casts in
            /// the indexer and NewtblPortalLUAEORow valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalLUAEORow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalLUAEORow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalLUAEORow : global::System.Data.DataRow {
            
            internal tblPortalLUAEORow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Reading a DBNull column fails the unboxing cast with InvalidCastException, which the
            /// catch rethrows as StrongTypingException; every property in this class follows the
            /// same rule.
            /// </summary>
            public long lngWPKPortalLUAEO {
                get {
                    try {
                        return ((long)(this["lngWPKPortalLUAEO"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPortalLUAEO\' in table \'tblPortalLUAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKPortalLUAEO"] = value;
                }
            }
            
            public bool blnCFDeficit {
                get {
                    try {
                        return ((bool)(this["blnCFDeficit"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'blnCFDeficit\' in table \'tblPortalLUAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["blnCFDeficit"] = value;
                }
            }
            
            /// <summary>
            /// Unlike lngWPKPortalLUAEO, this column is Int32, so its getter and setter use int.
            /// </summary>
            public int lngPKPortalLUAEO {
                get {
                    try {
                        return ((int)(this["lngPKPortalLUAEO"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPortalLUAEO\' in table \'tblPortalLUAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKPortalLUAEO"] = value;
                }
            }
            
            public int lngSortOrder {
                get {
                    try {
                        return ((int)(this["lngSortOrder"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngSortOrder\' in table \'tblPortalLUAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["lngSortOrder"] = value;
                }
            }
            
            /// <summary>
            /// Casting DBNull to string also throws, so an unset description raises
            /// StrongTypingException instead of returning null.
            /// </summary>
            public string strDescription {
                get {
                    try {
                        return ((string)(this["strDescription"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strDescription\' in table \'tblPortalLUAEO\' is DBNull.", e);
                    }
                }
                set {
                    this["strDescription"] = value;
                }
            }
        }
    }
}
