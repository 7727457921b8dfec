/*
 * Holds price list band rows in an in-memory table named
 * spxSelectPriceListBandsForDisplayByPriceList, with columns strBandName, lngFrom, strTo and
 * dblValue, and a row class exposing each as a typed property. Besides the row accessors, the
 * table offers a property per column that returns the DataColumn object itself, for calls that
 * take a column rather than a value. New rows are built by the base NewRow, which the table routes
 * to NewRowFromBuilder, and a row counts only once added to Rows.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxPriceListBandsForDisplayByPriceList : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectPriceListBandsForDisplayByPriceListDataTable : global::System.Data.TypedTableBase<spxSelectPriceListBandsForDisplayByPriceListRow> {
            
            /// <summary>
            /// Ordinals follow this order: strBandName 0, lngFrom 1, strTo 2, dblValue 3. strTo is
            /// typed as string while lngFrom is an int, so strTo can hold text that is not a
            /// number, and comparing the two needs a conversion.
            /// </summary>
            public spxSelectPriceListBandsForDisplayByPriceListDataTable() {
                this.TableName = "spxSelectPriceListBandsForDisplayByPriceList";
                this.Columns.Add("strBandName", typeof(string));
                this.Columns.Add("lngFrom", typeof(int));
                this.Columns.Add("strTo", typeof(string));
                this.Columns.Add("dblValue", typeof(double));
            }
            
            /// <summary>
            /// Each column property looks the column up by name on every call, and the name-keyed
            /// Columns indexer returns null instead of throwing if no column of that name exists.
            /// </summary>
            public global::System.Data.DataColumn strBandNameColumn {
                get {
                    return this.Columns["strBandName"];
                }
            }
            
            public global::System.Data.DataColumn lngFromColumn {
                get {
                    return this.Columns["lngFrom"];
                }
            }
            
            public global::System.Data.DataColumn strToColumn {
                get {
                    return this.Columns["strTo"];
                }
            }
            
            public global::System.Data.DataColumn dblValueColumn {
                get {
                    return this.Columns["dblValue"];
                }
            }
            
            /// <summary>
            /// Reflects Rows.Count only, so a row from
            /// NewspxSelectPriceListBandsForDisplayByPriceListRow is not counted until it is added.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// The cast holds because NewRowFromBuilder makes every row of this table the typed row
            /// class; an out-of-range index throws.
            /// </summary>
            public spxSelectPriceListBandsForDisplayByPriceListRow this[int index] {
                get {
                    return ((spxSelectPriceListBandsForDisplayByPriceListRow)(this.Rows[index]));
                }
            }
            
            public spxSelectPriceListBandsForDisplayByPriceListRow NewspxSelectPriceListBandsForDisplayByPriceListRow() {
                return ((spxSelectPriceListBandsForDisplayByPriceListRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Called by the base NewRow; without this override rows would be plain DataRow objects
            /// and the cast in NewspxSelectPriceListBandsForDisplayByPriceListRow would fail.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectPriceListBandsForDisplayByPriceListRow(builder);
            }
            
            /// <summary>
            /// Lets the base table create arrays of the typed row class when it returns several
            /// rows.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectPriceListBandsForDisplayByPriceListRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectPriceListBandsForDisplayByPriceListRow : global::System.Data.DataRow {
            
            internal spxSelectPriceListBandsForDisplayByPriceListRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public string strBandName {
                get {
                    // A DBNull value makes the string cast throw InvalidCastException, so an empty
                    // column shows up as StrongTypingException and never as a null string.
                    try {
                        return ((string)(this["strBandName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strBandName\' in table \'spxSelectPriceListBandsForDisplayByPriceList\' is DBNull.", e);
                    }
                }
                set {
                    this["strBandName"] = value;
                }
            }
            
            public int lngFrom {
                get {
                    // The value is unboxed straight to int; DBNull is reported as
                    // StrongTypingException, so a band with no lower bound cannot be read through
                    // this property.
                    try {
                        return ((int)(this["lngFrom"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFrom\' in table \'spxSelectPriceListBandsForDisplayByPriceList\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFrom"] = value;
                }
            }
            
            public string strTo {
                get {
                    try {
                        return ((string)(this["strTo"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strTo\' in table \'spxSelectPriceListBandsForDisplayByPriceList\' is DBNull.", e);
                    }
                }
                set {
                    this["strTo"] = value;
                }
            }
            
            public double dblValue {
                get {
                    try {
                        // The column is typed double, so a value such as 12.5 keeps its fraction;
                        // DBNull throws StrongTypingException like the other getters.
                        return ((double)(this["dblValue"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'dblValue\' in table \'spxSelectPriceListBandsForDisplayByPriceList\' is DBNull.", e);
                    }
                }
                // Writing through the row indexer raises the table's column change events, and a
                // row already in the table with state Unchanged becomes Modified.
                set {
                    this["dblValue"] = value;
                }
            }
        }
    }
}
