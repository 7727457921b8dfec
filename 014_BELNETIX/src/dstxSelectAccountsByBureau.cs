/*
 * Defines an in-memory table named spxSelectAccountsByBureau with two integer columns,
 * lngenmAccountType and lngPKAccount, and a row class that reads and writes them as typed
 * properties. Rows are created by NewspxSelectAccountsByBureauRow through the base NewRow and the
 * overridden NewRowFromBuilder, and are counted only once added to Rows.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxSelectAccountsByBureau : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectAccountsByBureauDataTable : global::System.Data.TypedTableBase<spxSelectAccountsByBureauRow> {
            
            /// <summary>
            /// lngenmAccountType is added first and gets ordinal 0, lngPKAccount ordinal 1; both
            /// are plain ints and allow DBNull by default.
            /// </summary>
            public spxSelectAccountsByBureauDataTable() {
                this.TableName = "spxSelectAccountsByBureau";
                this.Columns.Add("lngenmAccountType", typeof(int));
                this.Columns.Add("lngPKAccount", typeof(int));
            }
            
            /// <summary>
            /// Mirrors Rows.Count, so detached rows from NewspxSelectAccountsByBureauRow are not
            /// included.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// An out-of-range index throws from the Rows collection; the cast holds because every
            /// row this table creates is of the typed class.
            /// </summary>
            public spxSelectAccountsByBureauRow this[int index] {
                get {
                    return ((spxSelectAccountsByBureauRow)(this.Rows[index]));
                }
            }
            
            public spxSelectAccountsByBureauRow NewspxSelectAccountsByBureauRow() {
                return ((spxSelectAccountsByBureauRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Called by the base NewRow; without it rows would be plain DataRow objects and the
            /// cast in NewspxSelectAccountsByBureauRow would fail.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectAccountsByBureauRow(builder);
            }
            
            /// <summary>
            /// Lets the base table create arrays typed as this row class when it returns several
            /// rows.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectAccountsByBureauRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectAccountsByBureauRow : global::System.Data.DataRow {
            
            internal spxSelectAccountsByBureauRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngenmAccountType {
                get {
                    // A DBNull value fails the unboxing cast with InvalidCastException, which is
                    // rethrown as StrongTypingException keeping the cast error as the inner
                    // exception.
                    try {
                        return ((int)(this["lngenmAccountType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmAccountType\' in table \'spxSelectAccountsByBureau\' is DBNull.", e);
                    }
                }
                // Writing through the row indexer marks a row that is in the table and Unchanged
                // as Modified.
                set {
                    this["lngenmAccountType"] = value;
                }
            }
            
            public int lngPKAccount {
                get {
                    try {
                        return ((int)(this["lngPKAccount"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKAccount\' in table \'spxSelectAccountsByBureau\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKAccount"] = value;
                }
            }
        }
    }
}
