/*
 * Provides a typed table with an int key column and a string name column, plus a row class whose
 * properties read and write those cells by name. The table's NewRowFromBuilder override decides
 * the class of every row it creates, so the casts in the indexer and in
 * NewvwLUActivityTypeKeyFieldsRow hold. A DBNull cell makes a getter throw StrongTypingException
 * rather than return a default value.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxLUActivityTypeKeyFields : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwLUActivityTypeKeyFieldsDataTable : global::System.Data.TypedTableBase<vwLUActivityTypeKeyFieldsRow> {
            
            public vwLUActivityTypeKeyFieldsDataTable() {
                this.TableName = "vwLUActivityTypeKeyFields";
                // Both columns accept DBNull, so a new row starts with both cells empty until they
                // are assigned, and reading either before then throws.
                this.Columns.Add("lngPKLUActivityType", typeof(int));
                this.Columns.Add("strActivityTypeName", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public vwLUActivityTypeKeyFieldsRow this[int index] {
                get {
                    return ((vwLUActivityTypeKeyFieldsRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// Calls NewRow, which builds the row through NewRowFromBuilder below; the row stays
            /// detached until it is passed to Rows.Add.
            /// </summary>
            public vwLUActivityTypeKeyFieldsRow NewvwLUActivityTypeKeyFieldsRow() {
                return ((vwLUActivityTypeKeyFieldsRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwLUActivityTypeKeyFieldsRow(builder);
            }
            
            /// <summary>
            /// Reports the row class to DataTable, which uses it when it builds arrays of rows, so
            /// those arrays hold this row type.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(vwLUActivityTypeKeyFieldsRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class vwLUActivityTypeKeyFieldsRow : global::System.Data.DataRow {
            
            internal vwLUActivityTypeKeyFieldsRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLUActivityType {
                get {
                    try {
                        // Unboxing DBNull to int throws InvalidCastException. The int column type
                        // rules out any other stored type, which is why the message blames DBNull.
                        // Example: a row added with only strActivityTypeName set throws here.
                        return ((int)(this["lngPKLUActivityType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKLUActivityType\' in table \'vwLUActivityTypeKeyFields\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKLUActivityType"] = value;
                }
            }
            
            public string strActivityTypeName {
                get {
                    try {
                        return ((string)(this["strActivityTypeName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strActivityTypeName\' in table \'vwLUActivityTypeKeyFields\' is DBNull.", e);
                    }
                }
                set {
                    this["strActivityTypeName"] = value;
                }
            }
        }
    }
}
