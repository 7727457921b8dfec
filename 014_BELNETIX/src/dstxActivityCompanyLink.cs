/*
 * Represents activity rows joined to a company name in a typed table of three columns:
 * lngPKActivity, lngFKCompany and strCompanyName. Every row is made by NewRowFromBuilder, so the
 * indexer and NewvwActivityWithCompanyNameRow can cast to vwActivityWithCompanyNameRow. Each row
 * property reads its column by name and casts it, and it turns a DBNull into a
 * StrongTypingException, so a maintainer must set each column before reading it.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxActivityCompanyLink : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwActivityWithCompanyNameDataTable : global::System.Data.TypedTableBase<vwActivityWithCompanyNameRow> {
            
            /// <summary>
            /// Columns allow DBNull by default, so a row from NewvwActivityWithCompanyNameRow
            /// starts with DBNull in lngPKActivity, lngFKCompany and strCompanyName.
            /// </summary>
            public vwActivityWithCompanyNameDataTable() {
                this.TableName = "vwActivityWithCompanyName";
                this.Columns.Add("lngPKActivity", typeof(int));
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("strCompanyName", typeof(string));
            }
            
            /// <summary>
            /// Includes rows marked deleted until AcceptChanges runs, so it can exceed the number
            /// of live rows.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Indexes outside 0 to Count - 1 throw from Rows before the cast is reached.
            /// </summary>
            public vwActivityWithCompanyNameRow this[int index] {
                get {
                    return ((vwActivityWithCompanyNameRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The new row is not yet part of Rows; add it there before expecting Count or the
            /// indexer to see it.
            /// </summary>
            public vwActivityWithCompanyNameRow NewvwActivityWithCompanyNameRow() {
                return ((vwActivityWithCompanyNameRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Overriding this makes every row the table builds, including rows added by a fill, a
            /// vwActivityWithCompanyNameRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwActivityWithCompanyNameRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwActivityWithCompanyNameRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwActivityWithCompanyNameRow : global::System.Data.DataRow {
            
            internal vwActivityWithCompanyNameRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKActivity {
                get {
                    try {
                        // For example, a row whose lngPKActivity was never set holds DBNull, the
                        // int cast fails, and the caller gets a StrongTypingException that names
                        // lngPKActivity and vwActivityWithCompanyName.
                        return ((int)(this["lngPKActivity"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKActivity\' in table \'vwActivityWithCompanyName\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKActivity"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        // Returns the company key stored on the row; a DBNull here throws rather
                        // than returning 0.
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'vwActivityWithCompanyName\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public string strCompanyName {
                get {
                    try {
                        // Only DBNull fails this cast, since the column's type is string.
                        return ((string)(this["strCompanyName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strCompanyName\' in table \'vwActivityWithCompanyName\' is DBNull.", e);
                    }
                }
                set {
                    this["strCompanyName"] = value;
                }
            }
        }
    }
}
