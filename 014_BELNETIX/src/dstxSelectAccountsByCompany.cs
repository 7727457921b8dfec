/*
 * Defines an in-memory table named spxSelectAccountsByCompany with two integer columns,
 * lngenmAccountType and lngPKAccount, and a row class exposing them as typed properties.
 * NewspxSelectAccountsByCompanyRow gets its row from the base NewRow, which calls the overridden
 * NewRowFromBuilder, and the row is counted only once it is added to Rows.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxSelectAccountsByCompany : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectAccountsByCompanyDataTable : global::System.Data.TypedTableBase<spxSelectAccountsByCompanyRow> {
            
            /// <summary>
            /// Column order sets the ordinals: lngenmAccountType is 0 and lngPKAccount is 1, and
            /// both allow DBNull by default.
            /// </summary>
            public spxSelectAccountsByCompanyDataTable() {
                this.TableName = "spxSelectAccountsByCompany";
                this.Columns.Add("lngenmAccountType", typeof(int));
                this.Columns.Add("lngPKAccount", typeof(int));
            }
            
            /// <summary>
            /// Counts only rows in the Rows collection: creating a row leaves this at 0 until
            /// Rows.Add is called.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// An index outside 0 to Count - 1 throws from the Rows collection rather than
            /// returning null.
            /// </summary>
            public spxSelectAccountsByCompanyRow this[int index] {
                get {
                    return ((spxSelectAccountsByCompanyRow)(this.Rows[index]));
                }
            }
            
            public spxSelectAccountsByCompanyRow NewspxSelectAccountsByCompanyRow() {
                return ((spxSelectAccountsByCompanyRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Makes the base NewRow produce the typed row class, which the cast in
            /// NewspxSelectAccountsByCompanyRow depends on.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectAccountsByCompanyRow(builder);
            }
            
            /// <summary>
            /// Reports the row class so that row arrays created by the base table use this type.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectAccountsByCompanyRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectAccountsByCompanyRow : global::System.Data.DataRow {
            
            internal spxSelectAccountsByCompanyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngenmAccountType {
                get {
                    // A DBNull value makes the unboxing cast throw InvalidCastException, which
                    // surfaces as StrongTypingException with the original error inside.
                    try {
                        return ((int)(this["lngenmAccountType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmAccountType\' in table \'spxSelectAccountsByCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmAccountType"] = value;
                }
            }
            
            public int lngPKAccount {
                get {
                    // Reading an unset lngPKAccount throws StrongTypingException in the same way,
                    // so callers must give the column a value before reading it.
                    try {
                        return ((int)(this["lngPKAccount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKAccount\' in table \'spxSelectAccountsByCompany\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKAccount"] = value;
                }
            }
        }
    }
}
