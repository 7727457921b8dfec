/*
 * Defines a typed DataSet containing a table of rows made of an integer key and a nullable string.
 * The table builds its two columns in its constructor, the base DataTable produces rows through
 * the overridden factory, and the row's typed properties map onto those columns by name, so all of
 * these must agree on the column names.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstLUBACSFileFormat : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblLUBACSFileFormatDataTable : global::System.Data.TypedTableBase<tblLUBACSFileFormatRow> {
            
            public tblLUBACSFileFormatDataTable() {
                this.TableName = "tblLUBACSFileFormat";
                global::System.Data.DataColumn columnlngPKLUBACSFileFormat = this.Columns.Add("lngPKLUBACSFileFormat", typeof(int));
                // Keys assigned in memory descend from -1 by one each time, so they stay distinct
                // from any positive keys already present.
                columnlngPKLUBACSFileFormat.AutoIncrement = true;
                columnlngPKLUBACSFileFormat.AutoIncrementSeed = -1;
                columnlngPKLUBACSFileFormat.AutoIncrementStep = -1;
                columnlngPKLUBACSFileFormat.AllowDBNull = false;
                // The key is unique and non-null; a second row with the same key is rejected with
                // a ConstraintException when added.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKLUBACSFileFormat };
                this.Columns.Add("strBACSFileFormat", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Throws for an index outside the row range; the cast holds because the table's
            /// factory builds typed rows.
            /// </summary>
            public tblLUBACSFileFormatRow this[int index] {
                get {
                    return ((tblLUBACSFileFormatRow)(this.Rows[index]));
                }
            }
            
            public tblLUBACSFileFormatRow NewtblLUBACSFileFormatRow() {
                return ((tblLUBACSFileFormatRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblLUBACSFileFormatRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblLUBACSFileFormatRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblLUBACSFileFormatRow : global::System.Data.DataRow {
            
            internal tblLUBACSFileFormatRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLUBACSFileFormat {
                get {
                    return ((int)(this["lngPKLUBACSFileFormat"]));
                }
                // Changing the key to one another row already has throws a ConstraintException
                // while this row is in the table.
                set {
                    this["lngPKLUBACSFileFormat"] = value;
                }
            }
            
            public string strBACSFileFormat {
                get {
                    try {
                        // If the column holds DBNull the cast throws, and that
                        // InvalidCastException is rethrown as a StrongTypingException naming this
                        // column and table.
                        return ((string)(this["strBACSFileFormat"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strBACSFileFormat\' in table \'tblLUBACSFileFormat\' is DBNull.", e);
                    }
                }
                set {
                    this["strBACSFileFormat"] = value;
                }
            }
        }
    }
}
