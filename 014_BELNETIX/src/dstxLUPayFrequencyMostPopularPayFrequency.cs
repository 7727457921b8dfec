/*
 * Defines a typed table with the same two columns and types as vwLUPayFrequencyKeyFields but its
 * own table name, which also appears in every getter's error message. The constructor fixes the
 * name and columns, and NewRowFromBuilder makes each created row a
 * spxSelectLUPayFrequencyMostPopularPayFrequencyRow. The row properties cast cell values to int or
 * string and turn a DBNull cell into StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxLUPayFrequencyMostPopularPayFrequency : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable : global::System.Data.TypedTableBase<spxSelectLUPayFrequencyMostPopularPayFrequencyRow> {
            
            /// <summary>
            /// The column names here must match the strings the row properties use, because those
            /// properties look cells up by name; a mismatch makes the row indexer throw
            /// ArgumentException.
            /// </summary>
            public spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable() {
                this.TableName = "spxSelectLUPayFrequencyMostPopularPayFrequency";
                this.Columns.Add("lngPKLUPayFrequency", typeof(int));
                this.Columns.Add("strPayFrequency", typeof(string));
            }
            
            /// <summary>
            /// For an empty table this is 0, and this[0] then throws.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public spxSelectLUPayFrequencyMostPopularPayFrequencyRow this[int index] {
                get {
                    return ((spxSelectLUPayFrequencyMostPopularPayFrequencyRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Returns a detached row with both cells DBNull; set them, then call Rows.Add so the
            /// row becomes part of the table and of Count.
            /// </summary>
            public spxSelectLUPayFrequencyMostPopularPayFrequencyRow NewspxSelectLUPayFrequencyMostPopularPayFrequencyRow() {
                return ((spxSelectLUPayFrequencyMostPopularPayFrequencyRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectLUPayFrequencyMostPopularPayFrequencyRow(builder);
            }
            
            /// <summary>
            /// Lets DataTable create row arrays of this class, so arrays it produces, for example
            /// from Select, hold typed rows.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectLUPayFrequencyMostPopularPayFrequencyRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class spxSelectLUPayFrequencyMostPopularPayFrequencyRow : global::System.Data.DataRow {
            
            internal spxSelectLUPayFrequencyMostPopularPayFrequencyRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLUPayFrequency {
                get {
                    try {
                        // Example: if a row's lngPKLUPayFrequency cell is DBNull, this cast throws
                        // InvalidCastException, and the catch rethrows a StrongTypingException
                        // with the message below and that exception as InnerException.
                        return ((int)(this["lngPKLUPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKLUPayFrequency\' in table \'spxSelectLUPayFrequencyMostPopularPayFrequency\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKLUPayFrequency"] = value;
                }
            }
            
            public string strPayFrequency {
                get {
                    try {
                        return ((string)(this["strPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPayFrequency\' in table \'spxSelectLUPayFrequencyMostPopularPayFrequency\' is DBNull.", e);
                    }
                }
                set {
                    this["strPayFrequency"] = value;
                }
            }
        }
    }
}
