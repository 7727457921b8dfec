/*
 * Holds account login rows for a company in a typed table with three columns, lngPKAccount,
 * strUsername and strPassword, nested inside the dataset class. Every row the table creates comes
 * from NewRowFromBuilder, whether made through NewspxSelectAccountLoginByAccountTypeForCompanyRow
 * or by a fill, so each row in Rows is the typed row class. Callers then read through the int
 * indexer and the typed properties, which cast the stored value and turn a DBNull into a
 * StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxAccountLoginByAccountTypeForCompany : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectAccountLoginByAccountTypeForCompanyDataTable : global::System.Data.TypedTableBase<spxSelectAccountLoginByAccountTypeForCompanyRow> {
            
            /// <summary>
            /// The order of these Add calls fixes the column ordinals: lngPKAccount is 0,
            /// strUsername is 1 and strPassword is 2. Each column allows DBNull, so a fresh row
            /// holds DBNull in all three until they are set.
            /// </summary>
            public spxSelectAccountLoginByAccountTypeForCompanyDataTable() {
                this.TableName = "spxSelectAccountLoginByAccountTypeForCompany";
                this.Columns.Add("lngPKAccount", typeof(int));
                this.Columns.Add("strUsername", typeof(string));
                this.Columns.Add("strPassword", typeof(string));
            }
            
            /// <summary>
            /// Counts every entry in Rows, including rows marked deleted that AcceptChanges has not
            /// yet removed; an empty table gives 0.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Valid indexes run from 0 to Count - 1, and any other index throws from Rows. The
            /// cast cannot fail, because NewRowFromBuilder builds every row in this table as this
            /// type.
            /// </summary>
            public spxSelectAccountLoginByAccountTypeForCompanyRow this[int index] {
                get {
                    return ((spxSelectAccountLoginByAccountTypeForCompanyRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row returned is detached: it carries this table's schema but is not in Rows, and
            /// Count does not include it until it is added.
            /// </summary>
            public spxSelectAccountLoginByAccountTypeForCompanyRow NewspxSelectAccountLoginByAccountTypeForCompanyRow() {
                return ((spxSelectAccountLoginByAccountTypeForCompanyRow)(this.NewRow()));
            }
            
            /// <summary>
            /// DataTable.NewRow calls this hook to build each row, which is why the casts in the
            /// indexer and in the row factory above hold.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectAccountLoginByAccountTypeForCompanyRow(builder);
            }
            
            /// <summary>
            /// Tells the base table which class its rows are, so typed row arrays and the typed
            /// enumeration from TypedTableBase match NewRowFromBuilder.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectAccountLoginByAccountTypeForCompanyRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectAccountLoginByAccountTypeForCompanyRow : global::System.Data.DataRow {
            
            internal spxSelectAccountLoginByAccountTypeForCompanyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKAccount {
                get {
                    try {
                        // Because the column is typed int, the only stored value that fails this
                        // cast is DBNull; the catch rethrows it as StrongTypingException with the
                        // cast error as the inner exception.
                        return ((int)(this["lngPKAccount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKAccount\' in table \'spxSelectAccountLoginByAccountTypeForCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKAccount"] = value;
                }
            }
            
            public string strUsername {
                get {
                    try {
                        // A row whose strUsername was never set holds DBNull, so this read throws
                        // instead of returning null.
                        return ((string)(this["strUsername"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strUsername\' in table \'spxSelectAccountLoginByAccountTypeForCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strUsername"] = value;
                }
            }
            
            public string strPassword {
                get {
                    try {
                        return ((string)(this["strPassword"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPassword\' in table \'spxSelectAccountLoginByAccountTypeForCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["strPassword"] = value;
                }
            }
        }
    }
}
