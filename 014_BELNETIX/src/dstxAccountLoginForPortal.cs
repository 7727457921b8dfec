/*
 * Carries portal login rows in a typed table of three columns, lngPKAccount, strUsername and
 * strPassword. NewRowFromBuilder is the single place rows are built, so rows made by
 * NewspxSelectAccountLoginForPortalRow and rows added by a fill are all
 * spxSelectAccountLoginForPortalRow. Reads go through the int indexer and then through the row
 * properties, each of which casts the column value and reports a DBNull as StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxAccountLoginForPortal : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectAccountLoginForPortalDataTable : global::System.Data.TypedTableBase<spxSelectAccountLoginForPortalRow> {
            
            /// <summary>
            /// The table name and the column names here are the keys the row properties use;
            /// renaming a column here without changing them makes those properties fail at run
            /// time.
            /// </summary>
            public spxSelectAccountLoginForPortalDataTable() {
                this.TableName = "spxSelectAccountLoginForPortal";
                this.Columns.Add("lngPKAccount", typeof(int));
                this.Columns.Add("strUsername", typeof(string));
                this.Columns.Add("strPassword", typeof(string));
            }
            
            /// <summary>
            /// Reads Rows.Count, which includes rows marked deleted until AcceptChanges is called,
            /// and is 0 for an empty table.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Throws for an index below 0 or at or above Count. The cast is sound because every
            /// row is built by NewRowFromBuilder.
            /// </summary>
            public spxSelectAccountLoginForPortalRow this[int index] {
                get {
                    return ((spxSelectAccountLoginForPortalRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// NewRow builds the row through NewRowFromBuilder; the row stays detached until it is
            /// added to Rows.
            /// </summary>
            public spxSelectAccountLoginForPortalRow NewspxSelectAccountLoginForPortalRow() {
                return ((spxSelectAccountLoginForPortalRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectAccountLoginForPortalRow(builder);
            }
            
            /// <summary>
            /// Gives the base table the row class to use when it makes typed row arrays.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectAccountLoginForPortalRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectAccountLoginForPortalRow : global::System.Data.DataRow {
            
            internal spxSelectAccountLoginForPortalRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKAccount {
                get {
                    try {
                        // A DBNull in lngPKAccount makes the unboxing cast throw
                        // InvalidCastException, which the catch wraps so the message names both
                        // the column and the table.
                        return ((int)(this["lngPKAccount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKAccount\' in table \'spxSelectAccountLoginForPortal\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKAccount"] = value;
                }
            }
            
            public string strUsername {
                get {
                    try {
                        return ((string)(this["strUsername"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strUsername\' in table \'spxSelectAccountLoginForPortal\' is DBNull.", e);
                    }
                }
                set {
                    this["strUsername"] = value;
                }
            }
            
            public string strPassword {
                get {
                    try {
                        // Reads of strPassword throw for a DBNull, as the other two properties do,
                        // so callers must set the column before reading it.
                        return ((string)(this["strPassword"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPassword\' in table \'spxSelectAccountLoginForPortal\' is DBNull.", e);
                    }
                }
                set {
                    this["strPassword"] = value;
                }
            }
        }
    }
}
