/*
 * Defines an in-memory table named vwSectionKeyFields with an integer lngPKSection column and a
 * string strSectionName column, plus a row class with typed properties for both. Rows are created
 * through NewvwSectionKeyFieldsRow, which goes through the base NewRow to the overridden
 * NewRowFromBuilder, and are counted only after being added to Rows.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxSectionKeyFields : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwSectionKeyFieldsDataTable : global::System.Data.TypedTableBase<vwSectionKeyFieldsRow> {
            
            /// <summary>
            /// Columns are added in this order, giving lngPKSection ordinal 0 and strSectionName
            /// ordinal 1; both allow DBNull by default.
            /// </summary>
            public vwSectionKeyFieldsDataTable() {
                this.TableName = "vwSectionKeyFields";
                this.Columns.Add("lngPKSection", typeof(int));
                this.Columns.Add("strSectionName", typeof(string));
            }
            
            /// <summary>
            /// Counts only attached rows: a row built but never passed to Rows.Add leaves this
            /// unchanged.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// An index outside 0 to Count - 1 throws from the Rows collection instead of returning
            /// null.
            /// </summary>
            public vwSectionKeyFieldsRow this[int index] {
                get {
                    return ((vwSectionKeyFieldsRow)(this.Rows[index]));
                }
            }
            
            public vwSectionKeyFieldsRow NewvwSectionKeyFieldsRow() {
                return ((vwSectionKeyFieldsRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Needed so that the base NewRow yields the typed row class; otherwise the cast in
            /// NewvwSectionKeyFieldsRow would fail.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwSectionKeyFieldsRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwSectionKeyFieldsRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwSectionKeyFieldsRow : global::System.Data.DataRow {
            
            internal vwSectionKeyFieldsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKSection {
                get {
                    try {
                        // A DBNull value fails the unboxing cast, and the resulting
                        // InvalidCastException is rethrown as StrongTypingException with the cast
                        // error as the inner exception.
                        return ((int)(this["lngPKSection"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKSection\' in table \'vwSectionKeyFields\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKSection"] = value;
                }
            }
            
            public string strSectionName {
                get {
                    try {
                        // The string cast also fails on DBNull, so an unset section name is
                        // reported as StrongTypingException rather than read as null.
                        return ((string)(this["strSectionName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strSectionName\' in table \'vwSectionKeyFields\' is DBNull.", e);
                    }
                }
                set {
                    this["strSectionName"] = value;
                }
            }
        }
    }
}
