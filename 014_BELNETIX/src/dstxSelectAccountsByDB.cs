/*
 * Holds a typed table of two int columns whose rows are read and written through typed properties
 * instead of by column name. The table's constructor defines the columns, and DataTable calls back
 * into NewRowFromBuilder for every row it creates, so each row is a spxSelectAccountsByDBRow.
 * Reading a property whose cell holds DBNull turns the cast failure into a StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxSelectAccountsByDB : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectAccountsByDBDataTable : global::System.Data.TypedTableBase<spxSelectAccountsByDBRow> {
            
            /// <summary>
            /// Columns are added in this order, so lngenmAccountType is index 0 and lngPKAccount
            /// index 1; neither gets a default, so a new row holds DBNull in both until they are
            /// set.
            /// </summary>
            public spxSelectAccountsByDBDataTable() {
                this.TableName = "spxSelectAccountsByDB";
                this.Columns.Add("lngenmAccountType", typeof(int));
                this.Columns.Add("lngPKAccount", typeof(int));
            }
            
            /// <summary>
            /// Counts every entry in Rows, including rows marked Deleted that AcceptChanges has not
            /// yet removed.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// An index outside 0 to Count - 1 throws from Rows before the cast is reached.
            /// </summary>
            public spxSelectAccountsByDBRow this[int index] {
                get {
                    return ((spxSelectAccountsByDBRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row comes back detached: it joins the table only when passed to Rows.Add, and
            /// both properties throw on read until assigned.
            /// </summary>
            public spxSelectAccountsByDBRow NewspxSelectAccountsByDBRow() {
                return ((spxSelectAccountsByDBRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Because the table builds its rows here, the casts in the indexer and in
            /// NewspxSelectAccountsByDBRow always find this row type.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectAccountsByDBRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectAccountsByDBRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectAccountsByDBRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so code outside the assembly gets rows only through the table, which
            /// supplies the builder.
            /// </summary>
            internal spxSelectAccountsByDBRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngenmAccountType {
                get {
                    try {
                        // Unboxing to int works only on a boxed int; DBNull in the cell throws
                        // InvalidCastException here.
                        return ((int)(this["lngenmAccountType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The original cast error is kept as the inner exception.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmAccountType\' in table \'spxSelectAccountsByDB\' is DBNull.", e);
                    }
                }
                // Assigning a value replaces DBNull, after which the getter no longer throws for
                // this cell.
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
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKAccount\' in table \'spxSelectAccountsByDB\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKAccount"] = value;
                }
            }
        }
    }
}
