/*
 * Defines a typed table with two columns, an int lngPKDivision and a string strDivisionName, and a
 * row class that reads and writes them by column name. The table's row hooks make NewRow and
 * NewvwDivisionKeyFieldsRow hand out vwDivisionKeyFieldsRow objects. The row properties unbox the
 * stored values and turn a DBNull read into StrongTypingException. No key, uniqueness or null rule
 * is declared, so duplicate rows are accepted.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstDivisionKeyFields : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwDivisionKeyFieldsDataTable : global::System.Data.TypedTableBase<vwDivisionKeyFieldsRow> {
            
            /// <summary>
            /// Both columns keep AllowDBNull true and a DefaultValue of DBNull, so a new row reads
            /// as DBNull in each column until it is set.
            /// </summary>
            public vwDivisionKeyFieldsDataTable() {
                this.TableName = "vwDivisionKeyFields";
                this.Columns.Add("lngPKDivision", typeof(int));
                this.Columns.Add("strDivisionName", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwDivisionKeyFieldsRow this[int index] {
                get {
                    return ((vwDivisionKeyFieldsRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row comes back detached, so Count stays the same until the row is passed to
            /// Rows.Add.
            /// </summary>
            public vwDivisionKeyFieldsRow NewvwDivisionKeyFieldsRow() {
                return ((vwDivisionKeyFieldsRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwDivisionKeyFieldsRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(vwDivisionKeyFieldsRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwDivisionKeyFieldsRow : global::System.Data.DataRow {
            
            internal vwDivisionKeyFieldsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// This column is not auto-incremented and not a key, unlike the key columns of the
            /// other tables here, so two rows may carry the same value.
            /// </summary>
            public int lngPKDivision {
                get {
                    try {
                        return ((int)(this["lngPKDivision"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKDivision\' in table \'vwDivisionKeyFields\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKDivision"] = value;
                }
            }
            
            /// <summary>
            /// An empty string is a stored value and reads back as "". Only DBNull reaches the
            /// catch below.
            /// </summary>
            public string strDivisionName {
                get {
                    try {
                        return ((string)(this["strDivisionName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strDivisionName\' in table \'vwDivisionKeyFields\' is DBNull.", e);
                    }
                }
                set {
                    this["strDivisionName"] = value;
                }
            }
        }
    }
}
